''' <summary>
''' Asks the logged-in user for the current password before a guarded step: New(prompt) shows the
''' prompt modally and checktrue tells whether the password matched.
''' </summary>
Public Class CheckPass
    Inherits Form
    ''' <summary>
    ''' Shared and reset to False before the prompt is shown, so a prompt closed by Hủy or the
    ''' window's close box reads as not matched.
    ''' </summary>
    Public Shared checktrue As Boolean
    Friend WithEvents txtPass As New TextBox With {.UseSystemPasswordChar = True, .Location = New Point(12, 60), .Width = 316}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(168, 92), .Size = New Size(76, 26)}
    Friend WithEvents btnCancel As New Button With {.Text = "Hủy", .DialogResult = DialogResult.Cancel, .Location = New Point(252, 92), .Size = New Size(76, 26)}

    Public Sub New(ByVal prompt As String)
        Text = "Xác nhận mật khẩu"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False : MinimizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(340, 130)
        Controls.AddRange(New Control() {New Label With {.Text = prompt, .Location = New Point(12, 10), .Size = New Size(316, 44)}, txtPass, btnOK, btnCancel})
        AcceptButton = btnOK : CancelButton = btnCancel
        checktrue = False
        ' Shown modally from the constructor, so New returns only after the prompt closes and the
        ' caller can read checktrue at once.
        ShowDialog()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Compares the MD5 text of what was typed with My.Forms.Fenvaza.passx; on a mismatch the
        ' prompt stays open and focus returns to the box.
        If Encrypt.md5(txtPass.Text) = My.Forms.Fenvaza.passx Then
            checktrue = True
            Close()
        Else
            Dim f As New frmDialog("Mật khẩu chưa chính xác")
            txtPass.Focus()
        End If
    End Sub
End Class
