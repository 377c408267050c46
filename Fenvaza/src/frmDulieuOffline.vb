Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.IO.File
Imports System.Runtime.Serialization.Formatters.Binary

Public Class frmDulieuOffline


    ''' <summary>
    ''' Builds the displayed path of the current data file from db.SourceDB. The first character is
    ''' read directly, so SourceDB must be non-empty.
    ''' </summary>
    Private Sub frmDulieuOffline_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim path As String = db.SourceDB
        Dim flag As String = path(0)
        ' A path that starts with a backslash is treated as relative to the application folder.
        ' For example, "\data\x.mdb" becomes the install directory followed by "\data\x.mdb".
        If flag = "\" Then
            path = My.Application.Info.DirectoryPath & path
        End If
        Me.txtPathData.Text = path
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.txtPathData.Text = "" Then
            Exit Sub
        End If
        Dim PathFolder As String
        ' The substring keeps the trailing backslash, so "C:\data\x.mdb" opens the folder
        ' "C:\data\".
        Dim pos As Integer = Me.txtPathData.Text.LastIndexOf("\")
        PathFolder = (Me.txtPathData.Text).Substring(0, pos + 1)
        Process.Start(PathFolder)
    End Sub

    Private Sub btnChangeFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeFile.Click
        ' Assigning the text raises txtNewPath_TextChanged, which clears any earlier check result.
        Me.txtNewPath.Text = ReFindOleDB()
    End Sub

    Private Sub txtNewPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewPath.TextChanged
        If Me.txtNewPath.Text <> "" Then
            Me.btnCheck.Enabled = True
        Else
            Me.btnCheck.Enabled = False
        End If
        ' Any edit hides the previous verdict and disables btnUse, so btnUse can only be enabled
        ' by a successful btnCheck on the exact path now in the box.
        Me.lbRight.Visible = False
        Me.lbWrong.Visible = False
        Me.txtNote.Visible = False
        Me.btnUse.Enabled = False
    End Sub

    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        If Me.txtPathData.Text = "" Then
            Exit Sub
        End If
        ' The provider string is chosen from db.ADBe. If it is neither "oleV6" nor "oleV4", the
        ' connection string stays empty, Open fails, and the Catch branch marks the file as wrong.
        Dim con As New Confik(Me.txtNewPath.Text)
        Dim oleCon As New OleDb.OleDbConnection
        If db.ADBe = "oleV6" Then
            oleCon.ConnectionString = con.StringOle64
        ElseIf db.ADBe = "oleV4" Then
            oleCon.ConnectionString = con.StringOle
        End If
        Try
            oleCon.Open()
            Me.lbRight.Visible = True
            Me.lbWrong.Visible = False
            Me.txtNote.Visible = True
            Me.btnUse.Enabled = True
            ' The test connection is only opened and closed; nothing is read from the file.
            oleCon.Close()
        Catch ex As Exception
            Me.lbRight.Visible = False
            Me.lbWrong.Visible = True
            Me.txtNote.Visible = False
            Me.btnUse.Enabled = False
        End Try
    End Sub

    Private Sub btnUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUse.Click
        ' Choosing the file already in use switches nothing; only a dialog object is created.
        If Me.txtNewPath.Text = Me.txtPathData.Text Then
            Dim newDialog As New frmDialog("File dữ liệu này hiện đang được bạn sử dụng.")
        Else
            Dim check As New CheckPass("Hãy nhập mật khẩu hiện tại trước khi thực hiện đổi file dữ liệu sử dụng")
            ' The switch proceeds only when the shared CheckPass.checktrue flag is True after the
            ' prompt object is constructed.
            If CheckPass.checktrue = False Then
                Exit Sub
            End If
            Call SwitchBD(Me.txtNewPath.Text)
            ' After SwitchBD these lines reset the warning flags and Timer3, and they clear
            ' db.extended on whatever db now holds.
            NurseWarning.command_to_close = True
            windownWarning.idle_waring = False
            Fenvaza.Timer3.Enabled = False
            Fenvaza.Timer3.Interval = 500
            db.extended = False
        End If
    End Sub

    Private Sub bntOldVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntOldVersion.Click
        Dim Dialog As New OpenFileDialog
        Dim PathTempt As String = ""
        Dialog.Title = "Tìm đến file phần mềm cũ"
        Dialog.InitialDirectory = My.Application.Info.DirectoryPath
        Dialog.Filter = "Fenvaza |*.mdb;*.mde"
        Dialog.Multiselect = False
        If Dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            PathTempt = Dialog.FileName
        End If
        ' If the dialog is cancelled, PathTempt stays "", which clears the box and, through
        ' TextChanged, disables btnCheckMDE.
        Me.txtPathOldVersion.Text = PathTempt
    End Sub

    Private Sub btnCheckMDE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckMDE.Click
        If Me.txtPathOldVersion.Text = "" Then
            Exit Sub
        End If
        Dim con As New Confik(Me.txtPathOldVersion.Text)
        Dim oleCon As New OleDb.OleDbConnection
        If db.ADBe = "oleV6" Then
            oleCon.ConnectionString = con.StringOle64
        ElseIf db.ADBe = "oleV4" Then
            oleCon.ConnectionString = con.StringOle
        End If
        Try
            oleCon.Open()
            ' In the OleDb "Tables" schema the fourth restriction is TABLE_TYPE, so "Table" limits
            ' the result to user tables.
            Dim restrictions(3) As String
            restrictions(3) = "Table"
            Dim userTables As DataTable = Nothing
            userTables = oleCon.GetSchema("Tables", restrictions)
            oleCon.Close()
            Dim nhapvien_temp As Boolean = False
            ' Thực hiện check 1 bảng đặc biệt nhất
            For Each row As DataRow In userTables.Rows
                ' Column 2 of each schema row is TABLE_NAME. A file passes only if it contains a
                ' table named Dsthuoc_kho.
                If row(2).ToString = "Dsthuoc_kho" Then nhapvien_temp = True : Exit For
            Next
            ' The thrown exception lands in the same Catch as a failed connection, so both cases
            ' show lbWrongI and keep btnNhap disabled.
            If nhapvien_temp = False Then Throw New ApplicationException("File khong hop le")
            Me.lbRightI.Visible = True
            Me.lbWrongI.Visible = False
            Me.btnNhap.Enabled = True
        Catch ex As Exception
            Me.lbRightI.Visible = False
            Me.lbWrongI.Visible = True
            Me.btnNhap.Enabled = False
        End Try

    End Sub

    Private Sub txtPathOldVersion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPathOldVersion.TextChanged
        If Me.txtPathOldVersion.Text <> "" Then
            Me.btnCheckMDE.Enabled = True
        Else
            Me.btnCheckMDE.Enabled = False
        End If
        Me.lbRightI.Visible = False
        Me.lbWrongI.Visible = False
        Me.btnNhap.Enabled = False
    End Sub

    Private Sub btnNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNhap.Click
        ' Importing requires the current password, checked the same way as in btnUse_Click.
        Dim check As New CheckPass("Hãy nhập mật khẩu hiện tại trước khi thực hiện nhập dữ liệu cũ")
        If CheckPass.checktrue = False Then
            Exit Sub
        End If
        Dim pathOldDBx As String = Me.txtPathOldVersion.Text
        Dim pathNewDBx As String = Me.txtPathData.Text
        Dim pos As Integer = pathNewDBx.LastIndexOf("\")
        ' The copy goes into the same folder as the data file now in use.
        Dim pathNewDB As String = pathNewDBx.Substring(0, pos + 1)

        ' The time fields are not zero-padded. At 9:05:07, for instance, the name starts
        ' "mnp_imported.9.5.7." and is followed by the day, month and year.
        pathNewDB = pathNewDB & "mnp_imported." & Hour(Now) & "." & Minute(Now) & "." & Second(Now) & "." & DateAndTime.Day(Now) & "." & Month(Now) & "." & Year(Now) & ".data"
        Try
            ' The old file is copied, overwriting any file of the same name, and every later
            ' change is made only to the copy.
            System.IO.File.Copy(pathOldDBx, pathNewDB, True)
        Catch ex As Exception
            Dim dia As New frmDialog("Lỗi nhập dữ liệu từ phiên bản cũ" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        Dim config As New Confik(pathNewDB)
        Dim conn As New OleDb.OleDbConnection
        Dim comm As New OleDb.OleDbCommand
        If db.ADBe = "oleV6" Then
            conn.ConnectionString = config.StringOle64
        ElseIf db.ADBe = "oleV4" Then
            conn.ConnectionString = config.StringOle
        End If
        Try
            conn.Open()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi nhập từ phiên bản cũ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        comm.Connection = conn
        ' All user names and passwords are read first; the reader is closed before any update runs
        ' on the same connection.
        comm.CommandText = "Select User.user, User.password from `User`"
        Dim reader As OleDb.OleDbDataReader
        Try
            reader = comm.ExecuteReader()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi nhập từ phiên bản cũ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
            Exit Sub
        End Try

        ' The first dimension holds the user name at index 0 and the password at index 1, with
        ' rows along the second dimension. After each row the second bound grows to i+1; after the
        ' first row, for example, i is 1 and the bounds become (2, 2), so a free slot always
        ' exists.
        Dim result(2, 1) As String
        Dim i As Integer = 0
        Do While reader.Read()

            result(0, i) = reader(0).ToString
            result(1, i) = reader(1).ToString
            i = i + 1
            ReDim Preserve result(2, i + 1)
        Loop
        reader.Close()
        Try
            For j As Integer = 0 To i - 1 Step 1
                ' Rows with an empty user name are skipped.
                If result(0, j) <> "" Then
                    ' Each stored password is replaced by the Encrypt.md5 result of its current
                    ' value.
                    result(1, j) = Encrypt.md5(result(1, j))
                    comm.CommandText = "Update `User` set User.password = ? Where User.user= ? "
                    comm.Parameters.Clear()
                    ' OleDb parameters are positional, so the password must be added before the
                    ' user name to match the order of the two question marks.
                    comm.Parameters.AddWithValue("?", result(1, j))
                    comm.Parameters.AddWithValue("?", result(0, j))
                    comm.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi nhập từ phiên bản cũ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
            Exit Sub
        End Try
        conn.Close()
        Dim tell As New frmDialog("Nhập dữ liệu từ phiên bản cũ thành công!!!")

        ' On success the application switches to the prepared copy instead of the old file.
        Call SwitchBD(pathNewDB)
        NurseWarning.command_to_close = True
        windownWarning.idle_waring = False
        Fenvaza.Timer3.Enabled = False
        Fenvaza.Timer3.Interval = 500
        db.extended = False
    End Sub

    ''' <summary>
    ''' Replaces the global db settings with those for pathDB and reopens the shared con with them.
    ''' When that succeeds, it saves the settings and returns the main window to the login screen.
    ''' </summary>
    Private Sub SwitchBD(ByVal pathDB As String)
        ' Save memory for last ID
        Dim lastADBemory As String = db.ADBe
        ' Make new config but wrong, save wrong connection for faild
        db = New Confik(pathDB)
        ' The shared connection is closed first, since OleDbConnection does not allow its
        ' ConnectionString to change while it is open.
        con.Close()

        ' The fresh Confik is given the provider tag saved from the old one, so the same branch
        ' chooses the connection string.
        db.ADBe = lastADBemory
        If db.ADBe = "oleV6" Then
            con.ConnectionString = db.StringOle64
        ElseIf db.ADBe = "oleV4" Then
            con.ConnectionString = db.StringOle
        End If
        Try
            con.Open()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi dữ liệu", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' This form closes whether or not the open succeeded; the steps below run only when con is
        ' open.
        Me.Close()

        If con.State <> ConnectionState.Open Then
            Exit Sub
        End If

        db.extended = False
        ' FileMode.Create overwrites config.bin with the serialized db object.
        Dim ns As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
        Dim objBF As New BinaryFormatter
        objBF.Serialize(ns, db)
        ns.Close()

        ' Fenvaza.quite stays True while child forms close and the login form opens, then is set
        ' back to False.
        Fenvaza.quite = True

        ' Ẩn tất cả các form đi (có thể gây lỗi dữ liệu chương trình) (trừ form Login nếu có)
        Dim frmChild As Form
        For Each frmChild In Fenvaza.MdiChildren
            ' Every MDI child except one named frmLogin is closed, matched by the form's Name.
            If frmChild.Name <> "frmLogin" Then frmChild.Close()
        Next frmChild

        ' The menu and status bar are hidden, leaving only the new login form usable.
        Fenvaza.MenuStrip1.Enabled = False
        Fenvaza.MenuStrip1.Visible = False
        Fenvaza.StatusStrip1.Visible = False

        Dim frm_login As New frmLogin
        frm_login.MdiParent = Fenvaza
        frm_login.Show()
        ' Khi hoàn thành xong thì tắt bật lại các quyền sử dụng
        Fenvaza.quite = False

        ' Thiet lap lai trang thai ban dau
        Multi.mtp.fix = False
        ' Multi.mtp is saved to multiDB1.bin with fix reset to False, overwriting the previous
        ' file.
        Dim ns2 As New FileStream(My.Application.Info.DirectoryPath & "\multiDB1.bin", IO.FileMode.Create)
        Dim objBF2 As New BinaryFormatter
        objBF2.Serialize(ns2, Multi.mtp)
        ns2.Close()

    End Sub

End Class
