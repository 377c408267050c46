Imports System.IO
Imports System.Windows.Forms
Imports Fenvaza

''' <summary>Users, settings and counters from the program's menus, on the test database.</summary>
<Collection("Fenvaza")>
Public Class UsersTests
    ''' <summary>
    ''' Shared fixture from the test collection, so every test drives one main window and session;
    ''' tests that switch user or change the password restore admin with abc123.
    ''' </summary>
    Private ReadOnly app As FenvazaApp

    ''' <summary>
    ''' Shared so a new answerer or the next test disposes a timer left waiting by an earlier step.
    ''' </summary>
    Private Shared answering As Timer

    ''' <summary>
    ''' Runs before each test: clears the messages Said searches and stops the reminder again.
    ''' </summary>
    Public Sub New(ByVal app As FenvazaApp)
        Me.app = app
        answering?.Dispose()
        FenvazaApp.Answer = True
        FenvazaApp.Messages.Clear()
        Unarm()
    End Sub

    ''' <summary>
    ''' Stops the log-in's update reminder (NoticesAndNewVersionShownAfterLogIn tests one of its own), so its Loading
    ''' does not start inside another step's Loading: their shared flags would keep the connection taken.
    ''' </summary>
    Private Shared Sub Unarm()
        Global.Fenvaza.My.MyProject.Forms.frmRemindUpdate.Timer1.Enabled = False
    End Sub

    Private Sub LogIn(ByVal user As String, ByVal pass As String)
        app.Login(user, pass)
        ' Unarm follows every log-in, since the reminder belongs to the log-in.
        Unarm()
    End Sub

    ''' <summary>Answers the next CheckPass with pass, and cancels it if that is refused.</summary>
    Private Shared Sub AnswerCheckPass(ByVal pass As String)
        ' The first visible CheckPass gets pass and OK; if it stays open the password was refused
        ' and the next tick cancels, so the test never hangs on the dialog.
        Dim tried As Boolean = False
        answering?.Dispose()
        ' A Windows Forms timer ticks through the message loop, so it fires while a button handler
        ' shows CheckPass modally.
        Dim t As New Timer With {.Interval = 100, .Enabled = True}
        answering = t
        AddHandler t.Tick, Sub()
                               Dim cp = Application.OpenForms.OfType(Of CheckPass).FirstOrDefault(Function(c) c.Visible)
                               If cp Is Nothing Then Exit Sub
                               ' Stopped while clicking, so a tick inside the click's own message
                               ' loop cannot act on the dialog twice.
                               t.Enabled = False
                               If tried Then
                                   cp.btnCancel.PerformClick()
                               Else
                                   tried = True
                                   cp.txtPass.Text = pass
                                   cp.btnOK.PerformClick()
                                   ' Still visible after OK means refused: ticking resumes so the
                                   ' next tick cancels.
                                   If cp.Visible Then t.Enabled = True : Exit Sub
                               End If
                               t.Dispose()
                           End Sub
    End Sub

    ''' <summary>
    ''' Pumps so the form opened by the preceding click exists; Last throws if none of type T is
    ''' open.
    ''' </summary>
    Private Function Child(Of T As Form)() As T
        FenvazaApp.Pump()
        Return app.Main.MdiChildren.OfType(Of T).Last
    End Function

    ''' <summary>
    ''' Substring match over all messages since the constructor, so an earlier step's message in
    ''' this test also counts.
    ''' </summary>
    Private Shared Function Said(ByVal text As String) As Boolean
        Return FenvazaApp.Messages.Any(Function(m) m.Contains(text))
    End Function

    <Fact>
    Public Sub ChangePassChecksOldPasswordAndRepeat()
        app.Main.DoiMatKhau.PerformClick()
        Dim f = Child(Of ChangePass)()
        f.Button1.PerformClick()
        Assert.True(Said("Bắt buộc nhập mật khẩu hiện tại."))
        f.mkcu.Text = "sai" : f.Button1.PerformClick()
        Assert.True(Said("Mật khẩu cũ nhập chưa chính xác"))
        f.mkcu.Text = "abc123" : f.mkmoi1.Text = "moi1" : f.mkmoi2.Text = "moi2" : f.Button1.PerformClick()
        Assert.True(Said("Mật khẩu mới nhập lần 2 chưa giống lần 1."))
        f.mkmoi2.Text = "moi1" : f.Button1.PerformClick()
        ' Compared with the database's MD5 of the text, as the column stores that hash.
        Assert.Equal(FenvazaApp.Sql("SELECT MD5('moi1')"), FenvazaApp.Sql("SELECT password FROM `user` WHERE `user`='admin'"))
        ' the new password is the current one from now on
        app.Main.DoiMatKhau.PerformClick()
        f = Child(Of ChangePass)()
        f.mkcu.Text = "moi1" : f.mkmoi1.Text = "abc123" : f.mkmoi2.Text = "abc123" : f.Button1.PerformClick()
        Assert.Equal(FenvazaApp.Sql("SELECT MD5('abc123')"), FenvazaApp.Sql("SELECT password FROM `user` WHERE `user`='admin'"))
        ' Logged in with spaces around the name, the change is saved for that user.
        app.Main.ThoatNguoiDung.PerformClick()
        LogIn(" admin ", "abc123")
        ' Finally restores the hash and the admin log-in even if an assertion fails.
        Try
            app.Main.DoiMatKhau.PerformClick()
            f = Child(Of ChangePass)()
            f.mkcu.Text = "abc123" : f.mkmoi1.Text = "moi1" : f.mkmoi2.Text = "moi1" : f.Button1.PerformClick()
            Assert.Equal(FenvazaApp.Sql("SELECT MD5('moi1')"), FenvazaApp.Sql("SELECT password FROM `user` WHERE `user`='admin'"))
        Finally
            FenvazaApp.Sql("UPDATE `user` SET password=MD5('abc123') WHERE `user`='admin'")
            app.Main.ThoatNguoiDung.PerformClick()
            LogIn("admin", "abc123")
        End Try
    End Sub

    <Fact>
    Public Sub PhanQuyenCreatesAndEditsUserAfterCheckPass()
        ' Finally deletes nv1 whatever happens, or the next run would hit the duplicate-name
        ' check.
        Try
            app.Main.PhanQuyen.PerformClick()
            Dim f = Child(Of PhanQuyen)()
            FenvazaApp.Pump(800)
            f.TabControl1.SelectedTab = f.TabPage2
            Assert.Contains("admin", f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            f.txtUserNew.Text = "nv1" : f.txtNameNew.Text = "Nhân viên" : f.txtPass1.Text = "p1" : f.txtPass2.Text = "p1"
            f.txtEmail.Text = "nv1@pharmacy.example" : f.rdn5.Checked = True
            ' A wrong answer makes the helper cancel CheckPass, so nothing is saved.
            AnswerCheckPass("sai")
            f.Button1.PerformClick()
            Assert.Equal(0L, FenvazaApp.Sql("SELECT COUNT(*) FROM `user` WHERE `user`='nv1'"))
            AnswerCheckPass("abc123")
            f.Button1.PerformClick()
            ' CONCAT_WS checks mode, name and email in one comparison; rdn5 gives mode 5.
            Assert.Equal("5 Nhân viên nv1@pharmacy.example", FenvazaApp.Sql("SELECT CONCAT_WS(' ',mode,ten_user,email_user) FROM `user` WHERE `user`='nv1'"))
            ' The same name in capitals is taken as the same user.
            f.txtUserNew.Text = "NV1" : f.txtPass1.Text = "p2" : f.txtPass2.Text = "p2"
            ' Answered correctly, so the refusal comes from the duplicate check, not from
            ' CheckPass.
            AnswerCheckPass("abc123")
            f.Button1.PerformClick()
            Assert.True(Said("Tên đăng nhập này trùng với một tên đã tồn tại"))
            FenvazaApp.Pump(500)
            f.TabControl1.SelectedTab = f.TabPage1
            Dim node = f.TreeView1.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "nv1")
            ' The private click handler is invoked with built event args for a left click on nv1's
            ' node, loading that user into the edit controls.
            f.GetType.GetMethod("TreeView1_NodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.TreeView1, New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0)})
            Assert.True(f.rd5.Checked)
            f.rd6.Checked = True : f.txtName.Text = "Thu kho"
            AnswerCheckPass("abc123")
            f.btnUpdate.PerformClick()
            Assert.Equal("6 Thu kho", FenvazaApp.Sql("SELECT CONCAT_WS(' ',mode,ten_user) FROM `user` WHERE `user`='nv1'"))
            f.Close()
        Finally
            FenvazaApp.Sql("DELETE FROM `user` WHERE `user`='nv1'")
        End Try
    End Sub

    <Fact>
    Public Sub RightsFollowModesFourFiveAndSixteen()
        ' Modes 4, 5 and 16 with one password, so the loop logs each in alike.
        FenvazaApp.Sql("INSERT INTO `user` (`user`,`password`,`mode`) VALUES ('nk',MD5('x'),4),('bh',MD5('x'),5),('bn',MD5('x'),16)")
        Try
            For Each u In {"nk", "bh", "bn"}
                app.Main.ThoatNguoiDung.PerformClick()
                LogIn(u, "x")
                With app.Main
                    ' nk lacks BanLe and BaoCaoDoanhSo, bh lacks NhapThuocVatTu and TongKho, bn
                    ' keeps all four; the admin items stay off for all three.
                    Assert.Equal(u <> "nk", .BanLe.Enabled)
                    Assert.Equal(u <> "bh", .NhapThuocVatTu.Enabled)
                    Assert.Equal(u <> "bh", .TongKho.Enabled)
                    Assert.Equal(u <> "nk", .BaoCaoDoanhSo.Enabled)
                    Assert.True(.KiemKho.Enabled And .DoiMatKhau.Enabled)
                    Assert.False(.PhanQuyen.Enabled Or .PrinterSetup.Enabled Or .menuMulti.Enabled Or .mnMorong.Enabled)
                End With
            Next
            ' Read after the loop, so it is bn's text, mode 16.
            Assert.Equal("Quyền hạn: Bán hàng và nhập hàng", app.Main.tsQuyen.Text)
        Finally
            ' Admin logs back in before the rows are deleted.
            app.Main.ThoatNguoiDung.PerformClick()
            LogIn("admin", "abc123")
            FenvazaApp.Sql("DELETE FROM `user` WHERE `user` IN ('nk','bh','bn')")
        End Try
    End Sub

    <Fact>
    Public Sub ForgetPassMailsCodeThatResetsPassword()
        ' Port 0 lets the system pick a free port; the listener is stopped at once so the mail
        ' sink can bind it.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start() : Dim port = CType(l.LocalEndpoint, Net.IPEndPoint).Port : l.Stop()
        Dim box = Path.Combine(Path.GetTempPath(), "sink" & Guid.NewGuid.ToString("N"))
        ' aiosmtpd's Mailbox handler stores each message as a Maildir file, read below from box's
        ' new folder.
        Dim sink = Process.Start(New ProcessStartInfo("aiosmtpd", "-n -l 127.0.0.1:" & port & " -c aiosmtpd.handlers.Mailbox " & box) With {.UseShellExecute = False})
        ' Mono keeps the configuration it read (RefreshSection does nothing there): mailPort of that one points at the sink
        Dim sys = GetType(Configuration.ConfigurationManager).GetField("configSystem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        ' These members are not public, so reflection reaches the loaded settings; mailPort
        ' changes in memory only, never in the file.
        Dim mailPort = CType(sys.GetType.GetProperty("Configuration", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(sys), Configuration.Configuration).AppSettings.Settings("mailPort")
        Dim oldPort = mailPort.Value
        mailPort.Value = port.ToString
        Try
            ' Gives the sink time to start listening.
            Threading.Thread.Sleep(1500)
            app.Main.ThoatNguoiDung.PerformClick()
            ' The private link handler, invoked with null arguments, opens ForgetPass as a click
            ' would.
            app.Main.fLogin.GetType.GetMethod("LinkLabel1_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(app.Main.fLogin, {Nothing, Nothing})
            Dim f = Child(Of ForgetPass)()
            f.txtUser.Text = "admin" : f.txtEmail.Text = "sai@pharmacy.example" : f.Button1.PerformClick()
            Assert.True(Said("Rất tiếc, email hoặc tên đăng nhập chưa chính xác!"))
            FenvazaApp.Sql("UPDATE `user` SET password=MD5('quen') WHERE `user`='admin'")
            f.txtEmail.Text = "admin@pharmacy.example" : f.Button1.PerformClick()
            Assert.True(Said("Đã gửi mail phục hồi đến hộp thư của bạn."), String.Join("|", FenvazaApp.Messages))
            Dim mail = File.ReadAllText(Directory.GetFiles(Path.Combine(box, "new")).Single)
            ' The body follows the first blank line (LF LF) and is base64 UTF-8, so only a
            ' single-part mail fits.
            Dim body = Text.Encoding.UTF8.GetString(Convert.FromBase64String(mail.Substring(mail.IndexOf(vbLf & vbLf) + 2)))
            ' The mail's code is its own, not the stored hash; the password becomes a new one that the window shows
            Dim hash = CStr(FenvazaApp.Sql("SELECT password FROM `user` WHERE `user`='admin'"))
            ' The code is the body's fifth line (index 4 after splitting on CR LF).
            Dim code = body.Split({vbNewLine}, StringSplitOptions.None)(4)
            Assert.DoesNotContain(hash, body)
            f.txtRecoverCode.Text = hash : f.Button2.PerformClick()
            Assert.True(Said("Mã phục hồi hoặc tên đăng nhập chưa đúng"))
            f.txtRecoverCode.Text = code : f.Button2.PerformClick()
            ' The new password is the tenth word of the last message, so this index depends on its
            ' wording.
            Dim shown = FenvazaApp.Messages.Last.Split(" "c)(9)
            Assert.Equal(FenvazaApp.Sql("SELECT MD5('" & shown & "')"), FenvazaApp.Sql("SELECT password FROM `user` WHERE `user`='admin'"))
            Assert.NotEqual("abc123", shown)
            ' A reset returns to the log-in window, so the finally block can log in directly.
            Assert.True(app.Main.fLogin.Visible)
        Finally
            ' Undone in order: password, admin log-in, in-memory port, sink process, mail folder.
            FenvazaApp.Sql("UPDATE `user` SET password=MD5('abc123') WHERE `user`='admin'")
            LogIn("admin", "abc123")
            mailPort.Value = oldPort
            sink.Kill()
            If Directory.Exists(box) Then Directory.Delete(box, True)
        End Try
    End Sub

    <Fact>
    Public Sub ShopInfoSavedForCounterAfterCheckPass()
        app.Main.ThôngTinCửaHàngToolStripMenuItem.PerformClick()
        Dim f = Child(Of ThongTinCuaHang)()
        f.txtTen.Text = "Nhà thuốc An Bình" : f.txtDiachi.Text = "12 Lê Lợi" : f.txtSDT.Text = "0234 381"
        ' Saving goes through CheckPass, answered with the admin password.
        AnswerCheckPass("abc123")
        f.btnCapNhat.PerformClick()
        Assert.Equal("Nhà thuốc An Bình|12 Lê Lợi|0234 381", FenvazaApp.Sql("SELECT CONCAT_WS('|',tenCuaHang,diaChiCuaHang,dtLienHe) FROM dsquaythuoc WHERE `order`=1"))
        ' The new name reaches Connecting.db without another log-in.
        Assert.Equal("Nhà thuốc An Bình", Connecting.db.tenCuaHang)
        f.Close()
    End Sub

    <Fact>
    Public Sub PrinterSettingListsInstalledPrintersOnly()
        app.Main.PrinterSetup.PerformClick()
        Dim f = Child(Of PrinterSetting)()
        ' One entry per installed printer, so this holds with none as well as several.
        Assert.Equal(Drawing.Printing.PrinterSettings.InstalledPrinters.Count, f.cmbPrinter.Items.Count)
        Assert.Equal({"A5", "K80", "K75", "K57"}, f.cmbPaper.Items.Cast(Of String))
        f.Button1.PerformClick()
        Assert.True(Said("Bạn chưa chọn loại máy in để sử dụng"))
        f.Close()
        ' a printer counts as set up only with both a name and a paper
        Dim p As New PrintConfig
        ' K80Size alone gives width 315 and type K80, checked at the end.
        p.K80Size()
        Assert.False(p.paperSet)
        p.nameOfPrinter = "máy in"
        Assert.True(p.paperSet And p.paperWidth = 315 And p.paperType = "K80")
    End Sub

    <Fact>
    Public Sub AboutShowsVersion()
        app.Main.TtinPmem.PerformClick()
        FenvazaApp.Pump()
        ' Single fails if none or more than one About is open.
        Dim f = Application.OpenForms.OfType(Of About).Single
        Assert.Contains(My.Application.Info.Version.ToString, f.Controls.OfType(Of Label).Single.Text)
        f.btnOK.PerformClick()
    End Sub

    <Fact>
    Public Sub CountersCreatedSwitchedAndHidden()
        app.Main.EditMenuItem.PerformClick()
        Dim f = Child(Of SelectDB)()
        AnswerCheckPass("abc123")
        ' The new counter is order 2 with code 1; its six tables and the triggers on its two stock
        ' tables carry suffix 1.
        f.btnThem.PerformClick()
        Assert.Equal(1L, FenvazaApp.Sql("SELECT COUNT(*) FROM dsquaythuoc WHERE `order`=2 AND code=1 AND name='menuQuaythuoc2'"))
        Assert.Equal(6L, FenvazaApp.Sql("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema=DATABASE() AND table_name IN ('dsthuoc_ban1','dsthuoc_ban_key1','dsthuoc_kho1','dsthuoc_kho_key1','donkesan1','dsnhomthuoc1')"))
        Assert.Equal(6L, FenvazaApp.Sql("SELECT COUNT(*) FROM information_schema.triggers WHERE trigger_schema=DATABASE() AND event_object_table IN ('dsthuoc_ban1','dsthuoc_kho1')"))
        Dim item = Function(n As String) app.Main.menuMulti.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Name = n)
        item("menuQuaythuoc2").PerformClick()
        ' Pumping lets the switch finish; Multi.dsthuoc_kho then names Dsthuoc_kho1 for the second
        ' counter and Dsthuoc_kho for the first.
        FenvazaApp.Pump(800)
        Assert.True(CType(item("menuQuaythuoc2"), ToolStripMenuItem).Checked)
        Assert.Equal("Dsthuoc_kho1", Multi.dsthuoc_kho)
        Assert.True(Said("Đã thay đổi cơ sở dữ liệu!!!"))
        ' the new counter's shop info is saved without a restart, and read back by the window
        app.Main.ThôngTinCửaHàngToolStripMenuItem.PerformClick()
        Dim shop = Child(Of ThongTinCuaHang)()
        shop.txtTen.Text = "Quầy B"
        AnswerCheckPass("abc123")
        shop.btnCapNhat.PerformClick()
        shop.Close()
        Assert.Equal("Quầy B", FenvazaApp.Sql("SELECT tenCuaHang FROM dsquaythuoc WHERE `order`=2"))
        app.Main.ThôngTinCửaHàngToolStripMenuItem.PerformClick()
        ' Reopened, the window reads the name from order 2, the counter still selected.
        Assert.Equal("Quầy B", Child(Of ThongTinCuaHang)().txtTen.Text)
        Child(Of ThongTinCuaHang)().Close()
        app.Main.EditMenuItem.PerformClick()
        f = Child(Of SelectDB)()
        ' Index 1 is the second counter, refused while in use.
        f.ListBox1.SelectedIndex = 1 : f.btnAn.PerformClick()
        Assert.True(Said("đang được dử dụng, không thể ẩn"))
        ' Switching back frees the second counter so the next hide is accepted.
        item("menuQuaythuoc1").PerformClick()
        FenvazaApp.Pump(800)
        Assert.Equal("Dsthuoc_kho", Multi.dsthuoc_kho)
        app.Main.EditMenuItem.PerformClick()
        f = Child(Of SelectDB)()
        f.ListBox1.SelectedIndex = 1 : f.btnAn.PerformClick()
        ' The row stays, only flagged hidden.
        Assert.Equal(1L, CLng(FenvazaApp.Sql("SELECT hiden FROM dsquaythuoc WHERE `order`=2")))
        Assert.False(item("menuQuaythuoc2").Available)
        f.Close()
    End Sub

    <Fact>
    Public Sub RegisterWithoutCpuIdClosesAndRegistersNothing()
        ' Shown outside the main window; it must close itself when the ActiveX component cannot be
        ' created.
        Dim f As New Register
        f.Show()
        FenvazaApp.Pump()
        Assert.True(f.IsDisposed)
        Assert.True(Said("Cannot create ActiveX component."))
    End Sub

    <Fact>
    Public Sub ExtendRaisesAndDropsLevel()
        app.Main.mnMorong.PerformClick()
        Dim f = Child(Of Extend)()
        FenvazaApp.Pump(800)
        Assert.True(f.c0.Checked)
        ' Each box is focused before checking, as a click would; checking c1 clears c0, one level
        ' at a time.
        f.c1.Focus() : f.c1.Checked = True
        Assert.False(f.c0.Checked)
        f.btnExtend.PerformClick()
        Assert.Equal(1L, CLng(FenvazaApp.Sql("SELECT `level` FROM extend_info")))
        ' Level 1 must show in the table, ExtendFunction.Opt and Connecting.db alike.
        Assert.True(ExtendFunction.Opt.level_ext1 And Connecting.db.level_ext = 1)
        Assert.True(Said("Đã mở rộng chức năng thành công"))
        f.c0.Focus() : f.c0.Checked = True
        f.btnExtend.PerformClick()
        Assert.Equal(0L, CLng(FenvazaApp.Sql("SELECT `level` FROM extend_info")))
        Assert.True(ExtendFunction.Opt.level_ext0)
        f.Close()
    End Sub

    <Fact>
    Public Sub UsageCodeCheckedAndSwitched()
        Dim f As New frmDulieuOnline
        f.Show()
        ' check types a code and presses the check button; the calls below meet each refusal
        ' before an accepted code.
        Dim check = Sub(code As String)
                        f.txtNewCode.Text = code
                        f.btnCheck.PerformClick()
                    End Sub
        check("abc")
        Assert.True(Said("Mã số sử dụng không đúng, vui lòng kiểm tra lại"))
        ' Mahoa builds codes from four parts joined by @; a wrong last part yields the expired
        ' message, an unknown database name the not-found one.
        check(Middle.Config.Mahoa("fenvaza@" & FenvazaApp.Name & "@localhost@sai"))
        Assert.True(Said("Mã số sử dụng đã hết hạn, vui lòng gia hạn hoặc nhập mã số khác"))
        check(Middle.Config.Mahoa("fenvaza@" & FenvazaApp.Name & "_khong@localhost@fenvaza"))
        Assert.True(Said("Không tìm thấy database, hãy liên hệ admin"))
        Assert.True(f.lbWrong.Visible)
        ' the same database under another writing of its code
        Dim other = FenvazaApp.Code.Insert(6, "-")
        ' A dash at index 6 must still be accepted, and CodeDB then keeps the code as typed.
        check(other)
        Assert.True(f.lbRight.Visible And f.btnUse.Enabled)
        AnswerCheckPass("abc123")
        ' Using the code reconnects and returns to the log-in window, hence the log-in at the end.
        f.btnUse.PerformClick()
        FenvazaApp.Pump()
        Assert.Equal(other, Connecting.db.CodeDB)
        Assert.Equal(ConnectionState.Open, Connecting.con.State)
        Assert.True(app.Main.fLogin.Visible)
        LogIn("admin", "abc123")
    End Sub

    <Fact>
    Public Sub NoticesAndNewVersionShownAfterLogIn()
        ' Files four levels above the test output, named after the current CodeDB, are what the
        ' two forms read.
        Dim www = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "HttpStandIn", "www", "notices.example")
        Dim files = {Path.Combine(www, "exp", Connecting.db.CodeDB & ".txt"), Path.Combine(www, "_mssd", "i.php", "ms=" & Connecting.db.CodeDB)}
        ' Today and 30 days on, one per line, give the label's 30 days left.
        File.WriteAllText(files(0), Format(Today, "yyyy-MM-dd") & vbCrLf & Format(Today.AddDays(30), "yyyy-MM-dd") & vbCrLf)
        ' The text after ~ is the greeted shop name.
        File.WriteAllText(files(1), "x~Nhà thuốc Thử")
        Try
            Dim adv As New AdvetisForm With {.MdiParent = app.Main}
            adv.Show()
            Dim remind As New frmRemindUpdate With {.MdiParent = app.Main}
            ' This instance's timer is started at 100 ms, unlike the default one Unarm stops.
            remind.Timer1.Interval = 100 : remind.Timer1.Enabled = True
            FenvazaApp.Pump(100)
            ' Waits until the expiry label ends its day count and the reminder is visible.
            FenvazaApp.Until(Function() adv.lbEXP.Text.EndsWith("ngày)") And remind.Visible, 10000)
            Assert.Equal("Xin chào Nhà thuốc Thử" & vbNewLine & "Thời hạn dùng bản online của bạn từ " & Format(Today, "dd/MM/yyyy") & " đến " & Format(Today.AddDays(30), "dd/MM/yyyy") & " (còn 30 ngày)", adv.lbEXP.Text)
            Assert.Equal("Có 12 người like", adv.txtLike.Text)
            Assert.True(adv.picHelp.Visible)
            Assert.True(remind.Visible)
            Assert.Contains("1.0.1.0", remind.lnkUpdate.Text)
            adv.Close() : remind.Close()
        Finally
            ' Deleted even on failure, so other runs do not read them.
            For Each p In files : File.Delete(p) : Next
        End Try
    End Sub

    <Fact>
    Public Sub StockWarningAndReconnectOnTimers()
        ' One row per warning kind: UT1 expired 9 days ago, UT2 expires in 9 days, UT3 has 5, UT4
        ' none; other rows may add, hence at least 1.
        FenvazaApp.Sql("INSERT INTO dsthuoc_kho (mathuoc,nhom,soluong,handung,doc) VALUES ('UT1',0,20,CURDATE()-INTERVAL 9 DAY,10),('UT2',0,30,CURDATE()+INTERVAL 9 DAY,10),('UT3',0,5,CURDATE()+INTERVAL 1 YEAR,10),('UT4',0,0,CURDATE()+INTERVAL 1 YEAR,10)")
        Try
            ' Cleared so the next check raises the warning and builds its form anew.
            windownWarning.idle_waring = False
            windownWarning.formWarning = Nothing
            ' 500 ms keeps Timer3's check well inside the 10 s wait.
            app.Main.Timer3.Interval = 500
            FenvazaApp.Until(Function() windownWarning.form_on, 10000)
            Assert.True(windownWarning.ganhethan_ >= 1 And windownWarning.dahethan_ >= 1 And windownWarning.ganhetSL_ >= 1 And windownWarning.dahetSL_ >= 1)
            ' Asks the warning to close; a second of pumping lets it.
            NurseWarning.command_to_close = True
            FenvazaApp.Pump(1000)
            Assert.False(windownWarning.form_on)
            Assert.Equal("** Đã hết hạn: " & windownWarning.dahethan_ & " mã", windownWarning.formWarning.txtDahethan.Text)
        Finally
            ' LIKE 'UT_' matches UT plus one character, covering the four rows added.
            FenvazaApp.Sql("DELETE FROM dsthuoc_kho WHERE mathuoc LIKE 'UT_'")
        End Try
        ' a lost connection is opened again by Timer4
        Connecting.con.Close()
        ' 2.5 s lets Timer4 find the connection closed and open it.
        FenvazaApp.Pump(2500)
        Assert.Equal(ConnectionState.Open, Connecting.con.State)
        Dim retry As New Tryloginform(2)
        Assert.False(retry.cancel)
        Assert.Equal("đang cố gắng đăng nhập lại lần 2...", retry.Label2.Text)
    End Sub
End Class
