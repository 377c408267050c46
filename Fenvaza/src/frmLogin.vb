Imports System.Data.OleDb
Public Class frmLogin

    ''' <summary>
    ''' Holds the fields of the matched User row. Index 0 is the mode, 3 is the stored password
    ''' hash, and 1 and 2 are email_user and ten_user, which are filled only when the reader returns
    ''' more than two columns.
    ''' </summary>
    Dim l(4) As String
    Dim tried As Integer = 0
    ''' <summary>
    ''' Set in frmLogin_Load when a file path in the application folder contains "_old". SubLogin
    ''' uses it to decide whether BackVersion becomes visible.
    ''' </summary>
    Dim updated As Boolean = False
    ''' <summary>
    ''' Checks that both boxes are filled, then runs the User query. The query runs directly for
    ''' oledb and through a modal Loading run for other database types. The first row goes into l,
    ''' SubLogin applies the rights, and LoadMultiData builds the store menu. A failed Read loops
    ''' back to RETRY, and a missing row ends in the lbWrong label.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If txtUser.Text = "" Then
            MsgBox("Hãy nhập User!", MsgBoxStyle.Exclamation, "Login")
            txtUser.Focus()
        ElseIf txtPass.Text = "" Then
            MsgBox("Hãy nhập mật khẩu!", MsgBoxStyle.Exclamation, "Login")
            txtPass.Focus()
        Else
            ' Single quotes are removed from both inputs before they are placed in the SQL. The
            ' user name is also trimmed, and the password is hashed with Encrypt.md5, so the
            ' password column must hold that same hash. sqlBasic selects two columns and sqlFull
            ' selects four.
            Dim sqlBasic As String = "Select mode, password from `User` where User.user ='" & txtUser.Text.Replace("'", "").Trim & "' and User.password='" & Encrypt.md5(txtPass.Text.Replace("'", "")) & "'"
            Dim sqlFull As String = "Select mode, password, email_user, ten_user from `User` where User.user ='" & txtUser.Text.Replace("'", "").Trim & "' and User.password='" & Encrypt.md5(txtPass.Text.Replace("'", "")) & "'" ' trong truong hop co them trong bang User cac truong email_user. ten_user 
            Dim i As Integer = 0
            Dim tryf1 As Tryloginform = Nothing
            cmd.Connection = con
            ' For oledb, a probe select on email_user decides the query. If the column is missing,
            ' the probe throws and the two-column sqlBasic is used instead. The reader is then
            ' executed directly.
            If db.typeDB = "oledb" Then
                Try
                    cmd.CommandText = "Select email_user from `User`"
                    cmd.ExecuteScalar()
                    cmd.CommandText = sqlFull
                Catch ex As Exception
                    cmd.CommandText = sqlBasic
                End Try
                dtreader = cmd.ExecuteReader
            Else
                ' On this branch cmd is never executed here: the Loading run with Command "Login"
                ' happens between this point and the Read below, which then uses dtreader.
                cmd.CommandText = sqlFull
