''' <summary>
''' A user-administration form that lists the accounts in the `User` table as tree nodes and lets
''' the operator rename them, change their role code, reset their password, delete them, or create
''' new ones. Each database step sets SQL on the shared Connecting.cmd, runs a modal Loading with a
''' command string ("load_user" or "creat_edit_user"), and then calls catchException. catchException
''' waits on Loading.doneRun or Loading.runErr. commissionLoadUser and commissionCreatUser report
''' failures by setting Loading.runErr and ErrManagement.Err. After every change, the shared
''' TreeView0 array is reloaded and the tree is rebuilt from it.
''' </summary>
Public Class PhanQuyen

    ''' <summary>
    ''' Per-user table filled by commissionLoadUser, with one column per user: row 0 holds the
    ''' display name, row 1 the login, and row 2 the role code as text. The display loops stop at
    ''' the first column whose login entry is empty.
    ''' </summary>
    Private Shared TreeView0(,) As String

    Private Sub PhanQuyen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Loading is deferred to the first timer tick so that the form is shown before the modal
        ' loader runs.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first so that the load happens only once.
        Timer1.Enabled = False
        'Load treeview
        Dim loader As New Loading
        loader.Command = "load_user"
        loader.RunLoadModal()
        If catchException() Then Exit Sub
        ' Nothing assigned to an Integer is 0, so the walk starts at the first column.
        Dim index As Integer = Nothing
        ' An unset array element compares equal to "" in VB, so the empty spare column left by
        ' commissionLoadUser ends the loop. Nodes are added with key = display name, text = login,
        ' and image index = role code, so a user with mode "15" shows image 15.
        While (TreeView0(1, index) <> "")
            TreeView1.Nodes.Add(TreeView0(0, index), TreeView0(1, index), CInt(TreeView0(2, index)))
            index = index + 1
        End While
    End Sub

    Friend Sub commissionLoadUser()
        Try
            ' Ordering by mode groups users of the same role together in the tree.
            Connecting.cmd.CommandText = "Select User.user, User.ten_user, User.mode from `User` order by User.mode"
            Connecting.dtreader = Connecting.cmd.ExecuteReader
            ' Gives rows 0..3 and columns 0..1; row 3 is never written.
            ReDim TreeView0(3, 1)
            Dim i As Integer
            While Connecting.dtreader.Read
                TreeView0(0, i) = Connecting.dtreader(1).ToString 'Ten user
                TreeView0(1, i) = Connecting.dtreader(0).ToString 'User
                TreeView0(2, i) = Connecting.dtreader(2).ToString 'mode
                i = i + 1
                ' Growing to i+1 after each row always leaves at least one empty column past the
                ' last user. For example, after two users, i = 2 and columns 0..3 exist, with 2
                ' and 3 empty.
                ReDim Preserve TreeView0(3, i + 1)
            End While
            Connecting.dtreader.Close()
        Catch ex As Exception
            ' The error flag and message are what catchException later shows to the user.
            Loading.runErr = True
            Connecting.dtreader.Close()
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Copies the clicked user into the edit fields. The Tags keep the original display name (the
    ''' node key) and the original role code (the image index), which btnUpdate_Click compares
    ''' against to detect changes and uses to undo them.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        If Not txtName.Enabled Then
            txtName.Enabled = True
        End If
        If Not gbQuyenhan.Enabled Then gbQuyenhan.Enabled = True
        txtUser.Text = e.Node.Text
        txtName.Text = e.Node.Name
        txtName.Tag = e.Node.Name
        txtUser.Tag = e.Node.ImageIndex
        setQuyen(e.Node.ImageIndex)
        ' The role code also selects the picture shown for the user.
        PictureBox2.Image = ImageList1.Images(e.Node.ImageIndex)
    End Sub

    ''' <summary>
    ''' Maps a role code onto the edit radio buttons. Codes 15 and 16 are roles 5 and 6 with their
    ''' extra checkbox ticked; any other value leaves the radios as they are.
    ''' </summary>
    Private Sub setQuyen(ByVal i As Integer)
        Select Case i
            Case 1 'quyền 1 laf admin
                rd1.Checked = True
            Case 3 'quyền 3 là quyền quản lý sử dụng hệ thống
                rd3.Checked = True
            Case 4 'quyền nhập xuất - nhân viên quản kho
                rd4.Checked = True
            Case 5 'quyền bán hàng - nhân viên bán hàng
                rd5.Checked = True
                CheckBox1.Checked = False
            Case 6 'quyền admin bán hàng và nhập kho - nhân viên bán hàng
                rd6.Checked = True
                CheckBox2.Checked = False
            Case 15
                rd5.Checked = True
                CheckBox1.Checked = True
            Case 16
                rd6.Checked = True
                CheckBox2.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Inverse of setQuyen. For example, rd5 with CheckBox1 ticked gives 15, and rd6 with CheckBox2
    ''' unticked gives 6. If no radio is checked, the function ends without a Return and yields 0.
    ''' </summary>
    Private Function getQuyen() As Integer
        If rd1.Checked Then
            Return 1
        ElseIf rd3.Checked Then
            Return 3
        ElseIf rd4.Checked Then
            Return 4
        ElseIf rd5.Checked Then
            If CheckBox1.Checked Then
                Return 15
            Else
                Return 5
            End If
        ElseIf rd6.Checked Then
            If CheckBox2.Checked Then
                Return 16
            Else
                Return 6
            End If
        End If
    End Function

    ''' <summary>
    ''' Role code for the new-user panel, which has no checkbox variants, so only 1, 3, 4, 5 or 6
    ''' (or 0 if nothing is checked).
    ''' </summary>
    Private Function getQuyenNew() As Integer
        If rdn1.Checked Then
            Return 1
        ElseIf rdn3.Checked Then
            Return 3
        ElseIf rdn4.Checked Then
            Return 4
        ElseIf rdn5.Checked Then
            Return 5
        ElseIf rdn6.Checked Then
            Return 6
        End If
    End Function

    ''' <summary>
    ''' Validation runs in order: detect changes, block self role changes, apply the demo limit,
    ''' then re-enter the password. Only after that is the UPDATE run and the tree and main-form
    ''' status refreshed.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim changename As Boolean = False
        Dim changeQuyen As Boolean = False
        If txtUser.Text = "" Then Exit Sub

        If txtName.Text <> txtName.Tag.ToString Then changename = True
        ' txtUser.Tag holds the role code from the node's image index, so this compares it
        ' numerically with the radios.
        If txtUser.Tag <> getQuyen() Then changeQuyen = True
        If Not changename And Not changeQuyen Then Exit Sub

        ' Users may rename themselves but not change their own role; the radios are reset from the
        ' Tag.
        If txtUser.Text = Fenvaza.userx And changeQuyen Then
            Dim dialoga As New frmDialog("Bạn chỉ có thể tự đổi tên chứ không thể tự thay đổi quyền hạn của chính mình!")
            setQuyen(txtUser.Tag)
            Exit Sub
        End If

        'Người dùng hiện tại là demo không được phân quyền cho người
        'dùng lên admin hay quản lý
        If getQuyen() = 1 Then
            ' A demo login cannot raise anyone to role 1.
            If Fenvaza.userx.ToLower = "demo" Then
                Dim dialoga As New frmDialog("Tài khoản dùng thử, chỉ có thể sửa người dùng với quyền quản lý trở xuống")
                setQuyen(txtUser.Tag)
                Return
            End If
        End If

        ' The CheckPass constructor asks for the password; the outcome is read from the shared
        ' CheckPass.checktrue. On failure, both the role and the name are restored from the Tags.
        Dim passCheck As New CheckPass("Hãy nhập mật khẩu của bạn trước khi thực hiện phân quyền người dùng [" & txtUser.Text & "]")
        If Not CheckPass.checktrue Then
            setQuyen(txtUser.Tag)
            txtName.Text = txtName.Tag
            Exit Sub
        End If

        If changename Then
            txtName.Text = txtName.Text.Trim
            ' Names are limited to 50 characters.
            If txtName.Text.Length > 50 Then txtName.Text = txtName.Text.Substring(0, 50)
        End If

        ' Quotes and backslashes are stripped from the name, and single quotes in the login are
        ' doubled. The text must be on Connecting.cmd before the loader runs, because
        ' "creat_edit_user" executes whatever command is set there.
        Connecting.cmd.CommandText = "Update `User` set User.ten_user='" & txtName.Text.Replace("'", "").Replace("""", "").Replace("\", "") & "', User.mode=" & getQuyen() & " where User.user='" & txtUser.Text.Replace("'", "''") & "'"
        Dim loader As New Loading
        loader.Command = "creat_edit_user"
        loader.RunLoadModal()
        If catchException() Then Exit Sub

        Dim loader2 As New Loading
        ' The reload reuses the first loader instance with the "load_user" command.
        loader.Command = "load_user"
        loader.RunLoadModal()
        If catchException() Then Exit Sub
        ' Clearing first keeps the refreshed list from being appended to the old nodes.
        TreeView1.Nodes.Clear()

        Dim i As Integer = Nothing
        While (TreeView0(1, i) <> "")
            TreeView1.Nodes.Add(TreeView0(0, i), TreeView0(1, i), CInt(TreeView0(2, i)))
            i = i + 1
        End While

        ' Refreshing the Tags makes the saved values the new baseline for the next update or undo.
        txtName.Tag = txtName.Text
        txtUser.Tag = getQuyen()
        ' When the edited user is the one logged in, the main form's name and status bar follow.
        ' The alias falls back to the login when the name is blank.
        If txtUser.Text = Fenvaza.userx Then
            Fenvaza.namex = txtName.Text
            If Fenvaza.namex = "" Then
                Fenvaza.allias = Fenvaza.userx
            Else
                Fenvaza.allias = Fenvaza.namex
            End If
            Fenvaza.tsStatus.Text = "Người dùng: " & Fenvaza.allias
        End If

    End Sub

    ''' <summary>
    ''' Resets another user's password to the hash of the default shown in the final message.
    ''' Resetting one's own password is refused, and the operator's password is required first.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        If txtUser.Text = "" Then Exit Sub
        If txtUser.Text = Fenvaza.userx Then
            Dim dialogo2 As New frmDialog("Bạn không thể tự reset mật khẩu của chính mình!")
            Exit Sub
        End If
        Dim passCheck As New CheckPass("Hãy nhập mật khẩu của bạn trước khi thực hiện reset mật khẩu người dùng [" & txtUser.Text & "]")
        If Not CheckPass.checktrue Then Exit Sub
        Connecting.cmd.CommandText = ("Update `User` set User.password='" & Encrypt.md5("abc123") & "' where User.user='" & txtUser.Text.Replace("'", "''") & "'")
        Dim loader As New Loading
        loader.Command = "creat_edit_user"
        loader.RunLoadModal()
        If catchException() Then Exit Sub
        Dim dialogo As New frmDialog("Mật khẩu của [" & txtUser.Text & "] đã sửa về mặc định 'abc123' ")
    End Sub

    ''' <summary>
    ''' Deletes another user after password confirmation, reloads the tree, and clears the edit
    ''' fields. Deleting oneself is refused.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If txtUser.Text = "" Then Exit Sub
        If txtUser.Text = Fenvaza.userx Then
            Dim dialogo As New frmDialog("Bạn không thể tự xóa tài khoản của chính mình!")
            Exit Sub
        End If
        Dim passCheck As New CheckPass("Hãy nhập mật khẩu của bạn trước khi thực hiện xóa người dùng [" & txtUser.Text & "]")
        If Not CheckPass.checktrue Then Exit Sub
        Connecting.cmd.CommandText = "Delete from `User` where User.user='" & txtUser.Text.Replace("'", "''") & "'"
        Dim loader As New Loading
        loader.Command = "creat_edit_user"
        loader.RunLoadModal()
        If catchException() Then Exit Sub

        Dim loader2 As New Loading
        loader.Command = "load_user"
        loader.RunLoadModal()
        If catchException() Then Exit Sub
        TreeView1.Nodes.Clear()

        Dim i As Integer = Nothing
        While (TreeView0(1, i) <> "")
            TreeView1.Nodes.Add(TreeView0(0, i), TreeView0(1, i), CInt(TreeView0(2, i)))
            i = i + 1
        End While
        txtUser.Text = ""
        txtName.Text = ""
    End Sub

    ''' <summary>
    ''' Cleans the new-user inputs, validates them, rejects duplicates, applies the demo limit,
    ''' confirms the operator's password, inserts the row, and reloads the tree.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        txtUserNew.Text = txtUserNew.Text.Replace("'", "").Replace("""", "").Replace("\", "").Trim
        txtNameNew.Text = txtNameNew.Text.Replace("'", "").Replace("""", "").Replace("\", "").Trim
        If txtNameNew.Text.Length > 50 Then txtNameNew.Text = txtNameNew.Text.Substring(0, 50)
        txtEmail.Text = txtEmail.Text.Replace("'", "").Replace("'", "").Replace("""", "").Replace("\", "").Trim
        If txtEmail.Text.Length > 50 Then txtEmail.Text = txtEmail.Text.Substring(0, 50)
        If txtUserNew.Text = "" Then
            Dim dialoga As New frmDialog("Chưa nhập tên đăng nhập mới")
            txtUserNew.Focus()
            Exit Sub
        End If
        If txtUserNew.Text.Length > 50 Then
            Dim dialoga As New frmDialog("Tên đăng nhập mới không được qua 50 ký tự")
            txtUserNew.Text = txtUserNew.Text.Substring(0, 50)
            txtUserNew.Focus()
            Exit Sub
        End If
        ' Tildes are removed only after the length check, so the login can still shrink here.
        If txtUserNew.Text.IndexOf("~") >= 0 Then txtUserNew.Text = txtUserNew.Text.Replace("~", "")
        If txtPass1.Text = "" Then
            Dim dialoga As New frmDialog("Chưa đặt mật khẩu cho người dùng mới")
            txtPass1.Focus()
            Exit Sub
        End If
        If txtPass1.Text <> txtPass2.Text Then
            Dim dialoga As New frmDialog("Mật khẩu nhập lần 2 không giống lần 1")
            txtPass2.Focus()
            Exit Sub
        End If

        Dim already As Boolean = False
        ' Duplicate check against the logins shown as node text, ignoring case, which matches the
        ' lower-cased login written by the INSERT.
        For Each node As TreeNode In TreeView1.Nodes
            If node.Text.ToLower = txtUserNew.Text.ToLower Then already = True
        Next
        If already = True Then
            Dim dialog As New frmDialog("Tên đăng nhập này trùng với một tên đã tồn tại, hãy trọn tên khác")
            txtUserNew.Focus()
            Exit Sub
        End If

        'Người dùng hiện tại là demo không được tạo người dùng lên admin hay quản lý
        If getQuyenNew() = 1 Then
            If Fenvaza.userx.ToLower = "demo" Then
                Dim dialoga As New frmDialog("Tài khoản dùng thử, chỉ có thể tạo người dùng với quyền quản lý trở xuống")
                ' The demo case switches the selection to role 3 and stops; the user must press
                ' the button again.
                rdn3.Select()
                Return
            End If
        End If

        Dim passCheck As New CheckPass("Hãy nhập mật khẩu hiện tại của bạn trước khi thực hiện tạo người dùng mới")
        If Not CheckPass.checktrue Then Exit Sub
        ' The password is stored as Encrypt.md5 of the typed text, and the login is stored in
        ' lower case.
        Connecting.cmd.CommandText = "Insert into `User`(`user`,`ten_user`,`password`,`email_user`,`mode`) Values('" & txtUserNew.Text.ToLower & "','" & txtNameNew.Text & "','" & Encrypt.md5(txtPass1.Text) & "','" & txtEmail.Text & "'," & getQuyenNew() & ")"
        Dim loader As New Loading
        loader.Command = "creat_edit_user"
        loader.RunLoadModal()
        If catchException() Then Exit Sub

        Dim loader2 As New Loading
        loader.Command = "load_user"
        loader.RunLoadModal()
        If catchException() Then Exit Sub
        TreeView1.Nodes.Clear()

        Dim i As Integer = Nothing
        While (TreeView0(1, i) <> "")
            TreeView1.Nodes.Add(TreeView0(0, i), TreeView0(1, i), CInt(TreeView0(2, i)))
            i = i + 1
        End While

        ' Success is reported before the input fields are cleared, so the message still shows the
        ' new login.
        Dim dialog2 As New frmDialog("Đã tạo người dùng với tên đăng nhập [" & txtUserNew.Text & "] thành công!!!")
        txtUserNew.Text = ""
        txtNameNew.Text = ""
        txtPass1.Text = ""
        txtPass2.Text = ""
        txtEmail.Text = ""
    End Sub

    ''' <summary>
    ''' Executes whatever non-query text the caller left on Connecting.cmd. On failure it records
    ''' the error for catchException instead of throwing.
    ''' </summary>
    Friend Sub commissionCreatUser()
        Try
            Connecting.cmd.ExecuteNonQuery()
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Spins with DoEvents until the loader sets doneRun or runErr. On an error it shows the
    ''' message, closes the form, and returns True so the caller stops; otherwise it returns False.
    ''' </summary>
    Private Function catchException() As Boolean
        While True
            Application.DoEvents()
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & Chr(13) & Chr(10) & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            End If
            If Loading.doneRun And Not Loading.runErr Then
                Exit While
            End If
        End While
        Return False
    End Function

    Private Sub rd6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd6.CheckedChanged
        ' The extra checkbox is visible only while its role radio is selected.
        CheckBox2.Visible = rd6.Checked
    End Sub

    Private Sub rd5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd5.CheckedChanged
        ' Same pairing for role 5 and CheckBox1.
        CheckBox1.Visible = rd5.Checked
    End Sub

    Private Sub txtUserNew_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUserNew.Validating
        ' On leaving the field, its text is replaced with the result of ExExcel.TextFilter, before
        ' Button1_Click applies its own cleaning.
        txtUserNew.Text = ExExcel.TextFilter(txtUserNew)
    End Sub

    Private Sub txtNameNew_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNameNew.Validating
        ' Same filtering for the new display name.
        txtNameNew.Text = ExExcel.TextFilter(txtNameNew)
    End Sub

    Private Sub txtEmail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmail.Validating
        ' Same filtering for the new email.
        txtEmail.Text = ExExcel.TextFilter(txtEmail)
    End Sub

End Class
