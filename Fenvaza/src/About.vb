''' <summary>
''' The about box of the Thông tin phần mềm menu: the program's name, version and description.
''' </summary>
Public Class About
    Inherits Form
    Friend WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}

    Public Sub New()
        Text = "Thông tin phần mềm"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(360, 150)
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                     .Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString & vbNewLine & vbNewLine & My.Application.Info.Description})
        Controls.Add(btnOK)
        AcceptButton = btnOK
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Close()
    End Sub
End Class
