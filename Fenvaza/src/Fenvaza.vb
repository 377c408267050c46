' Runs the program's MDI main window. It checks that the needed libraries are in the install
' folder, shows the login window as a child, and opens each menu's child window, keeping one
' cached instance per window and rebuilding it once that instance is disposed. Most menu handlers
' first refuse while NhapKho reports a running runXoa or runChuyen process, then stop if
' Connecting.CheckReconect returns True. Timer1 fires once and, after the extension check, enables
' Timer2 (licence check on a background thread), Timer3 (periodic stock and expiry warning on a
' background thread) and, when db.typeDB is "mysql", Timer4 (connection watch). Choosing another
' entry in the menuMulti list rewrites mtp to multiDB1.bin, closes the child windows and reruns
' the loaders.
Imports System.Threading

Public Class Fenvaza
    ' Shared: the child windows read it while they close, also after Mono's Application.Exit has disposed this window.
    Friend Shared quite As Boolean = False
    ''' <summary>
    ''' userx is compared with "demo", ignoring case, to refuse the password change and the data
    ''' upload. It must be set before those menus are used, because ToLower on Nothing would throw.
    ''' </summary>
    Friend modex As Integer, userx, passx, namex, allias, emailx As String
    Friend loadMultiData As Boolean = True
    ''' <summary>
    ''' Almost every handler reads this field's runXoa and runChuyen flags before opening its own
    ''' window.
    ''' </summary>
    Friend NhapKho As frmNhapKho
    Friend FBanLe As frmBanLe
    ''' <summary>
    ''' Set True each time a frmNhapKho is made here and never set back in this class; BanLe_Click
    ''' closes NhapKho whenever it is True.
    ''' </summary>
    Friend bNhapkho As Boolean
    ''' <summary>
    ''' Set True when a frmBanLe is made; NhapThuocVatTu_Click then consults FBanLe.trade before it
    ''' closes the retail window.
    ''' </summary>
    Friend bBanle As Boolean
    Friend fLogin As frmLogin
    ''' <summary>
    ''' Each of these fields holds one child window. Its handler reuses the window while it is alive
    ''' and builds a new one, with this form as MdiParent, once the field is Nothing or the window
    ''' is disposed, so a handler never opens a second copy.
    ''' </summary>
    Dim FKiemKho As KiemKho
    Dim FLichSuBan As LichSuBan
    Dim FLichSuEdit As LichSuEdit
    Dim FBCDoanhSo As BCDoanhSo
    Dim FTraVatTu As TracuuVT
    Dim FPrinterSetting As PrinterSetting
    Dim FDsKhachHang As DsKhachHang
    Dim FChangePass As ChangePass
    Dim FPhanQuyen As PhanQuyen
    Dim FTongKho As TongKho
    Friend FDuocDien As TuDienDuoc
    Friend FImportExcel As ImportExcel
    Friend FImportExcel2 As ImportExcel2
    Friend HD As hdNhapExcel
    Friend HD2 As hdNhapExcel2
    Friend FUpdate As Update
    Dim FThongTin As ThongTinCuaHang
    Friend FThongKeNhapKho As ThongKeNhapKho
    Friend FDonThuoc As DonThuoc
    Friend FSelectDB As SelectDB
    Dim FExtend As Extend
    Dim FUploadDT As UploadDATA
    Private reconnecting As Boolean
    Private active_recon As Boolean
    ''' <summary>
    ''' Threshold for Timer4_Tick: timeout_count grows by one per tick and, on reaching this many
    ''' ticks, is reset to 0 and may start subPing.
    ''' </summary>
    Dim timeout_con As Integer = 28800
    Dim timeout_count As Integer = 0
    ''' <summary>
    ''' Keeps Timer4_Tick from running its body again while an earlier tick's body is still in
    ''' progress.
    ''' </summary>
    Dim tstop As Boolean
    ''' <summary>
    ''' Set True when the subPing thread is started and never cleared in this class, so at most one
    ''' such thread is started per window.
    ''' </summary>
    Dim pstop As Boolean
    Dim Pingx As Thread
    Dim CAT As New CheckWindowActive

    Private Sub Fenvaza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim info As String = ""

        ' When db is Nothing, or typeDB is neither value, the title gets no suffix.
        If db IsNot Nothing Then
            If db.typeDB = "mysql" Then
                info = " (Online)"
            ElseIf db.typeDB = "oledb" Then
                info = " (Offline)"
            End If
        End If

        Me.Text = "Fenvaza " & My.Application.Info.Version.ToString & " - " & Me.Text & info

        ' The login window is created once here and reused at each log-out by
        ' ThoatNguoiDung_Click.
        fLogin = New frmLogin
        ' If making it an MDI child fails, the error is ignored and the login window still shows
        ' as a window of its own.
        Try
            fLogin.MdiParent = Me
        Catch : End Try

        fLogin.Show()

        ' Show does not wait, so this checks con as it stands right after the login window
        ' appears; a closed connection ends the program.
        If con.State = ConnectionState.Closed Then
            Application.Exit()
            Exit Sub
        Else
        End If
    End Sub
    ''' <summary>
    ''' Returns a cached child to normal size if it was minimized or maximized, then gives it focus;
    ''' the caller sets MdiParent first.
    ''' </summary>
    Private Sub FormShow(ByRef aform As Form)
        aform.Show()
        aform.WindowState = FormWindowState.Normal
        aform.Focus()
    End Sub

    Public Sub New()
        ' The library check runs before InitializeComponent, so with a missing file no control is
        ' built and Environment.Exit(1) ends the process from inside the constructor. Otherwise
        ' SplashScreen.ShowDialog blocks, and the constructor does not return until the splash
        ' screen closes.
        if checkFileSystem then
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            ' Add any initialization after the InitializeComponent() call.
            SplashScreen.ShowDialog()
        else
            Environment.Exit(1)
        end if
    end sub
    ''' <summary>
    ''' Checks for each listed file under the install folder and collects the missing ones into a
    ''' numbered list; with two missing files, Output holds "1. " plus the first name and "2. " plus
    ''' the second, each on its own line. One message box names them all, and the result is False
    ''' when any file is missing.
    ''' </summary>
    Private function  checkFileSystem() As Boolean
        dim Output As String = ""
        dim i As integer = 1
        dim isOKx As Boolean = True
        Dim pcFile() As IO.FileInfo = {New IO.FileInfo(My.Application.Info.DirectoryPath & "\MySql.Data.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\System.Core.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\System.Data.DataSetExtensions.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\System.Data.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\System.Deployment.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\System.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\System.Drawing.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\System.Windows.Forms.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\System.Xml.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\System.Xml.Linq.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\Microsoft.Office.Interop.Excel.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\Microsoft.ReportViewer.Common.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\Microsoft.ReportViewer.WinForms.dll"), _
                                       New IO.FileInfo(My.Application.Info.DirectoryPath & "\System.Web.Services.dll"), _
                                      New IO.FileInfo(My.Application.Info.DirectoryPath & "\Microsoft.VisualBasic.PowerPacks.Vs.dll")}
        ' i advances only for missing files, so the numbering stays continuous however many files
        ' are present.
        For each  File  as IO.FileInfo In pcFile
            If Not File.Exists Then
                Output = Output & i & ". " & File.Name & vbNewLine
                i = i + 1
                isOKx = false
            end if
        Next
        If isOKx = False then MessageBox.Show("Phần mềm thiếu file trong thư mục cài đặt:" & vbNewLine & Output, "Lỗi thiếu file", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return isOKx
    End Function
    Private Sub NhapThuocVatTu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NhapThuocVatTu.Click
        ' Stock entry and retail are not open together. An unfinished sale (FBanLe.trade True)
        ' blocks the stock window; otherwise the retail window is closed first.
        If bBanle = True Then
            If FBanLe.trade = True Then
                ' frmDialog is built with the message and the object is not used afterwards; the
                ' handler just returns.
                Dim DialogCannotLoadXMLFile As New frmDialog("Chưa hoàn thành giao dịch. Phải đóng cửa sổ bán lẻ trước khi mở Nhập kho")
                Exit Sub
            Else
                FBanLe.Close()
            End If
        End If
        ' Connecting.CheckReconect returning True stops the handler before any window is made or
        ' shown.
        If Connecting.CheckReconect() Then Exit Sub
        Dim aform As Form
        ' Children are returned to normal size first, so the stock window is not shown maximized
        ' along with them in the MDI area.
        For Each aform In Me.MdiChildren
            If aform.WindowState = FormWindowState.Maximized Then aform.WindowState = FormWindowState.Normal
        Next
        ' A new window is built when none exists or the last one was disposed by closing; a window
        ' still alive is only shown again.
        If NhapKho Is Nothing Then
            NhapKho = New frmNhapKho
            NhapKho.MdiParent = Me
            bNhapkho = True
        Else
            If NhapKho.IsDisposed Then
                NhapKho = New frmNhapKho
                NhapKho.MdiParent = Me
                bNhapkho = True
            End If
        End If
        FormShow(NhapKho)
    End Sub

    Private Sub BanLe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BanLe.Click
        ' With NhapKho Nothing, reading runXoa throws; the empty Catch swallows the error, so
        ' having no stock window counts as having no running process. Or evaluates both flags, and
        ' either one being True refuses.
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ bán lẻ")
                Exit Sub
            End If
        Catch : End Try

        If Connecting.CheckReconect() Then Exit Sub
        ' Mirrors NhapThuocVatTu_Click: opening retail closes the stock window whenever one has
        ' been made.
        If bNhapkho = True Then NhapKho.Close()

        ' Uses the same make-or-reuse pattern as the stock window, and bBanle records that a
        ' retail window now exists.
        If FBanLe Is Nothing Then
            FBanLe = New frmBanLe
            FBanLe.MdiParent = Me
            bBanle = True
        Else
            If FBanLe.IsDisposed Then
                FBanLe = New frmBanLe
                FBanLe.MdiParent = Me
                bBanle = True
            End If
        End If
        FormShow(FBanLe)
    End Sub

    Private Sub DanhSachKhanhHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DanhSachKhanhHang.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ danh sách khách hàng")
                Exit Sub
            End If
        Catch : End Try

        If Connecting.CheckReconect() Then Exit Sub
        If FDsKhachHang Is Nothing Then
            FDsKhachHang = New DsKhachHang
            FDsKhachHang.MdiParent = Me
        Else
            If FDsKhachHang.IsDisposed Then
                FDsKhachHang = New DsKhachHang
                FDsKhachHang.MdiParent = Me
            End If
        End If
        FormShow(FDsKhachHang)
    End Sub

    ''' <summary>
    ''' Closes the connection once the main window has closed; any error from Close is ignored.
    ''' </summary>
    Private Sub Fenvaza_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            con.Close()
        Catch : End Try
    End Sub

    ''' <summary>
    ''' Unlike most menus, printer setup skips the NhapKho process check and tests only the
    ''' connection.
    ''' </summary>
    Private Sub PrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrinterSetup.Click
        If Connecting.CheckReconect() Then Exit Sub
        If FPrinterSetting Is Nothing Then
            FPrinterSetting = New PrinterSetting
            FPrinterSetting.MdiParent = Me
        Else
            If FPrinterSetting.IsDisposed Then
                FPrinterSetting = New PrinterSetting
                FPrinterSetting.MdiParent = Me
            End If
        End If
        FormShow(FPrinterSetting)
    End Sub

    Private Sub BaoCaoDoanhSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BaoCaoDoanhSo.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ báo cáo doanh số")
                Exit Sub
            End If
        Catch : End Try

        ' Follows the common order: process check, then connection check, then the cached window.
        If Connecting.CheckReconect() Then Exit Sub
        If FBCDoanhSo Is Nothing Then
            FBCDoanhSo = New BCDoanhSo
            FBCDoanhSo.MdiParent = Me
        Else
            If FBCDoanhSo.IsDisposed Then
                FBCDoanhSo = New BCDoanhSo
                FBCDoanhSo.MdiParent = Me
            End If
        End If
        FormShow(FBCDoanhSo)
    End Sub

    Private Sub LichSuBanHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LichSuBanHang.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try

        If Connecting.CheckReconect() Then Exit Sub
        If FLichSuBan Is Nothing Then
            FLichSuBan = New LichSuBan
            FLichSuBan.MdiParent = Me
        Else
            If FLichSuBan.IsDisposed Then
                FLichSuBan = New LichSuBan
                FLichSuBan.MdiParent = Me
            End If
        End If
        FormShow(FLichSuBan)
    End Sub

    Private Sub KiemKho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KiemKho.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try


        If Connecting.CheckReconect() Then Exit Sub
        If FKiemKho Is Nothing Then
            FKiemKho = New KiemKho
            FKiemKho.MdiParent = Me
        Else
            If FKiemKho.IsDisposed Then
                FKiemKho = New KiemKho
                FKiemKho.MdiParent = Me
            End If
        End If
        FormShow(FKiemKho)
    End Sub

    Private Sub DoiMatKhau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoiMatKhau.Click
        ' The demo account is refused before any other check; ToLower makes "Demo" and "DEMO"
        ' count as well.
        If userx.ToLower = "demo" Then
            Dim DialogCannotLoadXMLFile As New frmDialog("Tài khoản dùng thử không thể sử dụng chức năng này")
        Else
            Try
                If NhapKho.runXoa Or NhapKho.runChuyen Then
                    Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                    Exit Sub
                End If
            Catch : End Try

            If Connecting.CheckReconect() Then Exit Sub
            If FChangePass Is Nothing Then
                FChangePass = New ChangePass
                FChangePass.MdiParent = Me
            Else
                If FChangePass.IsDisposed Then
                    FChangePass = New ChangePass
                    FChangePass.MdiParent = Me
                End If
            End If
            FormShow(FChangePass)
        End If
    End Sub

    Private Sub PhanQuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PhanQuyen.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try


        If Connecting.CheckReconect() Then Exit Sub
        If FPhanQuyen Is Nothing Then
            FPhanQuyen = New PhanQuyen
            FPhanQuyen.MdiParent = Me
        Else
            If FPhanQuyen.IsDisposed Then
                FPhanQuyen = New PhanQuyen
                FPhanQuyen.MdiParent = Me
            End If
        End If
        FormShow(FPhanQuyen)
    End Sub


    Private Sub TongKho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TongKho.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try


        If Connecting.CheckReconect() Then Exit Sub
        If FTongKho Is Nothing Then
            FTongKho = New TongKho
            FTongKho.MdiParent = Me
        Else
            If FTongKho.IsDisposed Then
                FTongKho = New TongKho
                FTongKho.MdiParent = Me
            End If
        End If
        FormShow(FTongKho)
    End Sub

    Private Sub ThoatNguoiDung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThoatNguoiDung.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa đang hoạt động, hãy dừng tiến trình này trước khi thoát")
                Exit Sub
            End If
        Catch : End Try

        ' The second argument asks for a yes/no answer. The handler reads it from the shared
        ' frmDialog.ynValue right after the dialog object is built.
        Dim DialogLogOut As New frmDialog("Bạn có muốn thoát khỏi tài khoản hiện tại?", True)
        If frmDialog.ynValue = False Then Exit Sub
        ' quite stays True only while the child windows close below, so their closing code can
        ' tell a log-out from a normal close.
        quite = True
        Dim aform As Form

        For Each aform In Me.MdiChildren
            ' Every child except the login window closes; fLogin is kept and shown again below.
            If Not aform.Name = "frmLogin" Then aform.Close()
        Next

        ' Timer3 is stopped and its interval set to 500, the value Timer3_Tick looks for. Once the
        ' timer is enabled again, its first tick comes after 500 ms and then switches to the long
        ' interval.
        Timer3.Enabled = 0
        Timer3.Interval = 500

        ' An open warning is told to close. Clearing idle_waring makes the next SubWarning run
        ' store its counts and show a warning even if the four counts have not changed.
        NurseWarning.command_to_close = True
        windownWarning.idle_waring = False
        ' The menu and status bar are disabled and hidden, so only the login window can be used.
        MenuStrip1.Enabled = False
        MenuStrip1.Visible = False
        StatusStrip1.Visible = False
        ' The password box is emptied, so the next user must type a password.
        fLogin.txtPass.Text = ""
        fLogin.Show()
        quite = False

        If con.State = ConnectionState.Closed Then
            Application.Exit()
        End If
    End Sub


    Private Sub DuLieuOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuLieuOffline.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try


        If Connecting.CheckReconect() Then Exit Sub
        ' A modal dialog, created anew on each click and not cached.
        Dim form As New frmDulieuOffline
        form.ShowDialog(Me)
    End Sub

    Private Sub TtinPmem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TtinPmem.Click
        ' A new About window is made on each click and not cached, so several can be open at once.
        Dim aboutForm As New About
        aboutForm.MdiParent = Me
        aboutForm.Show()

    End Sub

    Private Sub TraVatTu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TraVatTu.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ tra vật tư")
                Exit Sub
            End If
        Catch : End Try


        If Connecting.CheckReconect() Then Exit Sub
        If FTraVatTu Is Nothing Then
            FTraVatTu = New TracuuVT
            FTraVatTu.MdiParent = Me
        Else
            If FTraVatTu.IsDisposed Then
                FTraVatTu = New TracuuVT
                FTraVatTu.MdiParent = Me
            End If
        End If
        FormShow(FTraVatTu)
    End Sub

    Private Sub DuocDien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuocDien.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước.")
                Exit Sub
            End If
        Catch : End Try

        ' This menu opens without Connecting.CheckReconect, unlike most menus.
        If FDuocDien Is Nothing Then
            FDuocDien = New TuDienDuoc
            FDuocDien.MdiParent = Me
        Else
            If FDuocDien.IsDisposed Then
                FDuocDien = New TuDienDuoc
                FDuocDien.MdiParent = Me
            End If
        End If
        FormShow(FDuocDien)
    End Sub

    Private Sub NhapTuExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Connecting.CheckReconect() Then Exit Sub
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước.")
                Exit Sub
            End If
        Catch : End Try

        If FImportExcel Is Nothing Then
            FImportExcel = New ImportExcel
            FImportExcel.MdiParent = Me
        Else
            If FImportExcel.IsDisposed Then
                FImportExcel = New ImportExcel
                FImportExcel.MdiParent = Me
            End If
        End If
        FormShow(FImportExcel)
    End Sub

    Private Sub Capnhat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Capnhat.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try

        ' The update window also opens without a connection check.
        If FUpdate Is Nothing Then
            FUpdate = New Update
            FUpdate.MdiParent = Me
        Else
            If FUpdate.IsDisposed Then
                FUpdate = New Update
                FUpdate.MdiParent = Me
            End If
        End If
        FormShow(FUpdate)
    End Sub

    Private Sub Fenvaza_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the MDI area scrolled to its top-left corner on every resize.
        Me.AutoScrollPosition = New System.Drawing.Point(0, 0)
    End Sub

    Private Sub ThôngTinCửaHàngToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThôngTinCửaHàngToolStripMenuItem.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try

        If Connecting.CheckReconect() Then Exit Sub
        If FThongTin Is Nothing Then
            FThongTin = New ThongTinCuaHang
            FThongTin.MdiParent = Me
        Else
            If FThongTin.IsDisposed Then
                FThongTin = New ThongTinCuaHang
                FThongTin.MdiParent = Me
            End If
        End If
        FormShow(FThongTin)
    End Sub

    Private Sub ThongKeNhapKhomenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThongKeNhapKhomenu.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ thống kê nhập kho")
                Exit Sub
            End If
        Catch : End Try
        

        If Connecting.CheckReconect() Then Exit Sub
        If FThongKeNhapKho Is Nothing Then
            FThongKeNhapKho = New ThongKeNhapKho
            FThongKeNhapKho.MdiParent = Me
        Else
            If FThongKeNhapKho.IsDisposed Then
                FThongKeNhapKho = New ThongKeNhapKho
                FThongKeNhapKho.MdiParent = Me
            End If
        End If
        FormShow(FThongKeNhapKho)
    End Sub

    Private Sub DonThuoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DonThuoc.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước.")
                Exit Sub
            End If
        Catch : End Try

        If Connecting.CheckReconect() Then Exit Sub
        If FDonThuoc Is Nothing Then
            FDonThuoc = New DonThuoc
            FDonThuoc.MdiParent = Me
        Else
            If FDonThuoc.IsDisposed Then
                FDonThuoc = New DonThuoc
                FDonThuoc.MdiParent = Me
            End If
        End If
        FormShow(FDonThuoc)
    End Sub

    Private Sub menuMulti_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menuMulti.DropDownItemClicked
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try


        If Connecting.CheckReconect() Then Exit Sub
        Dim name_db As String = ""
        Dim type_DB = e.ClickedItem.Name
        ' Items are told apart by the first 12 characters of their names, "EditMenuItem" or
        ' "menuQuaythuo". Every item in this menu therefore needs a name at least 12 characters
        ' long, or Substring throws.
        If type_DB.Substring(0, 12) = "EditMenuItem" Then
            ' When multiFuction is False, the editor window for the database list is blocked.
            If mtp.multiFuction = False Then
                Dim taoFORMX As New frmDialog("Xin lỗi, bản miễn phí không sử dụng được chức năng quản lý nhiều quầy thuốc!")
                Exit Sub
            End If

            If FSelectDB Is Nothing Then
                FSelectDB = New SelectDB
                FSelectDB.MdiParent = Me
            Else
                If FSelectDB.IsDisposed Then
                    FSelectDB = New SelectDB
                    FSelectDB.MdiParent = Me
                End If
            End If
            FormShow(FSelectDB)
        ElseIf type_DB.Substring(0, 12) = "menuQuaythuo" Then
            Dim idx As Integer
            Dim dbIndex As Integer
            ' mtp.dbSelected is indexed (field, entry), with entries 0 to mtp.n inclusive. Row 2
            ' holds the menu item name, row 1 the display name and row 0 an index. If no name
            ' matches, name_db stays empty and dbIndex stays 0.
            For idx = 0 To mtp.n
                If mtp.dbSelected(2, idx) = e.ClickedItem.Name Then
                    name_db = mtp.dbSelected(1, idx)
                    dbIndex = CInt(mtp.dbSelected(0, idx))
                    Exit For
                End If
            Next
            ' Row 4 holds "1" for the active entry, so choosing the entry already active does
            ' nothing. This check reads column dbIndex, the number taken from row 0, while the
            ' loop below marks columns by position. The two agree only where row 0 holds each
            ' entry's own position.
            If mtp.dbSelected(4, dbIndex) = "1" Then Exit Sub
            Dim dialogDoiNhaThuoc As New frmDialog("Bạn đang đổi dữ liệu qua [" & name_db & "] , bạn có chắc chắn?", True)
            If frmDialog.ynValue = False Then Exit Sub
            Dim i As Integer
            ' Each entry whose row-2 name matches the clicked item gets "1" in row 4 and "0" in
            ' row 5 and becomes mtp.sel; every other entry gets "0" in row 4.
            For i = 0 To mtp.n
                If mtp.dbSelected(2, i) = e.ClickedItem.Name Then
                    mtp.dbSelected(4, i) = "1"
                    mtp.dbSelected(5, i) = "0"
                    mtp.sel = i
                Else
                    mtp.dbSelected(4, i) = "0"
                End If
            Next
            ' The menu is rebuilt and mtp applied before mtp is written out, so the saved file
            ' matches the new choice.
            SelectDB.ReLoadMenu()
            mtp.SetDB()
            ' FileMode.Create replaces multiDB1.bin with the whole serialized mtp each time.
            Dim fsUP As New IO.FileStream(My.Application.Info.DirectoryPath & "\multiDB1.bin", IO.FileMode.Create)
            Dim bfUP As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bfUP.Serialize(fsUP, mtp)
            fsUP.Close()


            ' quite is set before the child windows close, as at log-out.
            quite = True

            ' The login window and two other named windows stay open; every other child closes
            ' before the data behind it changes.
            For Each aform As Form In Me.MdiChildren
                If Not aform.Name = "frmLogin" And Not aform.Name = "AdvetisForm" And Not aform.Name = "frmRemindUpdate" Then aform.Close()
            Next

            
            ' An open warning is told to close and the next warning is forced to show. The 500
            ' interval makes Timer3_Tick choose its interval again for the new db.typeDB.
            NurseWarning.command_to_close = True
            windownWarning.idle_waring = False
            Timer3.Interval = 500

            ' Shared commands and adapters are rebuilt, each command builder bound to its
            ' new adapter. Clearing db.extended makes the loader check extensions again for the
            ' new database.
            NewCommands()
            db.extended = False
            
            ' Each loader run is followed by catchException, which waits for the outcome of the
            ' run. On an error it closes the main window, and this handler stops.
            Dim loader As Loading = New Loading
            loader.Command = "Check_extend_after_changeDB"
            loader.RunLoadModal()
            If catchException() Then Exit Sub

            ' Only a "mysql" database gets the auto-refresh step.
            If db.typeDB = "mysql" Then
                Dim LOaDx As Loading = New Loading
                LOaDx.Command = "enable_autorefresh"
                LOaDx.RunLoadModal()
                If catchException() Then Exit Sub
            End If


            ' ChuyenKhoTB shows the new name while the confirmation dialog is up, and it closes
            ' once that dialog's constructor returns.
            ChuyenKhoTB.TextBox3.Text = name_db
            ChuyenKhoTB.Show()
            Dim gkg As New frmDialog("Đã thay đổi cơ sở dữ liệu!!!")
            ChuyenKhoTB.Close()
        End If

    End Sub
    ''' <summary>
    ''' Spins without sleeping until Loading.runErr or Loading.doneRun is True. On an error it shows
    ''' ErrManagement.Err, closes this window and returns True, so the caller stops.
    ''' </summary>
    Private Function catchException() As Boolean
        While Loading.runErr = False And Loading.doneRun = False
        End While
        If Loading.runErr = True Then
            MessageBox.Show(ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Runs once, because it disables itself first, so its Interval is only the delay before
    ''' start-up work. When db.extended is already True, the extension options are built from
    ''' db.level_ext without a loader; otherwise the loader checks them.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = 0
        If db.extended = True Then
            ExtendFunction.Opt = New extendFunction.ExtendOption(db.level_ext)
        Else
            Dim loader As Loading = New Loading
            loader.Command = "Check_extend_after_changeDB"
            loader.RunLoadModal()
            If catchException() Then Exit Sub
        End If
        If db.typeDB = "mysql" Then
            Dim loader As Loading = New Loading
            loader.Command = "enable_autorefresh"
            loader.RunLoadModal()
            If catchException() Then Exit Sub
        End If
        ' The later timers start only after the loaders finish without error, since an error exits
        ' above and leaves them off. Timer4 runs only when db.typeDB is "mysql".
        Timer2.Enabled = 1
        Timer3.Enabled = 1
        If db.typeDB = "mysql" Then Timer4.Enabled = 1
    End Sub

    Private Sub Do_Extend()
        While _onlyOneConnect <> 0
        End While
        _onlyOneConnect = 1
        ExtendFunction.DoExtend()
        _onlyOneConnect = 0
    End Sub

    Private Sub menuRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRegister.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try

        ' Register.Show uses the form's default instance, not a cached field.
        Register.Show()
    End Sub

    Private Sub LichSuSuaKho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LichSuSuaKho.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ bán lẻ")
                Exit Sub
            End If
        Catch : End Try


        If Connecting.CheckReconect() Then Exit Sub
        If FLichSuEdit Is Nothing Then
            FLichSuEdit = New LichSuEdit
            FLichSuEdit.MdiParent = Me
        Else
            If FLichSuEdit.IsDisposed Then
                FLichSuEdit = New LichSuEdit
                FLichSuEdit.MdiParent = Me
            End If
        End If
        FormShow(FLichSuEdit)
    End Sub

    Private Sub ThemMoiTuExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThemMoiTuExcel.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước.")
                Exit Sub
            End If
        Catch : End Try


        If Connecting.CheckReconect() Then Exit Sub
        If FImportExcel Is Nothing Then
            FImportExcel = New ImportExcel
            FImportExcel.MdiParent = Me
        Else
            If FImportExcel.IsDisposed Then
                FImportExcel = New ImportExcel
                FImportExcel.MdiParent = Me
            End If
        End If
        FormShow(FImportExcel)
    End Sub

    ''' <summary>
    ''' Uses its own cached window, FImportExcel2, separate from the FImportExcel window behind
    ''' ThemMoiTuExcel.
    ''' </summary>
    Private Sub ThemSLTuExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThemSLTuExcel.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước.")
                Exit Sub
            End If
        Catch : End Try

        If Connecting.CheckReconect() Then Exit Sub
        If FImportExcel2 Is Nothing Then
            FImportExcel2 = New ImportExcel2
            FImportExcel2.MdiParent = Me
        Else
            If FImportExcel2.IsDisposed Then
                FImportExcel2 = New ImportExcel2
                FImportExcel2.MdiParent = Me
            End If
        End If
        FormShow(FImportExcel2)
    End Sub

    Private Sub DoiMaSo_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoiMaSo_menu.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try


        If Connecting.CheckReconect() Then Exit Sub
        Dim form As New frmDulieuOnline
        form.ShowDialog(Me)
    End Sub

    Private Sub TaiDuLieu_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaiDuLieu_menu.Click
        ' The file is looked for after the install folder with a forward-slash separator; if it is
        ' missing, only a message shows.
        Dim file As New IO.FileInfo(My.Application.Info.DirectoryPath & "/Savedata.dll")
        If Not file.Exists Then
            Dim taoFORMX As New frmDialog("Thiếu file cần thiết để sử dụng chức năng này. Vào software.example để tải về")
        Else
            Try
                If NhapKho.runXoa Or NhapKho.runChuyen Then
                    Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                    Exit Sub
                End If
            Catch : End Try
            If Connecting.CheckReconect() Then Exit Sub
            Dim form As New DownloadDATA
            form.ShowDialog(Me)
        End If

    End Sub

    ''' <summary>
    ''' Runs once, like Timer1. The licence check runs only when db.typeDB is not "mysql", and it
    ''' runs on a background thread so the UI does not wait for it.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = 0
        If db.typeDB = "mysql" Then
        Else
            Dim licenseThread As Thread = New Thread(AddressOf CheckLicense)
            licenseThread.IsBackground = True
            licenseThread.Start()
        End If
    End Sub
    ''' <summary>
    ''' Only a multi-store licence is checked: the MD5 of the CPU ID from Lisence.getCPUID must
    ''' equal mtp.cpu_id. On a mismatch, the multi-store flag, the register menu and the extension
    ''' level are reset, and mtp is saved to multiDB1.bin so the change is kept.
    ''' </summary>
    Private Sub CheckLicense()
        If mtp.multiFuction = False Then Exit Sub
        Dim cpuIDx As String = Encrypt.md5(Lisence.getCPUID)
        If cpuIDx <> mtp.cpu_id Then
            mtp.multiFuction = False
            menuRegister.Text = "&Đăng ký bản trả phí"
            menuRegister.Enabled = True
            db.level_ext = 0
            extendFunction.Opt = New extendFunction.ExtendOption(0)
            Dim fsUP As New IO.FileStream(My.Application.Info.DirectoryPath & "\multiDB1.bin", IO.FileMode.Create)
            Dim bfUP As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bfUP.Serialize(fsUP, mtp)
            fsUP.Close()
        End If
    End Sub

    Private Sub BackVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackVersion.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try

        ' CheckPass reports through its shared checktrue field; a False value stops the handler
        ' here.
        Dim pass As New CheckPass("Hãy nhập mật khẩu của bạn trước khi thực hiện quay lại phiên bản trước")
        If CheckPass.checktrue = False Then Exit Sub
 
        ' No is the default button, so pressing Enter leaves the program as it is.
        If MessageBox.Show("Phần mềm sẽ trở lại phiên bản trước đây. Bạn đã sẵn sàng?", "Trở lại phiên bản trước", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ' Started by its real path: Mono reads a program's .config only under that.
        System.Diagnostics.Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "update.exe"))
        ' After starting update.exe, the program waits 200 ms; then ExitThread ends this thread's
        ' message loop and closes its windows.
        Thread.Sleep(200)
        Application.ExitThread()
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' When nowarning is True, the periodic check is switched off entirely.
        If NurseWarning.nowarning Then Exit Sub
        Dim coltime As Integer
        ' Intervals are in milliseconds: 300000 is 5 minutes for "mysql" and 86400000 is 24 hours
        ' otherwise.
        If db.typeDB = "mysql" Then
            coltime = 300000
        Else
            coltime = 86400000
        End If


        ' 500 is the value set at log-out and at a database switch, so the first tick after either
        ' of them restores the long interval.
        If Timer3.Interval = 500 Then
            Timer3.Interval = coltime
        End If

        ' No new check starts while a warning window is open or _onlyOneConnect is held. The check
        ' itself runs on a background thread, so its queries do not block the UI.
        If windownWarning.form_on Then Exit Sub
        If _onlyOneConnect = 1 Then Exit Sub
        Dim openWarning As Thread = New Thread(AddressOf SubWarning)
        openWarning.IsBackground = True
        openWarning.Start()
    End Sub

    ''' <summary>
    ''' Takes _onlyOneConnect by spinning until it is 0 and then setting it to 1. Every exit path
    ''' sets it back to 0, and it is released before any warning window is shown.
    ''' </summary>
    Private Sub SubWarning()
        While _onlyOneConnect <> 0
        End While
        _onlyOneConnect = 1
        Dim num As Integer
        Dim mycmd As Object
        Dim addcol As Boolean
        Dim NumOutX As Integer
        Dim sr, ngh As Integer
        ' The part of dsnhomthuoc after its first 11 characters indexes db.add_col_warn: a suffix
        ' "2" uses entry 2, and a name of exactly 11 characters uses entry 0. A shorter name makes
        ' Substring throw.
        Dim str As String = dsnhomthuoc.Substring(11)
        If str = "" Then str = "0"
        If db.typeDB = "mysql" Then
            mycmd = New MySql.Data.MySqlClient.MySqlCommand
            mycmd.Connection = con
            If db.add_col_warn Is Nothing Then
                ReDim db.add_col_warn(0)
            End If
            ' The flag array grows to fit that index while keeping its old values. With length 1
            ' and index 3, ReDim Preserve (3) gives entries 0 to 3, and the new ones are False.
            If db.add_col_warn.Length - 1 < CInt(str) Then
                ReDim Preserve db.add_col_warn(str)
            End If

            ' add_col_warn(str) True means an earlier run found doc usable as a number, so the
            ' column check is skipped.
            If db.add_col_warn(str) = False Then
                ' CHARACTER_MAXIMUM_LENGTH is NULL for a numeric column, and converting that
                ' DBNull to Integer throws, so addcol becomes True in the Catch; a failing query
                ' lands there too. A text column's length, or no row at all (Nothing converts to
                ' 0), leaves addcol False.
                mycmd.CommandText = "SELECT CHARACTER_MAXIMUM_LENGTH FROM(information_schema.columns) WHERE table_schema=DATABASE() and table_name = '" & dsthuoc_kho & "' and column_name='doc'"
                Try
                    Dim columcount As Integer = mycmd.ExecuteScalar
                    addcol = False
                Catch
                    addcol = True
                End Try
            Else
                addcol = True
            End If

            Try


                ' Counts expired stock: expiry on or before today, not deleted, quantity above 0.
                ' Dates are written as yyyy-MM-dd text.
                mycmd.CommandText = "SELECT COUNT(mathuoc) FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc & " ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom WHERE handung <= '" & Format(Now.Date, "yyyy-MM-dd") & "' AND del Is Null And " & dsthuoc_kho & ".soluong > 0"
                NumOutX = mycmd.ExecuteScalar


                ' Counts stock near expiry, from today to one month ahead with both ends included,
                ' so an item expiring today is counted here and in NumOutX too.
                mycmd.CommandText = "SELECT COUNT(mathuoc) FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc & " ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom WHERE handung between '" & Format(Now.Date, "yyyy-MM-dd") & "' and '" & Format(Now.Date.AddMonths(1), "yyyy-MM-dd") & "' AND del Is Null And " & dsthuoc_kho & ".soluong > 0"
                sr = mycmd.ExecuteScalar


            Catch
                ' A failed query releases the lock and marks the check idle without showing
                ' anything.
                _onlyOneConnect = 0
                windownWarning.idle_waring = True
                Exit Sub
            End Try
        Else
            ' The OleDb branch runs the same checks, writing dates as #yyyy-MM-dd# literals.
            mycmd = New System.Data.OleDb.OleDbCommand
            mycmd.Connection = con
            If db.add_col_warn Is Nothing Then
                ReDim db.add_col_warn(0)
            End If
            If db.add_col_warn.Length - 1 < CInt(str) Then
                ReDim Preserve db.add_col_warn(str)
            End If
            Dim countRP As Integer
            Try
                If db.add_col_warn(str) = False Then
                    ' Here doc counts as usable only when no row has a non-numeric doc, that is,
                    ' when the count is 0.
                    mycmd.CommandText = "SELECT count(`mathuoc`) FROM " & dsthuoc_kho & " WHERE isnumeric(`doc`) = false"
                    countRP = mycmd.ExecuteScalar
                    If countRP = 0 Then
                        addcol = True

                    Else
                        addcol = False
                    End If

                Else
                    addcol = True
                End If


                mycmd.CommandText = "SELECT COUNT(mathuoc) FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc & " ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom WHERE handung <= #" & Format(Now.Date, "yyyy-MM-dd") & "# AND del Is Null And " & dsthuoc_kho & ".soluong > 0"
                NumOutX = mycmd.ExecuteScalar

                mycmd.CommandText = "SELECT COUNT(mathuoc) FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc & " ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom WHERE handung between #" & Format(Now.Date, "yyyy-MM-dd") & "# and #" & Format(Now.Date.AddMonths(1), "yyyy-MM-dd") & "# AND del Is Null And " & dsthuoc_kho & ".soluong > 0"
                sr = mycmd.ExecuteScalar

            Catch
                _onlyOneConnect = 0
                windownWarning.idle_waring = True
                Exit Sub
            End Try
        End If
        ' When doc is usable, low stock means a quantity above 0 and at most the row's own doc
        ' value. Otherwise the fixed limit 9 applies, so soluong 5 counts and 10 does not.
        If addcol Then
            mycmd.CommandText = "SELECT COUNT(mathuoc) FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc & " ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom WHERE soluong > 0 and soluong <= doc AND del Is Null"
        Else
            mycmd.CommandText = "SELECT COUNT(mathuoc) FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc & " ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom WHERE soluong > 0 and soluong <= 9 AND del Is Null"
        End If
        
        Try

            ngh = mycmd.ExecuteScalar
            ' Counts out-of-stock rows, quantity 0 or less, among rows not deleted.
            mycmd.CommandText = "SELECT COUNT(mathuoc) FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc & " ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom WHERE soluong <= 0 AND del Is Null"
            num = mycmd.ExecuteScalar
        Catch
            _onlyOneConnect = 0
            windownWarning.idle_waring = True
            Exit Sub
        End Try
        ' The database work is done, so the lock is released before the config is written and any
        ' window is shown.
        _onlyOneConnect = 0

        ' The flag is set, and db saved to config.bin, only the first time doc proves usable, so
        ' later runs skip the column check.
        If db.add_col_warn(str) = False Then
            If addcol Then
                db.add_col_warn(str) = True
                Dim fsUP As New IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
                Dim bfUP As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                bfUP.Serialize(fsUP, db)
                fsUP.Close()
            End If
        End If
        ' After an earlier finished check (idle_waring True), four counts equal to the stored ones
        ' end the run with no new window. Otherwise, or after idle_waring was cleared, the counts
        ' are stored.
        If windownWarning.idle_waring Then
            If sr = windownWarning.ganhethan_ And NumOutX = windownWarning.dahethan_ And ngh = windownWarning.ganhetSL_ And num = windownWarning.dahetSL_ Then
                Exit Sub
            Else
                windownWarning.ganhethan_ = sr
                windownWarning.dahethan_ = NumOutX
                windownWarning.ganhetSL_ = ngh
                windownWarning.dahetSL_ = num
            End If
        Else
            windownWarning.ganhethan_ = sr
            windownWarning.dahethan_ = NumOutX
            windownWarning.ganhetSL_ = ngh
            windownWarning.dahetSL_ = num
        End If
        ' No window is shown when all four counts are 0.
        If Not (sr = 0 And NumOutX = 0 And ngh = 0 And num = 0) Then
            ' The program's own thread makes and shows it (a form made or shown on this, the check's, thread draws
            ' beside the main window and breaks Mono's drawing); this thread waits until it closes.
            Application.OpenForms(0).Invoke(Sub() windownWarning.formWarning = New NurseWarning(sr, NumOutX, ngh, num))
            ' Polls every 100 ms until the warning window is disposed; only then is the check
            ' marked idle again.
            While Not windownWarning.formWarning.IsDisposed
                Thread.Sleep(100)
            End While
        End If
        ' idle_waring True marks the check as finished for the comparison in the next run.
        windownWarning.idle_waring = True
    End Sub
    Private Sub TimerX_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerX.Tick
    End Sub

    Private Sub mnMorong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnMorong.Click
        Try
            If NhapKho.runXoa Or NhapKho.runChuyen Then
                Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                Exit Sub
            End If
        Catch : End Try


        If Connecting.CheckReconect() Then Exit Sub
        If FExtend Is Nothing Then
            FExtend = New Extend
            FExtend.MdiParent = Me
        Else
            If FExtend.IsDisposed Then
                FExtend = New Extend
                FExtend.MdiParent = Me
            End If
        End If
        FormShow(FExtend)
    End Sub
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' timeout_count grows on every tick, even when the rest of the tick is skipped below.
        timeout_count += 1
        ' No connection work is done while any of the forms listed in CheckSomeFormOn has meOn
        ' set.
        If CheckSomeFormOn() Then Exit Sub

        If tstop Then Exit Sub
        tstop = True

        ' After timeout_con ticks the counter starts over, and subPing starts on a background
        ' thread only the first time.
        If timeout_count >= timeout_con Then
            timeout_count = 0
            If pstop = False Then
                pstop = True
                Pingx = New Thread(AddressOf subPing)
                Pingx.IsBackground = True
                Pingx.Start()
            End If
        End If
        ' A connection that is not Open is reopened through reconnect(True) on this tick.
        If Not con.State = ConnectionState.Open Then
            reconnect(True)
        End If
        tstop = False
    End Sub
    ''' <summary>
    ''' Returns True when any of the listed shared meOn flags is set, and False otherwise.
    ''' </summary>
    Private Function CheckSomeFormOn() As Boolean
        If Saving.meOn Or Loading.meOn Or Deleting.meOn Or Exporting.meOn _
        Or DownloadDATA.meOn Or SavingImport.meOn Or SavingImport2.meOn Or frmNhapKho.meOn Then Return True
        Return False
    End Function

    Private Sub subPing()
    End Sub

    

    Private Sub UploadDulieu_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadDulieu_menu.Click
        ' The demo account is refused before the process and connection checks.
        If userx.ToLower = "demo" Then
            Dim DialogCannotLoadXMLFile As New frmDialog("Xin lỗi bạn, tài khoản dùng thử không sử dụng được chức năng này!")
        Else
            Try
                If NhapKho.runXoa Or NhapKho.runChuyen Then
                    Dim DialogCannotLoadXMLFile As New frmDialog("Tiến trình xóa/chuyển đang hoạt động, phải dừng tiến trình này trước khi mở cửa sổ lịch sử bán hàng")
                    Exit Sub
                End If
            Catch : End Try


            If Connecting.CheckReconect() Then Exit Sub
            ' CanhbaoUpload is shown modally, and its answer field decides whether the upload
            ' window opens.
            CanhbaoUpload.ShowDialog(Me)
            If CanhbaoUpload.answer = False Then Exit Sub

            If FUploadDT Is Nothing Then
                FUploadDT = New UploadDATA
                FUploadDT.MdiParent = Me
            Else
                If FUploadDT.IsDisposed Then
                    FUploadDT = New UploadDATA
                    FUploadDT.MdiParent = Me
                End If
            End If
            FormShow(FUploadDT)
        End If
    End Sub

    ''' <summary>
    ''' Closing the main window is refused while an upload is running. Otherwise its child windows
    ''' close with it, as at a log-out: quite is set, and the login window's Dispose leaves the
    ''' program's end to this close.
    ''' </summary>
    Private Sub Fenvaza_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not FUploadDT Is Nothing Then
            If FUploadDT.onrun = True Then e.Cancel = True
        End If
        If Not e.Cancel Then quite = True
    End Sub
End Class
