<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fenvaza
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
        Connecting.con.Close()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fenvaza))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.XuatHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.BanLe = New System.Windows.Forms.ToolStripMenuItem()
        Me.DanhSachKhanhHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.NhapHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.NhapThuocVatTu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NhapDuLieuTuExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThemMoiTuExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThemSLTuExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThongKeNhapKhomenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraCuu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonThuoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraVatTu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DuocDien = New System.Windows.Forms.ToolStripMenuItem()
        Me.BaoCao = New System.Windows.Forms.ToolStripMenuItem()
        Me.BaoCaoDoanhSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.LichSuBanHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.LichSuSuaKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.KiemKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.TongKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeThong = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrinterSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThôngTinCửaHàngToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DoiMatKhau = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhanQuyen = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuLieuOffline = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuLieuOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.DoiMaSo_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaiDuLieu_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadDulieu_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThoatNguoiDung = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMorong = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TtinPmem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Capnhat = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuRegister = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuMulti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsNgang = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsQuyen = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsNgang2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsQuaythuoc = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsNgang3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerX = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Enabled = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XuatHang, Me.NhapHang, Me.TraCuu, Me.BaoCao, Me.HeThong, Me.menuAbout, Me.menuMulti})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(841, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.TabStop = True
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'XuatHang
        '
        Me.XuatHang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BanLe, Me.DanhSachKhanhHang})
        Me.XuatHang.Name = "XuatHang"
        Me.XuatHang.Size = New System.Drawing.Size(73, 20)
        Me.XuatHang.Text = "&Xuất hàng"
        '
        'BanLe
        '
        Me.BanLe.Enabled = False
        Me.BanLe.Image = My.Resources.Resources.CapSuleIcon1
        Me.BanLe.Name = "BanLe"
        Me.BanLe.Size = New System.Drawing.Size(194, 22)
        Me.BanLe.Text = "&Bán lẻ"
        '
        'DanhSachKhanhHang
        '
        Me.DanhSachKhanhHang.Enabled = False
        Me.DanhSachKhanhHang.Image = My.Resources.Resources.data
        Me.DanhSachKhanhHang.Name = "DanhSachKhanhHang"
        Me.DanhSachKhanhHang.Size = New System.Drawing.Size(194, 22)
        Me.DanhSachKhanhHang.Text = "&Danh sách khách hàng"
        '
        'NhapHang
        '
        Me.NhapHang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NhapThuocVatTu, Me.NhapDuLieuTuExcel, Me.ThongKeNhapKhomenu})
        Me.NhapHang.Name = "NhapHang"
        Me.NhapHang.Size = New System.Drawing.Size(78, 20)
        Me.NhapHang.Text = "&Nhập hàng"
        '
        'NhapThuocVatTu
        '
        Me.NhapThuocVatTu.Enabled = False
        Me.NhapThuocVatTu.Image = My.Resources.Resources.edit
        Me.NhapThuocVatTu.Name = "NhapThuocVatTu"
        Me.NhapThuocVatTu.Size = New System.Drawing.Size(204, 22)
        Me.NhapThuocVatTu.Text = "&Nhập thuốc, Vật tư"
        '
        'NhapDuLieuTuExcel
        '
        Me.NhapDuLieuTuExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ThemMoiTuExcel, Me.ThemSLTuExcel})
        Me.NhapDuLieuTuExcel.Enabled = False
        Me.NhapDuLieuTuExcel.Image = My.Resources.Resources.Excel
        Me.NhapDuLieuTuExcel.Name = "NhapDuLieuTuExcel"
        Me.NhapDuLieuTuExcel.Size = New System.Drawing.Size(204, 22)
        Me.NhapDuLieuTuExcel.Text = "&Nhập dữ liệu từ file Excel"
        '
        'ThemMoiTuExcel
        '
        Me.ThemMoiTuExcel.Image = My.Resources.Resources.ExcelThemThuoc
        Me.ThemMoiTuExcel.Name = "ThemMoiTuExcel"
        Me.ThemMoiTuExcel.Size = New System.Drawing.Size(270, 22)
        Me.ThemMoiTuExcel.Text = "&1.Thêm mặt thuốc/vật tư mới"
        '
        'ThemSLTuExcel
        '
        Me.ThemSLTuExcel.Image = My.Resources.Resources.ExcelThemSL
        Me.ThemSLTuExcel.Name = "ThemSLTuExcel"
        Me.ThemSLTuExcel.Size = New System.Drawing.Size(270, 22)
        Me.ThemSLTuExcel.Text = "&2.Thêm số lượng vào thuốc/vật tư cũ"
        '
        'ThongKeNhapKhomenu
        '
        Me.ThongKeNhapKhomenu.Enabled = False
        Me.ThongKeNhapKhomenu.Image = My.Resources.Resources.import_icon
        Me.ThongKeNhapKhomenu.Name = "ThongKeNhapKhomenu"
        Me.ThongKeNhapKhomenu.Size = New System.Drawing.Size(204, 22)
        Me.ThongKeNhapKhomenu.Text = "Thống kê nhập kho"
        '
        'TraCuu
        '
        Me.TraCuu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DonThuoc, Me.TraVatTu, Me.ToolStripSeparator1, Me.DuocDien})
        Me.TraCuu.Name = "TraCuu"
        Me.TraCuu.Size = New System.Drawing.Size(59, 20)
        Me.TraCuu.Text = "&Tra cứu"
        '
        'DonThuoc
        '
        Me.DonThuoc.Image = My.Resources.Resources.Pres_icon
        Me.DonThuoc.Name = "DonThuoc"
        Me.DonThuoc.Size = New System.Drawing.Size(204, 22)
        Me.DonThuoc.Text = "Đơn thuốc"
        '
        'TraVatTu
        '
        Me.TraVatTu.Enabled = False
        Me.TraVatTu.Image = My.Resources.Resources.lookup_ico
        Me.TraVatTu.Name = "TraVatTu"
        Me.TraVatTu.Size = New System.Drawing.Size(204, 22)
        Me.TraVatTu.Text = "&Tra vật tư"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(201, 6)
        '
        'DuocDien
        '
        Me.DuocDien.Image = My.Resources.Resources.duocdien_ico1
        Me.DuocDien.Name = "DuocDien"
        Me.DuocDien.Size = New System.Drawing.Size(204, 22)
        Me.DuocDien.Text = "Biệt dược trên thị trường"
        '
        'BaoCao
        '
        Me.BaoCao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BaoCaoDoanhSo, Me.LichSuBanHang, Me.LichSuSuaKho, Me.KiemKho, Me.TongKho})
        Me.BaoCao.Name = "BaoCao"
        Me.BaoCao.Size = New System.Drawing.Size(61, 20)
        Me.BaoCao.Text = "&Báo cáo"
        '
        'BaoCaoDoanhSo
        '
        Me.BaoCaoDoanhSo.Enabled = False
        Me.BaoCaoDoanhSo.Image = My.Resources.Resources.report_icon2
        Me.BaoCaoDoanhSo.Name = "BaoCaoDoanhSo"
        Me.BaoCaoDoanhSo.Size = New System.Drawing.Size(189, 22)
        Me.BaoCaoDoanhSo.Text = "&Báo cáo doanh số"
        '
        'LichSuBanHang
        '
        Me.LichSuBanHang.Enabled = False
        Me.LichSuBanHang.Image = My.Resources.Resources.history_ico
        Me.LichSuBanHang.Name = "LichSuBanHang"
        Me.LichSuBanHang.Size = New System.Drawing.Size(189, 22)
        Me.LichSuBanHang.Text = "&Lịch sử bán hàng"
        '
        'LichSuSuaKho
        '
        Me.LichSuSuaKho.Enabled = False
        Me.LichSuSuaKho.Image = My.Resources.Resources.ehistory_ico
        Me.LichSuSuaKho.Name = "LichSuSuaKho"
        Me.LichSuSuaKho.Size = New System.Drawing.Size(189, 22)
        Me.LichSuSuaKho.Text = "&Lịch sử sửa kho thuốc"
        '
        'KiemKho
        '
        Me.KiemKho.Enabled = False
        Me.KiemKho.Image = My.Resources.Resources.check_invent_ico
        Me.KiemKho.Name = "KiemKho"
        Me.KiemKho.Size = New System.Drawing.Size(189, 22)
        Me.KiemKho.Text = "&Kiểm kho"
        '
        'TongKho
        '
        Me.TongKho.Enabled = False
        Me.TongKho.Image = My.Resources.Resources.tongkho_ico
        Me.TongKho.Name = "TongKho"
        Me.TongKho.Size = New System.Drawing.Size(189, 22)
        Me.TongKho.Text = "&Tổng kho"
        '
        'HeThong
        '
        Me.HeThong.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrinterSetup, Me.ThôngTinCửaHàngToolStripMenuItem, Me.DoiMatKhau, Me.PhanQuyen, Me.DuLieuOffline, Me.DuLieuOnline, Me.ThoatNguoiDung})
        Me.HeThong.Name = "HeThong"
        Me.HeThong.Size = New System.Drawing.Size(69, 20)
        Me.HeThong.Text = "&Hệ thống"
        '
        'PrinterSetup
        '
        Me.PrinterSetup.Enabled = False
        Me.PrinterSetup.Image = My.Resources.Resources.print_ico
        Me.PrinterSetup.Name = "PrinterSetup"
        Me.PrinterSetup.Size = New System.Drawing.Size(178, 22)
        Me.PrinterSetup.Text = "&Cài đặt in hóa đơn"
        '
        'ThôngTinCửaHàngToolStripMenuItem
        '
        Me.ThôngTinCửaHàngToolStripMenuItem.Image = My.Resources.Resources.tongkho_ico
        Me.ThôngTinCửaHàngToolStripMenuItem.Name = "ThôngTinCửaHàngToolStripMenuItem"
        Me.ThôngTinCửaHàngToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ThôngTinCửaHàngToolStripMenuItem.Text = "Thông tin cửa hàng"
        '
        'DoiMatKhau
        '
        Me.DoiMatKhau.Enabled = False
        Me.DoiMatKhau.Image = My.Resources.Resources.key_ico
        Me.DoiMatKhau.Name = "DoiMatKhau"
        Me.DoiMatKhau.Size = New System.Drawing.Size(178, 22)
        Me.DoiMatKhau.Text = "&Đổi mật khẩu"
        '
        'PhanQuyen
        '
        Me.PhanQuyen.Enabled = False
        Me.PhanQuyen.Image = My.Resources.Resources.user_ico
        Me.PhanQuyen.Name = "PhanQuyen"
        Me.PhanQuyen.Size = New System.Drawing.Size(178, 22)
        Me.PhanQuyen.Text = "&Phân quyền"
        '
        'DuLieuOffline
        '
        Me.DuLieuOffline.Enabled = False
        Me.DuLieuOffline.Image = My.Resources.Resources.data_ico
        Me.DuLieuOffline.Name = "DuLieuOffline"
        Me.DuLieuOffline.Size = New System.Drawing.Size(178, 22)
        Me.DuLieuOffline.Text = "Dữ liệu O&ffline"
        '
        'DuLieuOnline
        '
        Me.DuLieuOnline.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoiMaSo_menu, Me.TaiDuLieu_menu, Me.UploadDulieu_menu})
        Me.DuLieuOnline.Enabled = False
        Me.DuLieuOnline.Image = My.Resources.Resources.data_online_ico
        Me.DuLieuOnline.Name = "DuLieuOnline"
        Me.DuLieuOnline.Size = New System.Drawing.Size(178, 22)
        Me.DuLieuOnline.Text = "Dữ liệu O&nline"
        '
        'DoiMaSo_menu
        '
        Me.DoiMaSo_menu.Image = My.Resources.Resources.Num
        Me.DoiMaSo_menu.Name = "DoiMaSo_menu"
        Me.DoiMaSo_menu.Size = New System.Drawing.Size(246, 22)
        Me.DoiMaSo_menu.Text = "&Thay đổi mã số sử dụng"
        '
        'TaiDuLieu_menu
        '
        Me.TaiDuLieu_menu.Image = CType(resources.GetObject("TaiDuLieu_menu.Image"), System.Drawing.Image)
        Me.TaiDuLieu_menu.Name = "TaiDuLieu_menu"
        Me.TaiDuLieu_menu.Size = New System.Drawing.Size(246, 22)
        Me.TaiDuLieu_menu.Text = "&Download dữ liệu về máy"
        '
        'UploadDulieu_menu
        '
        Me.UploadDulieu_menu.Image = My.Resources.Resources.upload
        Me.UploadDulieu_menu.Name = "UploadDulieu_menu"
        Me.UploadDulieu_menu.Size = New System.Drawing.Size(246, 22)
        Me.UploadDulieu_menu.Text = "Chuyển dữ liệu offline lên online"
        '
        'ThoatNguoiDung
        '
        Me.ThoatNguoiDung.Image = My.Resources.Resources.logout_ico
        Me.ThoatNguoiDung.Name = "ThoatNguoiDung"
        Me.ThoatNguoiDung.Size = New System.Drawing.Size(178, 22)
        Me.ThoatNguoiDung.Text = "&Thoát người dùng"
        '
        'menuAbout
        '
        Me.menuAbout.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnMorong, Me.ToolStripSeparator4, Me.TtinPmem, Me.Capnhat, Me.BackVersion, Me.ToolStripSeparator3, Me.menuRegister})
        Me.menuAbout.Name = "menuAbout"
        Me.menuAbout.Size = New System.Drawing.Size(73, 20)
        Me.menuAbout.Text = "&Fenvaza"
        '
        'mnMorong
        '
        Me.mnMorong.Enabled = False
        Me.mnMorong.Image = My.Resources.Resources.cole
        Me.mnMorong.Name = "mnMorong"
        Me.mnMorong.Size = New System.Drawing.Size(209, 22)
        Me.mnMorong.Text = "Mở rộng chức năng"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(206, 6)
        '
        'TtinPmem
        '
        Me.TtinPmem.Image = My.Resources.Resources.mylogo
        Me.TtinPmem.Name = "TtinPmem"
        Me.TtinPmem.Size = New System.Drawing.Size(209, 22)
        Me.TtinPmem.Text = "&Thông tin về phần mềm"
        '
        'Capnhat
        '
        Me.Capnhat.Image = My.Resources.Resources.refresh
        Me.Capnhat.Name = "Capnhat"
        Me.Capnhat.Size = New System.Drawing.Size(209, 22)
        Me.Capnhat.Text = "&Cập nhật phiên bản mới"
        '
        'BackVersion
        '
        Me.BackVersion.Enabled = False
        Me.BackVersion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BackVersion.Image = My.Resources.Resources.back_mnp
        Me.BackVersion.Name = "BackVersion"
        Me.BackVersion.Size = New System.Drawing.Size(209, 22)
        Me.BackVersion.Text = "&Quay lại phiên bản trước"
        Me.BackVersion.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(206, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        'menuRegister
        '
        Me.menuRegister.Name = "menuRegister"
        Me.menuRegister.Size = New System.Drawing.Size(209, 22)
        Me.menuRegister.Text = "&Đăng ký bản trả phí"
        Me.menuRegister.Visible = False
        '
        'menuMulti
        '
        Me.menuMulti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.EditMenuItem})
        Me.menuMulti.Enabled = False
        Me.menuMulti.Name = "menuMulti"
        Me.menuMulti.Size = New System.Drawing.Size(156, 20)
        Me.menuMulti.Text = "&Quản lý nhiều quầy thuốc"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(210, 6)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Image = My.Resources.Resources.tongkho_ico
        Me.EditMenuItem.Name = "EditMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.EditMenuItem.Text = "&Thêm/Sửa các quầy thuốc"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatus, Me.tsNgang, Me.tsQuyen, Me.tsNgang2, Me.tsQuaythuoc, Me.tsNgang3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 551)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(841, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "."
        Me.StatusStrip1.Visible = False
        '
        'tsStatus
        '
        Me.tsStatus.Name = "tsStatus"
        Me.tsStatus.Size = New System.Drawing.Size(10, 17)
        Me.tsStatus.Text = "."
        '
        'tsNgang
        '
        Me.tsNgang.Name = "tsNgang"
        Me.tsNgang.Size = New System.Drawing.Size(30, 17)
        Me.tsNgang.Text = "   -   "
        '
        'tsQuyen
        '
        Me.tsQuyen.Name = "tsQuyen"
        Me.tsQuyen.Size = New System.Drawing.Size(10, 17)
        Me.tsQuyen.Text = "."
        '
        'tsNgang2
        '
        Me.tsNgang2.Name = "tsNgang2"
        Me.tsNgang2.Size = New System.Drawing.Size(34, 17)
        Me.tsNgang2.Text = "   -   ["
        '
        'tsQuaythuoc
        '
        Me.tsQuaythuoc.Name = "tsQuaythuoc"
        Me.tsQuaythuoc.Size = New System.Drawing.Size(10, 17)
        Me.tsQuaythuoc.Text = "."
        '
        'tsNgang3
        '
        Me.tsNgang3.Name = "tsNgang3"
        Me.tsNgang3.Size = New System.Drawing.Size(11, 17)
        Me.tsNgang3.Text = "]"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Timer3
        '
        Me.Timer3.Interval = 500
        '
        'TimerX
        '
        Me.TimerX.Interval = 500
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Fenvaza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(841, 573)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Fenvaza"
        Me.Text = "Phần mềm quản lý quầy thuốc"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents XuatHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BanLe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NhapHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraCuu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaoCao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeThong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NhapThuocVatTu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DonThuoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuocDien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaoCaoDoanhSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LichSuBanHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KiemKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TongKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoiMatKhau As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhanQuyen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DanhSachKhanhHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrinterSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsQuyen As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsNgang As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DuLieuOffline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuLieuOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThoatNguoiDung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TtinPmem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Capnhat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraVatTu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThôngTinCửaHàngToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThongKeNhapKhomenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuMulti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNgang2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsNgang3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsQuaythuoc As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LichSuSuaKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NhapDuLieuTuExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThemMoiTuExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThemSLTuExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoiMaSo_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaiDuLieu_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BackVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents TimerX As System.Windows.Forms.Timer
    Friend WithEvents mnMorong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents UploadDulieu_menu As System.Windows.Forms.ToolStripMenuItem
End Class
