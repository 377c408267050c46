''' <summary>
''' Kept by the main window for telling whether it is the active window; nothing asks it yet.
''' </summary>
Public Class CheckWindowActive
End Class
