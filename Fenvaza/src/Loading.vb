''' <summary>
''' Shows a wait box while one unit of work, chosen by the Command string, runs on the UI thread and
''' a background thread watches for it to end. Showing the box raises Shown, which starts two
''' background threads. RunApp waits for the shared Connecting._onlyOneConnect gate to be 0, claims
''' it, hands Work to the UI thread and then sets doneRun. Observe polls the shared flags every
''' millisecond and closes the box once one is set or its count runs out, and closing releases the
''' gate and clears meOn. Results travel through shared fields: runErr, errCon, agr and
''' ErrManagement.Err, so Command must be set before the box is shown.
''' </summary>
Public Class Loading
    ''' <summary>
    ''' Set by a failing case in Work or by the Observe timeout; because it is Shared it outlives
    ''' the box, so callers can read it after the box closes.
    ''' </summary>
    Public Shared runErr As Boolean = False
    Public Shared doneRun As Boolean = False
    ''' <summary>
    ''' Set by the sendmail, resetpass and getupdate cases; Observe does not watch it, so the box
    ''' still waits for doneRun before closing.
    ''' </summary>
    Public Shared errCon As Boolean = False
    ''' <summary>
    ''' Work compares this against its fixed case strings; an unset or unmatched value runs no case,
    ''' and the box closes as soon as doneRun is set.
    ''' </summary>
    Dim cmdx As String
    Public Property Command() As String
        Get
            Return cmdx
        End Get
        Set(ByVal value As String)
            cmdx = value
        End Set
    End Property
    ''' <summary>
    ''' The flags are Shared and keep the previous box's values; without this reset, Observe would
    ''' see the old doneRun or runErr and close the new box at once.
    ''' </summary>
    Sub New()
        InitializeComponent()
        doneRun = False
        runErr = False
        errCon = False
    End Sub
    ''' <summary>
    ''' Same as the plain constructor, but it also puts the loading image in picLoad, scaled to fit.
    ''' </summary>
    Sub New(ByVal cole As Boolean)
        Me.New()
        picLoad.Image = My.Resources.loading_icon
        picLoad.SizeMode = PictureBoxSizeMode.Zoom
    End Sub

    ''' <summary>
    ''' Carries data both ways: resetpass reads it as the user name (Nothing becomes ""), while
    ''' getupdate, getlicense and get_demo write their result into it.
    ''' </summary>
    Public Shared agr As String
    ''' <summary>
    ''' True from Shown until FormClosed, so other code can tell that a box is open.
    ''' </summary>
    Public Shared meOn As Boolean

    Sub RunLoad()
        ' Returns at once; the caller must not rely on the work being done when this returns.
        Me.Show()
    End Sub

    Sub RunLoadModal()
        ' Blocks the caller until Observe sets DialogResult, so the shared result fields are ready
        ' when this returns.
        Me.ShowDialog()
    End Sub

    ' The work starts once the box is shown: under Mono, Show handles pending calls (as the end of a quick
    ' work) while it maps the window, and a box ended there breaks its Show.
    Private Sub Loading_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        meOn = True
        Control.CheckForIllegalCrossThreadCalls = False
        Dim Oberve As Threading.Thread
        Dim Runer As New Threading.Thread(AddressOf RunApp)
        Oberve = New Threading.Thread(AddressOf Observe)
        ' Background threads do not keep the process alive if the program exits while a box is
        ' still waiting.
        Runer.IsBackground = True
        Oberve.IsBackground = True
        Runer.Start()
        Oberve.Start()
    End Sub

    Private Sub Observe()
        ' Counts 1 ms sleeps; 300000 of them is at least 300 seconds (five minutes), and longer
        ' when Sleep overshoots, before the wait is treated as a failure.
        Dim i = 0
        While (True)
            ' The checks stop the loop on any of three flags; doneRun is set only after Work
            ' returns, so normally that is what ends the wait.
            If Connecting.conErr = True Then
                Exit While
            ElseIf doneRun = True Then
                Exit While
            ElseIf runErr = True Then
                Exit While
            ElseIf i = 300000 Then
                runErr = True
                Exit While
            Else
                System.Threading.Thread.Sleep(1)
                i = i + 1
            End If
        End While
        ' The work is done: the box ends on its own thread and lets the connection go. Mono refuses a
        ' Close while another modal form is active, so a modal box ends through its DialogResult (its
        ' FormClosed follows) and a shown one is disposed.
        Invoke(Sub() If Modal Then DialogResult = DialogResult.OK Else Loading_FormClosed(Nothing, Nothing) : Dispose())
    End Sub

    Private Sub Loading_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Swallows Alt+F4 and Escape so the user cannot dismiss the box while work is pending.
        If e.KeyData = (Keys.F4 Or Keys.Alt) Then
            e.Handled = True
        ElseIf e.KeyData = (Keys.Escape) Then
            e.Handled = True
        End If
    End Sub
    Private Sub RunApp()
        ' Spins until the previous box's FormClosed has released the gate, so only one box at a
        ' time runs work on the shared connection.
        While Connecting._onlyOneConnect <> 0
        End While
        Connecting._onlyOneConnect = 1
        ' The work runs on the program's own thread: the forms it names (KiemKho.commissionKiemKHo()...) are,
        ' on this thread, other instances made here, and under Mono their drawing beside the main thread's
        ' breaks the drawing library (a later paint throws and the program ends).
        Invoke(New MethodInvoker(AddressOf Work))
        doneRun = True
    End Sub

    ''' <summary>
    ''' Dispatches on cmdx; most cases call a shared method on the named form, while the inline
    ''' cases handle the connection, mail, passwords, updates, licensing and table changes.
    ''' </summary>
    Private Sub Work()
        Select Case cmdx
            Case "check_code"
                AddCode.commissionCheckCode()

            Case "load_thuoc"
                frmNhapKho.commissionLoadThuoc()

            Case "re_load_thuoc"
                frmNhapKho.commissionReloadThuoc()

            Case "load_cap_nhat_kho"
                frmNhapKho.commisionCapNhatKho()

            Case "load_menu_nhom"
                frmMenuNhom.commissionMenuNhom()

            Case "load_xoa_nhom"
                frmMenuNhom.commissionXoaNhom()

            Case "load_nhom_thuoc"
                frmNhapKho.commisionLoadNhomThuoc()

            Case "load_check_exist"
                frmNhapKho.commissonCheckExist()

            Case "load_banle_1"
                frmBanLe.commissionLoad1()

            Case "load_banle_2"
                frmBanLe.commissionLoad2()

            Case "load_trong_ngay"
                frmBanLe.commisionTongTrongNgay()

            Case "load_banle_fix_err"
                frmBanLe.commissionLoadFix()

            Case "load_ds_khach"
                DsKhachHang.commissionLoadDsKhach()

            Case "load_ds_thuoc_khach_mua"
                DsKhachHang.commissionLoadDsThuoc()

            Case "load_tra_cuu"
                TracuuVT.commissionTracuuVT(False)

            Case "load_tra_cuu_all"
                TracuuVT.commissionTracuuVT(True)

            Case "load_tra_lich_su"
                TracuuVT.commissionTraLS()

            Case "load_doanhso"
                BCDoanhSo.commissionLoadDoanhSo()

            Case "load_lich_user"
                LichSuBan.commissionLoadUserList()

            Case "load_lich_su"
                LichSuBan.commissionLoadLichSu()

            Case "load_sua_lichsu"
                LichSuBan.commissionSuaLS()

            Case "load_kiem_kho"
                KiemKho.commissionKiemKHo()

            Case "change_pass"
                ChangePass.commissionChangePass()

            Case "creat_edit_user"
                PhanQuyen.commissionCreatUser()

            Case "load_user"
                PhanQuyen.commissionLoadUser()

            Case "tongkho_exc"
                TongKho.commissionExcute()

            Case "viewtongkho_exc"
                ViewTongKho.commissionExcute()

            Case "check_code_2"
                frmDulieuOnline.commissionCheckCode2()

            Case "change_code"
                frmDulieuOnline.commissionChangeCode()

            Case "load_tu_dien"
                TuDienDuoc.commissionLoadTD()

            Case "load_tu_dien_all"
                TuDienDuoc.commissionLoadTD_All()

            Case "load_nhap_excel"
                ImportExcel.commissionLoadNhapExcel()

            Case "load_nhap_excel2"
                ImportExcel2.commissionLoadNhapExcel()

            Case "reconnect"
                ' The label shows that a reconnect is under way; if Open fails, runErr makes
                ' Observe close the box with the message kept in ErrManagement.Err.
                lbXuly.Text = "Tái kết nối..."
                Try
                    Connecting.con.Open()

                Catch ex As Exception
                    runErr = True
                    ErrManagement.Err = ex.Message
                End Try

            Case "load_check_excel"
                ImportExcel.commissionCheckXLS()

            Case "firstconnect"
                Connecting.connect()

            Case "sendmail"
                ' A False result from DoSendMail becomes errCon = True for the caller to check.
                Dim isSend = ForgetPass.mail.DoSendMail()
                If isSend Then
                    errCon = False
                Else
                    errCon = True
                End If

            Case "resetpass"

                Try
                    ' The password is set to the new one that ForgetPass made and tells the user.
                    Connecting.cmd.CommandText = "Update `User` Set User.password=? Where User.user=?"
                    Connecting.cmd.Parameters.Clear()
                    ' The placeholders are positional '?', so the parameters must be added in this
                    ' order: the MD5 of the new password first, then the user name.
                    Connecting.cmd.Parameters.AddWithValue("@password", Encrypt.md5(ForgetPass.newPass))
                    Connecting.cmd.Parameters.AddWithValue("@user", If(agr, ""))
                    Connecting.cmd.ExecuteNonQuery()
                Catch ex As Exception
                    errCon = True
                    ErrManagement.Err = ex.Message
                Finally
                    ' Cleared even on failure, so later commands on the shared Connecting.cmd do
                    ' not inherit these parameters.
                    Connecting.cmd.Parameters.Clear()
                End Try

            Case "getupdate"
                Try
                    Dim client As New Net.WebClient()
                    Dim ver As String
                    ver = client.DownloadString("http://updates.example/fenvaza_version/ver.txt")
                    ' The downloaded text is handed back through agr; on failure agr is "" and
                    ' errCon is set.
                    agr = ver
                Catch ex As Exception
                    errCon = True
                    ErrManagement.Err = ex.Message
                    agr = ""
                End Try
            Case "load_TKNhap"
                ThongKeNhapKho.commissionTKNhap()
            Case "load_TKThem"
                ThongKeNhapKho.commissionTKThem()
            Case "load_don_thuoc"
                DonThuoc.commissionLoadDonThuoc()
            Case "save_don_thuoc"
                DonThuoc.commisionSaveDonthuoc()
            Case "del_don_thuoc"
                DonThuoc.commisionXoaDon()
            Case "load_Tool"
                BietDuocTool.commissioningLoadTool()
            Case "creat_DB"
                SelectDB.commissionCreatDB()
            Case "get_menu"
                Try
                    ' The caller prepares Connecting.cmd beforehand; the open reader is left in
                    ' Connecting.dtreader for the caller to read.
                    Connecting.dtreader = Connecting.cmd.ExecuteReader
                Catch ex As Exception
                    runErr = True
                    ErrManagement.Err = ex.Message
                    Exit Select
                End Try

            Case "Login"
                Try
                    ' Works the same way as get_menu; the caller sets the command and reads the
                    ' reader that is left in Connecting.dtreader.
                    Connecting.dtreader = Connecting.cmd.ExecuteReader
                Catch ex As Exception
                    runErr = True
                    ErrManagement.Err = ex.Message
                    Exit Select
                End Try

            Case "getlicense"
                ' The serial needs the CPU id from WMI; where there is none, the error goes to the caller.
                Try
                    ' A failure sets runErr, so Observe closes the box at once and the caller sees
                    ' the error.
                    agr = Lisence.License()
                Catch ex As Exception
                    runErr = True
                    ErrManagement.Err = ex.Message
                End Try

            Case "load_lich_su_edit"
                LichSuEdit.commissionLoadLichSuE()

            Case "load_lich_su_del"
                LichSuEdit.commissionLoadLichSuX()

            Case "load_lich_su_nhom"
                LichSuEdit.commissionLoadLichSuG()

            Case "get_demo"
                Dim demoS As String
                demoS = ""
                ' agr becomes "demo" only when the row exists; otherwise agr keeps whatever value
                ' it held before, and a failed query is only written to the console.
                Connecting.cmd.Connection = Connecting.con
                Connecting.cmd.CommandText = "Select user from `User` where user='demo'"
                Try
                    demoS = CStr(Connecting.cmd.ExecuteScalar)
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
                If demoS = "demo" Then
                    agr = "demo"
                End If

            Case "add_warn_thuoc_mysql"
                'like mysql
                Connecting.cmd.CommandText = "SELECT CHARACTER_MAXIMUM_LENGTH FROM(information_schema.columns) WHERE table_schema=DATABASE() and table_name = '" & Multi.dsthuoc_kho & "' and column_name='doc'"
                Dim res As Integer
                Try
                    res = CInt(Connecting.cmd.ExecuteScalar)
                Catch ex As Exception
                    Exit Select
                End Try

                If res = 1 Then
                    Try
                        ' Every row is given warn_num before the ALTER, so every value is one the
                        ' INT conversion accepts.
                        Connecting.cmd.CommandText = "UPDATE " & Multi.dsthuoc_kho & " SET doc ='" & CStr(frmNhapKho.warn_num) & "'"
                        Connecting.cmd.ExecuteNonQuery()

                        Connecting.cmd.CommandText = "ALTER TABLE " & Multi.dsthuoc_kho & " CHANGE COLUMN `doc` `doc` INT NULL DEFAULT NULL COMMENT ''"
                        Connecting.cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        runErr = True
                        ErrManagement.Err = ex.Message
                    End Try
                End If

            Case "add_warn_thuoc_oledb"
                'Ms sql
                Try
                    ' Only non-numeric doc values are overwritten with warn_num; numeric ones are
                    ' kept, and all of them survive the change to INT.
                    Connecting.cmd.CommandText = "UPDATE " & Multi.dsthuoc_kho & " SET doc ='" & CStr(frmNhapKho.warn_num) & "' WHERE  isnumeric(doc) = false"
                    Connecting.cmd.ExecuteNonQuery()
                    Connecting.cmd.CommandText = "ALTER TABLE " & Multi.dsthuoc_kho & " ALTER COLUMN doc INT"
                    Connecting.cmd.ExecuteNonQuery()
                Catch ex As Exception
                    runErr = True
                    ErrManagement.Err = ex.Message
                End Try

            Case "load_fix_ghichu"
                LichSuBan.commissionFixGhichu()

            Case "load_ngaynhap"
                frmNhapKho.commissionLoadNgaynhap()
            Case "check_ext"
                ExtendFunction.DoExtendAfterCheck()
            Case "update_level"
                Extend._upDateLevel()
            Case "capnhatkho_thucong"
                Try
                    ' Writes the pending changes of the DataSet's "Dsthuoc_kho" table back through
                    ' adapter2.
                    Connecting.adapter2.Update(Connecting.dtSet, "Dsthuoc_kho")
                Catch ex As Exception
                    runErr = True
                    ErrManagement.Err = ex.Message
                    Exit Select
                End Try
            Case "capnhatkho_thucong2"
                Try
                    Connecting.adapter2.Update(Connecting.dtSet, "Dsthuoc_kho")


                    ' After the save, each of the four list tables is emptied, and only when the
                    ' DataSet holds it.
                    If Connecting.dtSet.Tables("ListNgaynhap") IsNot Nothing Then
                        Connecting.dtSet.Tables("ListNgaynhap").Clear()
                    End If

                    If Connecting.dtSet.Tables("ListNhasanxuat") IsNot Nothing Then
                        Connecting.dtSet.Tables("ListNhasanxuat").Clear()
                    End If

                    If Connecting.dtSet.Tables("ListNhacungcap") IsNot Nothing Then
                        Connecting.dtSet.Tables("ListNhacungcap").Clear()
                    End If

                    If Connecting.dtSet.Tables("ListDonNhap") IsNot Nothing Then
                        Connecting.dtSet.Tables("ListDonNhap").Clear()
                    End If
                Catch ex As Exception
                    runErr = True
                    ErrManagement.Err = ex.Message
                    Exit Select
                End Try

            Case "Check_extend_after_changeDB"
                ExtendFunction.DoExtend()

            Case "sua_dau_ky"
                ChangeSLN._SuaDauky()

            Case "load_listThuoc_thucong"
                frmBanLe.SubLoadThuCong()

            Case "enable_autorefresh"
                ExtendFunction.EnableAutorefresh()

            Case "get_list_download"
                DownloadOption.commissionGetList()

            Case "get_dulieu_quay"
                DonThuoc.commissionGetDulieu()
            Case "get_donthuoc_khac"
                DonThuoc.commissionGetDonthuocKhac()

            Case "xoa_nhieu_don"
                DonThuoc.commissionXoaNhieu()

        End Select
    End Sub

    Private Sub Loading_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releasing the gate lets the next box's RunApp leave its spin; if this did not run, that
        ' box would wait until its Observe timed out.
        Connecting._onlyOneConnect = 0
        meOn = False
    End Sub
End Class
