''' <summary>
''' Lets the signed-in user change their password and email, starting from values cached on Fenvaza.
''' The click handler validates input, prepares a parameterized UPDATE on the shared Connecting.cmd,
''' and hands it to a Loading dialog under the command name "change_pass". commissionChangePass
''' executes that command and records any failure in Loading.runErr and ErrManagement.Err.
''' catchException reads those flags before the cached Fenvaza values are updated.
''' </summary>
Public Class ChangePass

    Private Sub ChangePass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUser.Text = Fenvaza.userx
        txtName.Text = Fenvaza.namex
        txtEmail.Text = Fenvaza.emailx
        ' Tag keeps the starting email so the click handler can tell whether it was edited.
        txtEmail.Tag = Fenvaza.emailx
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Asterisks are stripped and the result trimmed, then capped at 50 characters.
        txtEmail.Text = txtEmail.Text.Replace("*", "").Trim
        If txtEmail.Text.Length > 50 Then
            txtEmail.Text = txtEmail.Text.Substring(0, 50)
        End If
        If mkcu.Text.Length = 0 Then
            Dim f As New frmDialog("Bắt buộc nhập mật khẩu hiện tại.")
            mkcu.Focus()
            Exit Sub
        End If
        Connecting.cmd.CommandText = "Select password from `User` where User.user='" & Fenvaza.userx & "'"
        ' Checks against the cached hash in Fenvaza.passx, not a fresh database read.
        If Encrypt.md5(mkcu.Text) <> Fenvaza.passx Then
            Dim f As New frmDialog("Mật khẩu cũ nhập chưa chính xác")
            mkcu.Focus()
            Exit Sub
        End If
        If mkmoi1.Text.IndexOf("*") > -1 Then
            Dim f As New frmDialog("Mật khẩu mới không được chưa kí tự hoa thị (*).")
            mkmoi1.Focus()
            Exit Sub
        End If
        If mkmoi1.Text.Length > 0 Then
            If mkmoi1.Text <> mkmoi2.Text Then
                Dim f As New frmDialog("Mật khẩu mới nhập lần 2 chưa giống lần 1.")
                mkmoi2.Focus()
                Exit Sub
            Else
                ' The ? markers are filled in the order the parameters are added below: password,
                ' then email, then user.
                Connecting.cmd.CommandText = "UPDATE `User` SET User.password = ?, User.email_user = ? WHERE User.user=?"
            End If
        Else
            Connecting.cmd.CommandText = "UPDATE `User` SET User.email_user = ? WHERE User.user=?"
        End If
        ' Nothing changed, so the form closes without running any query.
        If txtEmail.Text = txtEmail.Tag.ToString And mkmoi1.Text.Length = 0 Then
            Me.Close()
            Exit Sub
        Else
            Connecting.cmd.Parameters.Clear()
            If mkmoi1.Text.Length > 0 Then Connecting.cmd.Parameters.AddWithValue("@password", Encrypt.md5(mkmoi1.Text))
            Connecting.cmd.Parameters.AddWithValue("@email", txtEmail.Text)
            Connecting.cmd.Parameters.AddWithValue("@user", Fenvaza.userx)
            Dim l As New Loading
            l.Command = "change_pass"
            l.RunLoadModal()
            ' On error the form is already closed, so the cached values stay untouched.
            If catchException() Then
                Exit Sub
            End If
            Fenvaza.emailx = txtEmail.Text
            ' Keeps the cached hash current so a later change in this session checks against the
            ' new password.
            If mkmoi1.Text.Length > 0 Then Fenvaza.passx = Encrypt.md5(mkmoi1.Text)
            Me.Close()
            Dim f As New frmDialog("Thay đổi thông tin thành công!!!")
        End If
    End Sub
    Friend Sub commissionChangePass()
        ' Failures are recorded as flags instead of thrown, and the parameters are cleared whether
        ' or not the query succeeds.
        Try : Connecting.cmd.ExecuteNonQuery() : Catch ex As Exception : Loading.runErr = True : ErrManagement.Err = ex.Message : End Try
        Connecting.cmd.Parameters.Clear()
    End Sub
    Private Function catchException() As Boolean
        ' Loops until Loading reports either an error or completion.
        While True
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close() : Return True
            ElseIf Loading.doneRun And Not Loading.runErr Then
                Exit While
            End If
        End While
        Return False
    End Function

    Private Sub txtEmail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmail.Validating
        txtEmail.Text = ExExcel.TextFilter(txtEmail)
    End Sub
End Class
