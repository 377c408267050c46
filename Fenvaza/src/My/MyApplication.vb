Namespace My
    ''' <summary>
    ''' The start: the main window Fenvaza, whose New shows the splash screen that connects.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Fenvaza.Fenvaza
        End Sub
    End Class
End Namespace
