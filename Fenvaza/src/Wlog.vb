''' <summary>
''' Shares two public strings and one string array across the program.
''' </summary>
Module Wlog
    Public sqllog1 As String
    Public sqllog2() As String
    Public user_log As String
End Module
