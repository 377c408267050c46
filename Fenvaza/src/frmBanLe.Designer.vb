<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBanLe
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
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBanLe))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtNhapThuoc = New System.Windows.Forms.TextBox()
        Me.lstTimKiem = New System.Windows.Forms.ListBox()
        Me.btnTrade = New System.Windows.Forms.Button()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.txtSoluong = New System.Windows.Forms.TextBox()
        Me.cmdNhap = New System.Windows.Forms.Button()
        Me.datePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbHintGiaodich = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbTongTien = New System.Windows.Forms.Label()
        Me.txtGiamgia = New System.Windows.Forms.TextBox()
        Me.cmdGiamgia = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ckNoExp = New System.Windows.Forms.CheckBox()
        Me.ckNoEmp = New System.Windows.Forms.CheckBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.btnXemtheodon = New System.Windows.Forms.Button()
        Me.txtNguoimua = New System.Windows.Forms.TextBox()
        Me.lbNguoimua = New System.Windows.Forms.Label()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.chkHienten = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbSoluong = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbGiamgia = New System.Windows.Forms.RadioButton()
        Me.lbGiamgia2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdbMa = New System.Windows.Forms.RadioButton()
        Me.rdbTen = New System.Windows.Forms.RadioButton()
        Me.btnKhachHang = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.TimerX = New System.Windows.Forms.Timer(Me.components)
        Me.DGV = New SafeDataDridView()
        Me.ten_hluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.slban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.donvi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.solo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dongia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.thanhtien_thuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ghichu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtNhapThuoc
        '
        Me.txtNhapThuoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNhapThuoc.Location = New System.Drawing.Point(5, 148)
        Me.txtNhapThuoc.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtNhapThuoc.Name = "txtNhapThuoc"
        Me.txtNhapThuoc.Size = New System.Drawing.Size(212, 23)
        Me.txtNhapThuoc.TabIndex = 0
        '
        'lstTimKiem
        '
        Me.lstTimKiem.BackColor = System.Drawing.Color.PaleGreen
        Me.lstTimKiem.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTimKiem.FormattingEnabled = True
        Me.lstTimKiem.ItemHeight = 16
        Me.lstTimKiem.Location = New System.Drawing.Point(5, 177)
        Me.lstTimKiem.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.lstTimKiem.Name = "lstTimKiem"
        Me.lstTimKiem.Size = New System.Drawing.Size(212, 420)
        Me.lstTimKiem.TabIndex = 0
        Me.lstTimKiem.TabStop = False
        Me.lstTimKiem.Tag = """noend"""
        '
        'btnTrade
        '
        Me.btnTrade.BackgroundImage = My.Resources.Resources.bground
        Me.btnTrade.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrade.ForeColor = System.Drawing.Color.Blue
        Me.btnTrade.Image = My.Resources.Resources.CapSuleIcon1
        Me.btnTrade.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTrade.Location = New System.Drawing.Point(937, 134)
        Me.btnTrade.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTrade.Name = "btnTrade"
        Me.btnTrade.Size = New System.Drawing.Size(125, 36)
        Me.btnTrade.TabIndex = 6
        Me.btnTrade.Text = "Giao dịch"
        Me.btnTrade.UseVisualStyleBackColor = True
        '
        'txtInfo
        '
        Me.txtInfo.BackColor = System.Drawing.Color.White
        Me.txtInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfo.Location = New System.Drawing.Point(5, 16)
        Me.txtInfo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtInfo.Size = New System.Drawing.Size(248, 92)
        Me.txtInfo.TabIndex = 7
        Me.txtInfo.TabStop = False
        '
        'txtSoluong
        '
        Me.txtSoluong.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSoluong.ForeColor = System.Drawing.Color.Blue
        Me.txtSoluong.Location = New System.Drawing.Point(326, 148)
        Me.txtSoluong.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSoluong.Name = "txtSoluong"
        Me.txtSoluong.Size = New System.Drawing.Size(79, 23)
        Me.txtSoluong.TabIndex = 1
        Me.txtSoluong.Text = "0"
        Me.txtSoluong.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSoluong.Visible = False
        '
        'cmdNhap
        '
        Me.cmdNhap.BackgroundImage = My.Resources.Resources.bground
        Me.cmdNhap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdNhap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNhap.ForeColor = System.Drawing.Color.Blue
        Me.cmdNhap.Location = New System.Drawing.Point(410, 147)
        Me.cmdNhap.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdNhap.Name = "cmdNhap"
        Me.cmdNhap.Size = New System.Drawing.Size(51, 25)
        Me.cmdNhap.TabIndex = 2
        Me.cmdNhap.Text = "Nhập"
        Me.cmdNhap.UseVisualStyleBackColor = True
        Me.cmdNhap.Visible = False
        '
        'datePicker
        '
        Me.datePicker.CalendarForeColor = System.Drawing.Color.Black
        Me.datePicker.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.datePicker.CustomFormat = "dd/MM/yyyy"
        Me.datePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datePicker.Location = New System.Drawing.Point(573, 148)
        Me.datePicker.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.datePicker.MaxDate = New Date(3000, 12, 31, 0, 0, 0, 0)
        Me.datePicker.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.datePicker.Name = "datePicker"
        Me.datePicker.Size = New System.Drawing.Size(103, 23)
        Me.datePicker.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(258, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 19)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "*Lưu ý: hàng hết hạn"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(258, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 19)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "*Hết hàng"
        Me.Label2.Visible = False
        '
        'lbHintGiaodich
        '
        Me.lbHintGiaodich.AutoSize = True
        Me.lbHintGiaodich.BackColor = System.Drawing.Color.Transparent
        Me.lbHintGiaodich.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHintGiaodich.ForeColor = System.Drawing.Color.Fuchsia
        Me.lbHintGiaodich.Location = New System.Drawing.Point(223, 535)
        Me.lbHintGiaodich.Name = "lbHintGiaodich"
        Me.lbHintGiaodich.Size = New System.Drawing.Size(335, 13)
        Me.lbHintGiaodich.TabIndex = 11
        Me.lbHintGiaodich.Text = "*(Click phải chuột để sửa vật tư, số lượng bán khi ở chế độ giao dịch)"
        Me.lbHintGiaodich.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lbTongTien)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(781, 10)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(280, 111)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tổng số tiền"
        Me.GroupBox1.Visible = False
        '
        'lbTongTien
        '
        Me.lbTongTien.AutoSize = True
        Me.lbTongTien.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTongTien.ForeColor = System.Drawing.Color.Blue
        Me.lbTongTien.Location = New System.Drawing.Point(123, 42)
        Me.lbTongTien.Name = "lbTongTien"
        Me.lbTongTien.Size = New System.Drawing.Size(36, 37)
        Me.lbTongTien.TabIndex = 0
        Me.lbTongTien.Text = "0"
        '
        'txtGiamgia
        '
        Me.txtGiamgia.Location = New System.Drawing.Point(905, 537)
        Me.txtGiamgia.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtGiamgia.Name = "txtGiamgia"
        Me.txtGiamgia.Size = New System.Drawing.Size(87, 23)
        Me.txtGiamgia.TabIndex = 13
        Me.txtGiamgia.TabStop = False
        Me.txtGiamgia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtGiamgia.Visible = False
        '
        'cmdGiamgia
        '
        Me.cmdGiamgia.BackgroundImage = My.Resources.Resources.bground
        Me.cmdGiamgia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdGiamgia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGiamgia.Location = New System.Drawing.Point(995, 537)
        Me.cmdGiamgia.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdGiamgia.Name = "cmdGiamgia"
        Me.cmdGiamgia.Size = New System.Drawing.Size(69, 23)
        Me.cmdGiamgia.TabIndex = 15
        Me.cmdGiamgia.TabStop = False
        Me.cmdGiamgia.Text = "Áp dụng"
        Me.cmdGiamgia.UseVisualStyleBackColor = True
        Me.cmdGiamgia.Visible = False
        '
        'Timer1
        '
        '
        'Timer2
        '
        '
        'ckNoExp
        '
        Me.ckNoExp.AutoSize = True
        Me.ckNoExp.BackColor = System.Drawing.Color.Transparent
        Me.ckNoExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckNoExp.Location = New System.Drawing.Point(258, 16)
        Me.ckNoExp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ckNoExp.Name = "ckNoExp"
        Me.ckNoExp.Size = New System.Drawing.Size(187, 21)
        Me.ckNoExp.TabIndex = 17
        Me.ckNoExp.TabStop = False
        Me.ckNoExp.Text = "Không hiện hàng hết hạn"
        Me.ckNoExp.UseVisualStyleBackColor = False
        '
        'ckNoEmp
        '
        Me.ckNoEmp.AutoSize = True
        Me.ckNoEmp.BackColor = System.Drawing.Color.Transparent
        Me.ckNoEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckNoEmp.Location = New System.Drawing.Point(258, 43)
        Me.ckNoEmp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ckNoEmp.Name = "ckNoEmp"
        Me.ckNoEmp.Size = New System.Drawing.Size(179, 21)
        Me.ckNoEmp.TabIndex = 18
        Me.ckNoEmp.TabStop = False
        Me.ckNoEmp.Text = "Không hiện hàng đã hết"
        Me.ckNoEmp.UseVisualStyleBackColor = False
        '
        'Timer3
        '
        '
        'btnXemtheodon
        '
        Me.btnXemtheodon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXemtheodon.Location = New System.Drawing.Point(224, 537)
        Me.btnXemtheodon.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnXemtheodon.Name = "btnXemtheodon"
        Me.btnXemtheodon.Size = New System.Drawing.Size(187, 23)
        Me.btnXemtheodon.TabIndex = 19
        Me.btnXemtheodon.Text = "Xem theo từng đơn thuốc bán"
        Me.btnXemtheodon.UseVisualStyleBackColor = True
        '
        'txtNguoimua
        '
        Me.txtNguoimua.Location = New System.Drawing.Point(821, 597)
        Me.txtNguoimua.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtNguoimua.Name = "txtNguoimua"
        Me.txtNguoimua.Size = New System.Drawing.Size(243, 23)
        Me.txtNguoimua.TabIndex = 20
        Me.txtNguoimua.TabStop = False
        Me.txtNguoimua.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNguoimua.Visible = False
        '
        'lbNguoimua
        '
        Me.lbNguoimua.AutoSize = True
        Me.lbNguoimua.BackColor = System.Drawing.Color.Transparent
        Me.lbNguoimua.Location = New System.Drawing.Point(735, 599)
        Me.lbNguoimua.Name = "lbNguoimua"
        Me.lbNguoimua.Size = New System.Drawing.Size(84, 17)
        Me.lbNguoimua.TabIndex = 21
        Me.lbNguoimua.Text = "Khách hàng"
        Me.lbNguoimua.Visible = False
        '
        'PrintButton
        '
        Me.PrintButton.BackgroundImage = My.Resources.Resources.images
        Me.PrintButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PrintButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.ForeColor = System.Drawing.Color.Fuchsia
        Me.PrintButton.Location = New System.Drawing.Point(224, 578)
        Me.PrintButton.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(91, 68)
        Me.PrintButton.TabIndex = 22
        Me.PrintButton.Text = "In Hóa đơn bán hàng"
        Me.PrintButton.UseVisualStyleBackColor = True
        Me.PrintButton.Visible = False
        '
        'chkHienten
        '
        Me.chkHienten.AutoSize = True
        Me.chkHienten.Location = New System.Drawing.Point(821, 626)
        Me.chkHienten.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkHienten.Name = "chkHienten"
        Me.chkHienten.Size = New System.Drawing.Size(243, 21)
        Me.chkHienten.TabIndex = 23
        Me.chkHienten.TabStop = False
        Me.chkHienten.Text = "Hiện tên khách hàng trên hóa đơn"
        Me.chkHienten.UseVisualStyleBackColor = True
        Me.chkHienten.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(24, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 17)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Tìm kiếm (theo Tên)"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.lookup_ico
        Me.PictureBox1.Location = New System.Drawing.Point(5, 127)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(21, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'lbSoluong
        '
        Me.lbSoluong.AutoSize = True
        Me.lbSoluong.BackColor = System.Drawing.Color.Transparent
        Me.lbSoluong.Location = New System.Drawing.Point(232, 151)
        Me.lbSoluong.Name = "lbSoluong"
        Me.lbSoluong.Size = New System.Drawing.Size(92, 17)
        Me.lbSoluong.TabIndex = 26
        Me.lbSoluong.Text = "Số lượng bán"
        Me.lbSoluong.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(499, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 17)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Ngày bán"
        '
        'lbGiamgia
        '
        Me.lbGiamgia.AutoSize = True
        Me.lbGiamgia.Checked = True
        Me.lbGiamgia.Location = New System.Drawing.Point(729, 538)
        Me.lbGiamgia.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbGiamgia.Name = "lbGiamgia"
        Me.lbGiamgia.Size = New System.Drawing.Size(170, 21)
        Me.lbGiamgia.TabIndex = 30
        Me.lbGiamgia.TabStop = True
        Me.lbGiamgia.Text = "Giảm giá trên tổng tiền"
        Me.lbGiamgia.UseVisualStyleBackColor = True
        Me.lbGiamgia.Visible = False
        '
        'lbGiamgia2
        '
        Me.lbGiamgia2.AutoSize = True
        Me.lbGiamgia2.Location = New System.Drawing.Point(833, 566)
        Me.lbGiamgia2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbGiamgia2.Name = "lbGiamgia2"
        Me.lbGiamgia2.Size = New System.Drawing.Size(231, 21)
        Me.lbGiamgia2.TabIndex = 31
        Me.lbGiamgia2.Text = "Giảm giá trên từng mặt hàng [ - ]"
        Me.lbGiamgia2.UseVisualStyleBackColor = True
        Me.lbGiamgia2.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.rdbMa)
        Me.GroupBox2.Controls.Add(Me.rdbTen)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 597)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(212, 49)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        '
        'rdbMa
        '
        Me.rdbMa.AutoSize = True
        Me.rdbMa.Location = New System.Drawing.Point(29, 28)
        Me.rdbMa.Name = "rdbMa"
        Me.rdbMa.Size = New System.Drawing.Size(140, 17)
        Me.rdbMa.TabIndex = 1
        Me.rdbMa.Text = "Tìm theo mã thuốc/vật tư"
        Me.rdbMa.UseVisualStyleBackColor = True
        '
        'rdbTen
        '
        Me.rdbTen.AutoSize = True
        Me.rdbTen.Checked = True
        Me.rdbTen.Location = New System.Drawing.Point(29, 10)
        Me.rdbTen.Name = "rdbTen"
        Me.rdbTen.Size = New System.Drawing.Size(142, 17)
        Me.rdbTen.TabIndex = 0
        Me.rdbTen.TabStop = True
        Me.rdbTen.Text = "Tìm theo tên thuốc/Vật tư"
        Me.rdbTen.UseVisualStyleBackColor = True
        '
        'btnKhachHang
        '
        Me.btnKhachHang.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKhachHang.ForeColor = System.Drawing.Color.Blue
        Me.btnKhachHang.Location = New System.Drawing.Point(822, 598)
        Me.btnKhachHang.Name = "btnKhachHang"
        Me.btnKhachHang.Size = New System.Drawing.Size(73, 20)
        Me.btnKhachHang.TabIndex = 34
        Me.btnKhachHang.TabStop = False
        Me.btnKhachHang.Text = "Tìm tên k/hàng cũ"
        Me.btnKhachHang.UseVisualStyleBackColor = True
        Me.btnKhachHang.Visible = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefresh.Location = New System.Drawing.Point(444, 16)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(65, 61)
        Me.btnRefresh.TabIndex = 35
        Me.btnRefresh.TabStop = False
        Me.btnRefresh.Text = "Làm mới" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dữ liệu"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRefresh.UseVisualStyleBackColor = True
        Me.btnRefresh.Visible = False
        '
        'TimerX
        '
        Me.TimerX.Interval = 1000
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.ColumnHeadersHeight = 30
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ten_hluong, Me.slban, Me.donvi, Me.solo, Me.soluong, Me.dongia, Me.thanhtien_thuc, Me.ghichu})
        Me.DGV.Location = New System.Drawing.Point(224, 177)
        Me.DGV.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DGV.MultiSelect = False
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 5
        Me.DGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV.RowTemplate.ReadOnly = True
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(840, 356)
        Me.DGV.TabIndex = 2
        Me.DGV.TabStop = False
        '
        'ten_hluong
        '
        Me.ten_hluong.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ten_hluong.DataPropertyName = "ten_hluong"
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Blue
        Me.ten_hluong.DefaultCellStyle = DataGridViewCellStyle1
        Me.ten_hluong.HeaderText = "Tên thuốc/Vật tư"
        Me.ten_hluong.Name = "ten_hluong"
        Me.ten_hluong.Width = 204
        '
        'slban
        '
        Me.slban.DataPropertyName = "slban"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.slban.DefaultCellStyle = DataGridViewCellStyle2
        Me.slban.HeaderText = "Số lượng"
        Me.slban.Name = "slban"
        Me.slban.Width = 80
        '
        'donvi
        '
        Me.donvi.DataPropertyName = "donvi"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.donvi.DefaultCellStyle = DataGridViewCellStyle3
        Me.donvi.HeaderText = "Đơn vị"
        Me.donvi.Name = "donvi"
        Me.donvi.Width = 80
        '
        'solo
        '
        Me.solo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.solo.DataPropertyName = "solo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.solo.DefaultCellStyle = DataGridViewCellStyle4
        Me.solo.HeaderText = "Số lô"
        Me.solo.Name = "solo"
        '
        'soluong
        '
        Me.soluong.DataPropertyName = "soluong"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.soluong.DefaultCellStyle = DataGridViewCellStyle5
        Me.soluong.HeaderText = "Tồn kho"
        Me.soluong.Name = "soluong"
        Me.soluong.Width = 80
        '
        'dongia
        '
        Me.dongia.DataPropertyName = "dongia"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = "0"
        Me.dongia.DefaultCellStyle = DataGridViewCellStyle6
        Me.dongia.HeaderText = "Đơn giá"
        Me.dongia.Name = "dongia"
        Me.dongia.Width = 80
        '
        'thanhtien_thuc
        '
        Me.thanhtien_thuc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.thanhtien_thuc.DataPropertyName = "thanhtien_thuc"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Fuchsia
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.thanhtien_thuc.DefaultCellStyle = DataGridViewCellStyle7
        Me.thanhtien_thuc.HeaderText = "Thành Tiền"
        Me.thanhtien_thuc.Name = "thanhtien_thuc"
        Me.thanhtien_thuc.Width = 90
        '
        'ghichu
        '
        Me.ghichu.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ghichu.DataPropertyName = "ghichu"
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ghichu.DefaultCellStyle = DataGridViewCellStyle8
        Me.ghichu.HeaderText = "Ghi chú"
        Me.ghichu.Name = "ghichu"
        Me.ghichu.Width = 113
        '
        'frmBanLe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleTurquoise
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1074, 659)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnKhachHang)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lbGiamgia2)
        Me.Controls.Add(Me.lbGiamgia)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbSoluong)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkHienten)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.lbNguoimua)
        Me.Controls.Add(Me.txtNguoimua)
        Me.Controls.Add(Me.btnXemtheodon)
        Me.Controls.Add(Me.ckNoEmp)
        Me.Controls.Add(Me.ckNoExp)
        Me.Controls.Add(Me.cmdGiamgia)
        Me.Controls.Add(Me.txtGiamgia)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lbHintGiaodich)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.datePicker)
        Me.Controls.Add(Me.cmdNhap)
        Me.Controls.Add(Me.txtSoluong)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.btnTrade)
        Me.Controls.Add(Me.lstTimKiem)
        Me.Controls.Add(Me.txtNhapThuoc)
        Me.Controls.Add(Me.DGV)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.Name = "frmBanLe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bán lẻ"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNhapThuoc As System.Windows.Forms.TextBox
    Friend WithEvents lstTimKiem As System.Windows.Forms.ListBox
    Friend WithEvents btnTrade As System.Windows.Forms.Button
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents txtSoluong As System.Windows.Forms.TextBox
    Friend WithEvents cmdNhap As System.Windows.Forms.Button
    Friend WithEvents datePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbHintGiaodich As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbTongTien As System.Windows.Forms.Label
    Friend WithEvents txtGiamgia As System.Windows.Forms.TextBox
    Friend WithEvents cmdGiamgia As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ckNoExp As System.Windows.Forms.CheckBox
    Friend WithEvents ckNoEmp As System.Windows.Forms.CheckBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents btnXemtheodon As System.Windows.Forms.Button
    Friend WithEvents txtNguoimua As System.Windows.Forms.TextBox
    Friend WithEvents lbNguoimua As System.Windows.Forms.Label
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents chkHienten As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbSoluong As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbGiamgia As System.Windows.Forms.RadioButton
    Friend WithEvents lbGiamgia2 As System.Windows.Forms.RadioButton
    Friend WithEvents ten_hluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents slban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donvi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dongia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thanhtien_thuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ghichu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbMa As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTen As System.Windows.Forms.RadioButton
    Friend WithEvents btnKhachHang As System.Windows.Forms.Button
    Friend WithEvents DGV As SafeDataDridView
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents TimerX As System.Windows.Forms.Timer
End Class
