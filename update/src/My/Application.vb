' The start VB's application framework (MyType WindowsForms) needs: the form update is the main form.
Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.update.update
        End Sub
    End Class
End Namespace
