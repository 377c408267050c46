''' <summary>
''' Lets a user reset a forgotten password in two steps. The first button looks up the stored
''' password hash for the entered user name and email, mails a random recovery code, and keeps the
''' code, user and hash in fields. The second button sends that hash to the database only when the
''' typed code and user match those fields, and confirms the hash is still current. It then runs the
''' reset and shows the new random password. The second step only succeeds after the first has
''' worked in the same open form.
''' </summary>
Public Class ForgetPass
    ''' <summary>
    ''' Built anew on each successful lookup in Button1_Click and set to Nothing when the form
    ''' closes.
    ''' </summary>
    Friend Shared mail As SendMail.SendEmail
    ' The code mailed for codeUser (whose password hash was hash), and the new password that resetpass sets.
    Private code As String = ""
    Private codeUser, hash As String
    Friend Shared newPass As String
    Private Sub ForgetPass_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Fenvaza.fLogin.Show()
        ' Closing returns to the login form and drops the mail object, so a later reset starts
        ' from a fresh one.
        mail = Nothing
    End Sub
    
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If txtUser.Text.Trim = "" Then
            Dim f As New frmDialog("Hãy nhập tên đăng nhập của bạn")
            txtUser.Focus()
            Return
        End If
        If txtEmail.Text.Trim = "" Then
            Dim f As New frmDialog("Hãy nhập địa chỉ email của bạn")
            txtEmail.Focus()
            Return
        End If
        cmd.Connection = con
        cmd.CommandText = "Select password from `User` where User.user=? And User.email_user=?"
        ' The command object is shared, so parameters left from other queries are cleared first
        ' and again in Finally. Values are added in the same order as the ? placeholders.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@user", txtUser.Text.Trim)
        cmd.Parameters.AddWithValue("@email", txtEmail.Text.Trim)
        Dim id As String
        Try
            id = cmd.ExecuteScalar
        Catch ex As Exception
            MessageBox.Show("Lỗi kết nối: " & vbCrLf & ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            cmd.Parameters.Clear()
        End Try

        ' When no row matches, ExecuteScalar gives Nothing, and VB treats a Nothing string as
        ' equal to "", so an unknown user and email pair lands here.
        If id = "" Then
            Dim f As New frmDialog("Rất tiếc, email hoặc tên đăng nhập chưa chính xác!")
            txtEmail.Focus()
        Else
            ' These three values are captured at send time and are the only things Button2_Click
            ' checks the typed code against.
            code = randomCode() : codeUser = txtUser.Text.Trim : hash = id
            mail = New SendMail.SendEmail(True)
            mail.mailFrom = "admin@mailer.example"
            mail.mailTo = txtEmail.Text.Trim
            mail.mailSubject = "Reset password"
            mail.mailBody = "Xin chào, đây là email được gửi tự động." & vbNewLine & vbNewLine _
                            & "Có ai đó đã dùng chức năng đặt lại mật khẩu trên phần mềm Fenvaza, nếu đó không phải là bạn vui lòng hãy xóa thư này." & vbNewLine _
                            & "Nếu đó là bạn, hãy copy dòng mã dưới đây và dán vào ô mã phục hồi trên cửa sổ phục hồi mật khẩu:" & vbNewLine & code & vbNewLine & vbNewLine & "Trân trọng"
            Dim ld As New Loading
            ld.Command = "sendmail"
            ld.RunLoadModal()
            ' Loading.errCon is read after the modal run to decide which message to show.
            If Loading.errCon Then
                Dim f As New frmDialog("Rất tiếc, quá trình gửi mail đến hộp thư của bạn bị lỗi!")
            Else
                Dim f As New frmDialog("Đã gửi mail phục hồi đến hộp thư của bạn. Làm theo mail hướng dẫn và khoan đóng phần phục hồi mật khẩu này")
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '2. Press Button2 and recover pass
        If txtUser.Text.Trim = "" Then
            Dim f As New frmDialog("Hãy nhập tên đăng nhập của bạn")
            txtUser.Focus()
            Return
        End If
        If txtRecoverCode.Text.Trim = "" Then
            Dim f As New frmDialog("Hãy nhập mã phục hồi được gửi tới mail của bạn")
            txtRecoverCode.Focus()
            Return
        End If
        cmd.Connection = con
        cmd.CommandText = "Select password from `User` where User.user=? And User.password=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@user", txtUser.Text.Trim)
        ' If the code or user differs from what was mailed, DBNull is bound instead. An equality
        ' test against NULL matches no row, so the query returns nothing and the user sees one
        ' message that does not say which part was wrong. The same happens if the password changed
        ' after the mail went out.
        cmd.Parameters.AddWithValue("@code", If(txtRecoverCode.Text.Trim = code And txtUser.Text.Trim = codeUser, hash, DBNull.Value))
        Dim id As String = ""
        Try
            id = cmd.ExecuteScalar
        Catch ex As Exception
            MessageBox.Show("Lỗi kết nối: " & vbCrLf & ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            cmd.Parameters.Clear()
        End Try
       
        If id = "" Then
            Dim f As New frmDialog("Mã phục hồi hoặc tên đăng nhập chưa đúng, hãy kiểm tra lại mail")
            txtRecoverCode.Focus()
        Else
            'Tiến hành phục hồi là set pass = pass mới ngẫu nhiên
            recoverPass()
            Me.Close()
        End If
    End Sub
    Private Sub recoverPass()
        ' newPass is set before the reset runs.
        newPass = randomCode()
        Dim ld As New Loading
        ld.Command = "resetpass"
        ' The user name is handed over through Loading.agr before the reset runs.
        Loading.agr = txtUser.Text.Trim
        ld.RunLoadModal()
        If Loading.errCon Then
            Dim f As New frmDialog("Quá trình reset mật khẩu bị lỗi" & vbNewLine & ErrManagement.Err)
        Else
            Dim f As New frmDialog("Mật khẩu của bạn đã được chỉnh lại là: " & newPass & " , hãy đăng nhập và đổi mật khẩu mới")
        End If
    End Sub

    Private Shared Function randomCode() As String
        ' b(5) holds six bytes. For example, "0A-1B-2C-3D-4E-5F" from BitConverter becomes
        ' "0a1b2c3d4e5f", always 12 lowercase hex characters.
        Dim b(5) As Byte
        Security.Cryptography.RandomNumberGenerator.Create().GetBytes(b)
        Return BitConverter.ToString(b).Replace("-", "").ToLower
    End Function

    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        ' Replaces the box with the clipboard text so the mailed code can be pasted exactly.
        txtRecoverCode.Text = Clipboard.GetText
    End Sub

End Class