' Reached again after an "open DataReader" error or a Read that throws, with i counting the
' retries. From the first retry on, a Tryloginform is built with that count, and its cancel flag
' ends the click.
RETRY:
                If i > 0 Then tryf1 = New Tryloginform(i)
                If Not tryf1 Is Nothing Then
                    If tryf1.cancel Then Exit Sub
                End If
                Dim load As New Loading
                load.Command = "Login"
                load.RunLoadModal()
                ' Busy-waits on the shared Loading flags with no pause. It leaves the loop only
                ' when doneRun is set without runErr; on an error it shows a message and returns.
                While True
                    If Loading.runErr Then
                        If dtreader IsNot Nothing Then dtreader.Close()
                        ' Errors are matched on their first 35 characters, and the length test
                        ' keeps Substring(0, 35) from throwing. "There is already an open
                        ' DataReader" is exactly 35 characters, so such a message always passes
                        ' the test and triggers a retry. "Connection must be valid and open." has
                        ' only 34, which is why it is compared whole in the ElseIf.
                        If ErrManagement.Err.Length > 35 Then
                            If ErrManagement.Err.Substring(0, 35) = "There is already an open DataReader" Then
                                i = i + 1
                                GoTo RETRY
                            ElseIf ErrManagement.Err.Substring(0, 35) = "Fatal error encountered during comm" Then
                                ' The text of a lost connection is replaced with a restart notice
                                ' before it is shown, and the application then exits.
                                ErrManagement.Err = "Kết nối đã mất hiệu lực, hãy khởi động lại phần mềm Fenvaza!"
                                MessageBox.Show("Lỗi kết nối!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Application.Exit()
                            Else
                                MessageBox.Show("Lỗi kết nối!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        ElseIf ErrManagement.Err = "Connection must be valid and open." Then
                            ErrManagement.Err = "Kết nối đã mất hiệu lực, hãy khởi động lại phần mềm Fenvaza!"
                            MessageBox.Show("Lỗi kết nối!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                        Else
                            MessageBox.Show("Lỗi kết nối!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        ' After any reported error the click ends with the form still open, unless
                        ' Application.Exit was called.
                        Exit Sub
                    End If
                    If Loading.doneRun And Not Loading.runErr Then Exit While
                End While
            End If
            Try
                ' The return value of Read is not checked. When no row matches, Read returns False
                ' and the Item call below throws, and that exception is what shows lbWrong. An
                ' exception from Read itself closes the reader and retries instead.
                dtreader.Read()
            Catch ex As Exception
                If dtreader IsNot Nothing Then dtreader.Close()
                i = i + 1
                GoTo RETRY
            End Try

            ' The column positions follow the SELECT list: 0 mode, 1 password, then email_user and
            ' ten_user. FieldCount > 2 tells sqlFull from sqlBasic; with sqlBasic, l(1) and l(2)
            ' keep whatever they held before.
            Try
                l(0) = dtreader.Item(0).ToString
                l(3) = dtreader.Item(1).ToString
                If dtreader.FieldCount > 2 Then
                    l(1) = dtreader.Item(2).ToString
                    l(2) = dtreader.Item(3).ToString
                End If
                ' The reader is closed before SubLogin, which runs its own commands on the same
                ' cmd.
                dtreader.Close()
                SubLogin()
                ' The advertising form goes behind the other MDI children. frmRemindUpdate stays
                ' hidden while its timer starts.
                AdvetisForm.MdiParent = Fenvaza
                AdvetisForm.SendToBack()
                AdvetisForm.Show()
                frmRemindUpdate.Hide()
                frmRemindUpdate.MdiParent = Fenvaza
                frmRemindUpdate.Timer1.Enabled = True
            Catch ex As Exception
                lbWrong.Visible = True
                dtreader.Close()
                Exit Sub
            End Try
            ' Runs only after a successful login. With multiFuction set, the register menu is
            ' relabelled and disabled, and the main form's timer is enabled last.
            LoadMultiData()
            If Multi.mtp.multiFuction Then
                Fenvaza.menuRegister.Text = "Bản offline đã trả phí"
                Fenvaza.menuRegister.Enabled = False
            End If
            Fenvaza.Timer1.Enabled = True
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves both boxes, so editing either one hides the wrong-login label.
    ''' </summary>
    Private Sub txtUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUser.TextChanged, txtPass.TextChanged
        lbWrong.Visible = False
    End Sub
    ''' <summary>
    ''' First runs a one-time step gated by db.fix(2). For any typeDB other than mysql, it adds
    ''' ten_user and email_user when a probe select on each fails. It then sets the flag and
    ''' rewrites config.bin so the step is skipped next time. Afterwards it copies l into the main
    ''' form's fields and enables menus by mode.
    ''' </summary>
    Private Sub SubLogin()

        If db.fix(2) = False Then
            If db.typeDB <> "mysql" Then

                Try
                    cmd.CommandText = "Select ten_user from `User`"
                    cmd.ExecuteScalar()
                Catch
                    cmd.CommandText = "ALTER TABLE `User` ADD COLUMN ten_user TEXT(50)"
                    cmd.ExecuteNonQuery()
                End Try

                Try
                    cmd.CommandText = "Select email_user from `User`"
                    cmd.ExecuteScalar()
                Catch
                    cmd.CommandText = "ALTER TABLE `User` ADD COLUMN email_user TEXT(50)"
                    cmd.ExecuteNonQuery()
                End Try
            End If
            db.fix(2) = True
            ' FileMode.Create replaces any existing config.bin with the newly serialized db.
            Dim fs As New System.IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
            Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bf.Serialize(fs, db)
            fs.Close()
        End If

        ' CInt throws when the mode text is not numeric; the exception propagates to the catch in
        ' OK_Click. The user name is stored trimmed and lower-cased. When ten_user is empty or was
        ' never read (Nothing equals "" in VB), allias falls back to the user name; for example, a
        ' blank ten_user shows the login name in the status bar.
        Fenvaza.modex = CInt(l(0))
        Fenvaza.userx = txtUser.Text.Trim.ToLower
        Fenvaza.emailx = l(1)
        Fenvaza.namex = l(2)
        Fenvaza.passx = l(3)
        If Fenvaza.namex = "" Then
            Fenvaza.allias = Fenvaza.userx
        Else
            Fenvaza.allias = Fenvaza.namex
        End If
        Me.Hide()
        Fenvaza.MenuStrip1.Visible = True
        Fenvaza.MenuStrip1.Enabled = True
        Fenvaza.StatusStrip1.Visible = True
        With Fenvaza
            ' Only the listed items change; anything not named keeps its earlier state. Mode 1
            ' (Administrator) gets every item, including PhanQuyen, the data menu, mnMorong and
            ' menuMulti. Mode 3 (Quản lý) matches 1 but without those four. Mode 4 is import only.
            ' Modes 5/15 are sales, and 6/16 are sales and import.
            Select Case CInt(l(0))
                Case 1
                    .XuatHang.Enabled = True
                    .BanLe.Enabled = True
                    .DanhSachKhanhHang.Enabled = True
                    .NhapHang.Enabled = True
                    .NhapThuocVatTu.Enabled = True
                    .NhapDuLieuTuExcel.Enabled = True
                    .ThongKeNhapKhomenu.Enabled = True
                    .TraVatTu.Enabled = True
                    .BaoCaoDoanhSo.Enabled = True
                    .LichSuBanHang.Enabled = True
                    .LichSuSuaKho.Enabled = True
                    .KiemKho.Enabled = True
                    .TongKho.Enabled = True
                    .PrinterSetup.Enabled = True
                    .DoiMatKhau.Enabled = True
                    .PhanQuyen.Enabled = True
                    ' mysql shows the online data entry and hides the offline one, and oledb does
                    ' the reverse. Any other typeDB value leaves both as they were.
                    If db.typeDB = "mysql" Then
                        .DuLieuOnline.Enabled = True
                        .DuLieuOffline.Visible = False
                    ElseIf db.typeDB = "oledb" Then
                        .DuLieuOnline.Visible = False
                        .DuLieuOffline.Enabled = True
                    End If
                    .mnMorong.Enabled = True
                    ' BackVersion appears only when an "_old" file was found, and only mode 1 can
                    ' use it.
                    If updated Then
                        .BackVersion.Visible = True
                        .BackVersion.Enabled = True
                    End If
                    .menuMulti.Enabled = True
                    Fenvaza.tsQuyen.Text = "Quyền hạn: Administrator"
                ' Case 2 has no body, so mode 2 changes no menu item and leaves tsQuyen as it was.
                Case 2
                Case 3
                    .XuatHang.Enabled = True
                    .BanLe.Enabled = True
                    .DanhSachKhanhHang.Enabled = True
                    .NhapHang.Enabled = True
                    .NhapThuocVatTu.Enabled = True
                    .NhapDuLieuTuExcel.Enabled = True
                    .ThongKeNhapKhomenu.Enabled = True
                    .TraVatTu.Enabled = True
                    .BaoCaoDoanhSo.Enabled = True
                    .LichSuBanHang.Enabled = True
                    .LichSuSuaKho.Enabled = True
                    .KiemKho.Enabled = True
                    .TongKho.Enabled = True
                    .PrinterSetup.Enabled = True
                    .DoiMatKhau.Enabled = True
                    .PhanQuyen.Enabled = False
                    If db.typeDB = "mysql" Then
                        .DuLieuOnline.Enabled = False
                        .DuLieuOffline.Visible = False
                    ElseIf db.typeDB = "oledb" Then
                        .DuLieuOnline.Visible = False
                        .DuLieuOffline.Enabled = False
                    End If
                    .mnMorong.Enabled = False
                    If updated Then
                        .BackVersion.Visible = True
                        .BackVersion.Enabled = False
                    End If
                    .menuMulti.Enabled = False
                    Fenvaza.tsQuyen.Text = "Quyền hạn: Quản lý"
                Case 4
                    .XuatHang.Enabled = False
                    .BanLe.Enabled = False
                    .DanhSachKhanhHang.Enabled = False
                    .NhapHang.Enabled = True
                    .NhapThuocVatTu.Enabled = True
                    .NhapDuLieuTuExcel.Enabled = True
                    .ThongKeNhapKhomenu.Enabled = True
                    .TraVatTu.Enabled = True
                    .BaoCaoDoanhSo.Enabled = False
                    .LichSuBanHang.Enabled = False
                    .LichSuSuaKho.Enabled = False
                    .KiemKho.Enabled = True
                    .TongKho.Enabled = True
                    .PrinterSetup.Enabled = False
                    .DoiMatKhau.Enabled = True
                    .PhanQuyen.Enabled = False
                    If db.typeDB = "mysql" Then
                        .DuLieuOnline.Enabled = False
                        .DuLieuOffline.Visible = False
                    ElseIf db.typeDB = "oledb" Then
                        .DuLieuOnline.Visible = False
                        .DuLieuOffline.Enabled = False
                    End If
                    .mnMorong.Enabled = False
                    If updated Then
                        .BackVersion.Visible = True
                        .BackVersion.Enabled = False
                    End If
                    .menuMulti.Enabled = False
                    Fenvaza.tsQuyen.Text = "Quyền hạn: Nhập hàng"
                ' Modes 15 and 16 share the handling of 5 and 6.
                Case 5, 15
5:
                    .XuatHang.Enabled = True
                    .BanLe.Enabled = True
                    .DanhSachKhanhHang.Enabled = True
                    .NhapHang.Enabled = False
                    .NhapThuocVatTu.Enabled = False
                    .NhapDuLieuTuExcel.Enabled = False
                    .ThongKeNhapKhomenu.Enabled = False
                    .TraVatTu.Enabled = True
                    .BaoCaoDoanhSo.Enabled = True
                    .LichSuBanHang.Enabled = False
                    .LichSuSuaKho.Enabled = False
                    .KiemKho.Enabled = True
                    .TongKho.Enabled = False
                    .PrinterSetup.Enabled = False
                    .DoiMatKhau.Enabled = True
                    .PhanQuyen.Enabled = False
                    If db.typeDB = "mysql" Then
                        .DuLieuOnline.Enabled = False
                        .DuLieuOffline.Visible = False
                    ElseIf db.typeDB = "oledb" Then
                        .DuLieuOnline.Visible = False
                        .DuLieuOffline.Enabled = False
                    End If
                    .mnMorong.Enabled = False
                    If updated Then
                        .BackVersion.Visible = True
                        .BackVersion.Enabled = False
                    End If
                    .menuMulti.Enabled = False
                    Fenvaza.tsQuyen.Text = "Quyền hạn: Bán hàng"
                Case 6, 16
6:
                    .XuatHang.Enabled = True
                    .BanLe.Enabled = True
                    .DanhSachKhanhHang.Enabled = True
                    .NhapHang.Enabled = True
                    .NhapThuocVatTu.Enabled = True
                    .NhapDuLieuTuExcel.Enabled = True
                    .ThongKeNhapKhomenu.Enabled = True
                    .TraVatTu.Enabled = True
                    .BaoCaoDoanhSo.Enabled = True
                    .LichSuBanHang.Enabled = False
                    .LichSuSuaKho.Enabled = False
                    .KiemKho.Enabled = True
                    .TongKho.Enabled = True
                    .PrinterSetup.Enabled = False
                    .DoiMatKhau.Enabled = True
                    .PhanQuyen.Enabled = False
                    If db.typeDB = "mysql" Then
                        .DuLieuOnline.Enabled = False
                        .DuLieuOffline.Visible = False
                    ElseIf db.typeDB = "oledb" Then
                        .DuLieuOnline.Visible = False
                        .DuLieuOffline.Enabled = False
                    End If
                    .mnMorong.Enabled = False
                    If updated Then
                        .BackVersion.Visible = True
                        .BackVersion.Enabled = False
                    End If
                    .menuMulti.Enabled = False
                    Fenvaza.tsQuyen.Text = "Quyền hạn: Bán hàng và nhập hàng"
                ' Unknown modes disable the top-level menus rather than single items. TraCuu,
                ' BaoCao, HeThong and menuAbout are touched only in this case.
                Case Else
                    .XuatHang.Enabled = False
                    .NhapHang.Enabled = False
                    .TraCuu.Enabled = False
                    .BaoCao.Enabled = False
                    .HeThong.Enabled = False
                    .menuAbout.Enabled = False
                    .menuMulti.Enabled = False
                    Fenvaza.tsQuyen.Text = "Quyền hạn: không các định"
            End Select
            ' Whatever the mode, an oledb connection shows the register entry and its separator.
            If db.typeDB = "oledb" Then
                .ToolStripSeparator3.Visible = True
                .menuRegister.Visible = True
            End If
        End With
        Fenvaza.tsStatus.Text = "Người dùng: " & Fenvaza.allias
    End Sub
    ''' <summary>
    ''' GetFiles returns full paths, so a folder path that itself contains "_old" also sets updated.
    ''' The connection kind comes from the runtime type name of con. A name containing "MySql" adds
    ''' " - Online" and shows LinkLabel2 when a file named demo exists. A name containing "OleDb"
    ''' adds " - Offline".
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim curFiles() As String = IO.Directory.GetFiles(My.Application.Info.DirectoryPath)

        For Each file In curFiles
            If file.IndexOf("_old") > -1 Then
                updated = True
                Exit For
            End If
        Next
        If con.GetType().ToString.IndexOf("MySql") > -1 Then
            Me.Text = Me.Text & " - Online"
            Dim cofile As New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\demo")
            If cofile.Exists Then
                LinkLabel2.Visible = True
            End If
        End If
        If con.GetType().ToString.IndexOf("OleDb") > -1 Then
            Me.Text = Me.Text & " - Offline"
        End If
    End Sub

    ''' <summary>
    ''' Needs SendMail.dll next to the executable. Without it, a frmDialog is built with a notice
    ''' and the handler returns. Otherwise the login form hides and ForgetPass opens as an MDI
    ''' child.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim cofile As New System.IO.FileInfo(My.Application.Info.DirectoryPath & "/SendMail.dll")
        If Not cofile.Exists Then
            Dim frmdl As New frmDialog("Thiếu file cần thiết để sử dụng chức năng này. Vào phanmem-duoc.example để tải về")
            Exit Sub
        End If
        Dim f As New ForgetPass
        Me.Hide()
        f.MdiParent = Fenvaza
        f.Show()
    End Sub
    ''' <summary>
    ''' Waits on the Loading flags just as OK_Click does. On an error it shows the message, exits
    ''' the application and returns True so the caller stops. It returns False once the run finishes
    ''' cleanly.
    ''' </summary>
    Private Function catchException() As Boolean
        While True
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi nạp đa dữ liệu, phần mềm sẽ đóng lại. Vui lòng liên hệ tác giả!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Application.Exit()
                Return True
            End If
            If Loading.doneRun And Not Loading.runErr Then Exit While
        End While
        Return False
    End Function
    ''' <summary>
    ''' Restores Multi.mtp from multiDB1.bin, or starts a fresh one at RELOAD. It then makes sure
    ''' the Dsquaythuoc table exists, fills dbSelected from it and checks the selected store.
    ''' Finally it rebuilds the menuMulti dropdown. bHasFile records whether the state changed and
    ''' must be written back at the end.
    ''' </summary>
    Private Sub LoadMultiData()
        Dim bHasFile As Boolean = False
        Dim file1 As New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\multiDB1.bin")
        If file1.Exists Then
            Dim f As New System.IO.FileStream(My.Application.Info.DirectoryPath & "\multiDB1.bin", System.IO.FileMode.Open)
            Dim bfm As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Try
                Multi.mtp = bfm.Deserialize(f)
                f.Close()
                ' A saved state for another connection type is discarded, and so is one that fails
                ' to deserialize. Both paths reach RELOAD, which also sets bHasFile so the new
                ' state gets saved.
                If Not Multi.mtp.typeCon = db.typeDB Then
                    GoTo RELOAD
                End If
            Catch ex As Exception
                f.Close()
                GoTo RELOAD
            End Try
            ' Skips RELOAD, so a valid file is rewritten only if a later step sets bHasFile.
            GoTo build
        End If
RELOAD:
        Multi.mtp = New Multi.MultiPhar1
        bHasFile = True
build:
        cmd.Connection = con
        cmd.CommandText = "select * from Dsquaythuoc"
        ' While fix is False, the real select doubles as a probe. When it succeeds, dtreader is
        ' already open for the read below.
        If Not Multi.mtp.fix Then
            Try
                dtreader = cmd.ExecuteReader
                Multi.mtp.fix = True
                bHasFile = True
            Catch
                ' The table's column order (order, code, text, name, hiden, store name, address,
                ' phone) is what the Item indexes below depend on. The default row has order 1,
                ' code 0 and menu name menuQuaythuoc1.
                cmd.CommandText = "CREATE TABLE `Dsquaythuoc` (`order` int NOT NULL, `code` int NULL, `text` varchar(50) NULL, `name` varchar(18) NULL, `hiden` int NULL, `tenCuaHang` varchar(100) NULL, `diaChiCuaHang` varchar(100) NULL, `dtLienHe` varchar(50) NULL, PRIMARY KEY(`order`) );"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO `Dsquaythuoc` VALUES (1,0,'Quầy thuốc số 1','menuQuaythuoc1',0,'','','');"
                cmd.ExecuteNonQuery()
                ' Fills column 0 by hand using the dbSelected rows: 0 code, 3 order, 1 text, 2
                ' menu name, 4 checked, 5 hidden, 6-8 store details. The store details come from
                ' db.
                Multi.mtp.StartDim()
                Multi.mtp.dbSelected(0, 0) = "0"
                Multi.mtp.dbSelected(3, 0) = "1"
                Multi.mtp.dbSelected(1, 0) = "Quầy thuốc số 1"
                Multi.mtp.dbSelected(2, 0) = "menuQuaythuoc1"
                Multi.mtp.dbSelected(4, 0) = "0"
                Multi.mtp.dbSelected(5, 0) = "0"
                Multi.mtp.dbSelected(6, 0) = db.tenCuaHang
                Multi.mtp.dbSelected(7, 0) = db.diaChiCuaHang
                Multi.mtp.dbSelected(8, 0) = db.dtLienHe
                Multi.mtp.fix = True
                bHasFile = True
                ' Jumps past the read and the Close, since no reader was opened on this path and
                ' column 0 is already filled.
                GoTo setMenu
            End Try
        Else
            ' For mysql, the rows come through a Loading run with Command "get_menu", and an error
            ' exits the application. When Loading.agr is "ghi", the state is saved at the end.
            If db.typeDB = "mysql" Then
                Dim load As New Loading
                load.Command = "get_menu"
                load.RunLoadModal()
                If catchException() Then Exit Sub
                If Loading.agr = "ghi" Then
                    bHasFile = True
                End If
            Else
                dtreader = cmd.ExecuteReader
            End If
        End If

        Multi.mtp.StartDim()
        ' With multiFuction, each row fills the next column, so row k lands in column k. Row 4 is
        ' reset to "0" so that only the column chosen below is checked.
        If Multi.mtp.multiFuction = True Then
            Dim n As Integer = 0
            While dtreader.Read
                Multi.mtp.n = n
                Multi.mtp.dbSelected(0, n) = dtreader.Item(1).ToString
                Multi.mtp.dbSelected(3, n) = dtreader.Item(0).ToString
                Multi.mtp.dbSelected(1, n) = dtreader.Item(2).ToString
                Multi.mtp.dbSelected(2, n) = dtreader.Item(3).ToString
                Multi.mtp.dbSelected(4, n) = "0"
                Multi.mtp.dbSelected(5, n) = dtreader.Item(4).ToString
                Multi.mtp.dbSelected(6, n) = dtreader.Item(5).ToString
                Multi.mtp.dbSelected(7, n) = dtreader.Item(6).ToString
                Multi.mtp.dbSelected(8, n) = dtreader.Item(7).ToString
                n = n + 1
            End While
        Else
            ' Without multiFuction, only the first row is read into column 0. Read is not checked,
            ' so an empty table makes Item throw.
            dtreader.Read()
            Multi.mtp.dbSelected(0, 0) = dtreader.Item(1).ToString
            Multi.mtp.dbSelected(3, 0) = dtreader.Item(0).ToString
            Multi.mtp.dbSelected(1, 0) = dtreader.Item(2).ToString
            Multi.mtp.dbSelected(2, 0) = dtreader.Item(3).ToString
            Multi.mtp.dbSelected(4, 0) = "0"
            Multi.mtp.dbSelected(5, 0) = dtreader.Item(4).ToString
            Multi.mtp.dbSelected(6, 0) = dtreader.Item(5).ToString
            Multi.mtp.dbSelected(7, 0) = dtreader.Item(6).ToString
            Multi.mtp.dbSelected(8, 0) = dtreader.Item(7).ToString
        End If
        dtreader.Close()
setMenu:
        ' A saved sel beyond the last column falls back to 0 and forces a save. For example, sel 3
        ' with two columns gives 3 > 1, so sel becomes 0.
        If Multi.mtp.sel > Multi.mtp.dbSelected.GetLength(1) - 1 Then
            Multi.mtp.sel = 0
            bHasFile = True
        End If
        Multi.mtp.dbSelected(4, Multi.mtp.sel) = "1"
        Multi.mtp.SetDB()

        ' References to the separator and the edit item are kept across Clear so they can be
        ' appended again after the store entries and stay last.
        Dim tstm As ToolStripSeparator = Fenvaza.ToolStripSeparator2
        Dim tsm As ToolStripMenuItem = Fenvaza.EditMenuItem

        Fenvaza.menuMulti.DropDownItems.Clear()
        ' Adds one entry per column, using row 1 for the text and row 2 for the item name. An
        ' entry is checked when row 4 is "1" and hidden when row 5 is "1".
        For i = 0 To Multi.mtp.dbSelected.GetLength(1) - 1
            Dim t As New ToolStripMenuItem(Multi.mtp.dbSelected(1, i), Nothing, Nothing, Multi.mtp.dbSelected(2, i))
            Fenvaza.menuMulti.DropDownItems.Add(t)
            If Multi.mtp.dbSelected(4, i) = "1" Then t.Checked = True
            If Multi.mtp.dbSelected(5, i) = "1" Then t.Visible = False
        Next

        Fenvaza.menuMulti.DropDownItems.Add(tstm)
        Fenvaza.menuMulti.DropDownItems.Add(tsm)
        ' The typed loop would fail a cast on reaching the separator. It depends on the checked
        ' store entry, set above, coming before it.
        For Each itm As ToolStripMenuItem In Fenvaza.menuMulti.DropDownItems
            If itm.Checked Then
                Fenvaza.tsQuaythuoc.Text = itm.Text
                Exit For
            End If
        Next

        ' FileMode.Create overwrites multiDB1.bin with the current state.
        If bHasFile Then
            Dim f As New System.IO.FileStream(My.Application.Info.DirectoryPath & "\multiDB1.bin", System.IO.FileMode.Create)
            Dim bfb As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bfb.Serialize(f, Multi.mtp)
            f.Close()
        End If
    End Sub

    ''' <summary>
    ''' LinkLabel2 is shown only for a MySql connection with a demo file present. It hides the login
    ''' form and opens frmDulieuOnline modally with True.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.Hide()
        Dim f As New frmDulieuOnline(True)
        f.ShowDialog()
    End Sub
End Class
