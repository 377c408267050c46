Partial Class DonThuoc
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DonThuoc))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnTimkiem = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.cmbDonThuoc = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTenDonthuoc = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.txtDonthuoc = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.listDulieu = New System.Windows.Forms.ComboBox
        Me.dvi6 = New System.Windows.Forms.TextBox
        Me.dvien6 = New System.Windows.Forms.TextBox
        Me.l6 = New System.Windows.Forms.Label
        Me.lan6 = New System.Windows.Forms.TextBox
        Me.uong6 = New System.Windows.Forms.TextBox
        Me.n6 = New System.Windows.Forms.Label
        Me.donvi6 = New System.Windows.Forms.TextBox
        Me.vien6 = New System.Windows.Forms.TextBox
        Me.x6 = New System.Windows.Forms.Label
        Me.thuoc6 = New System.Windows.Forms.TextBox
        Me.dvi5 = New System.Windows.Forms.TextBox
        Me.dvien5 = New System.Windows.Forms.TextBox
        Me.l5 = New System.Windows.Forms.Label
        Me.lan5 = New System.Windows.Forms.TextBox
        Me.uong5 = New System.Windows.Forms.TextBox
        Me.n5 = New System.Windows.Forms.Label
        Me.donvi5 = New System.Windows.Forms.TextBox
        Me.vien5 = New System.Windows.Forms.TextBox
        Me.x5 = New System.Windows.Forms.Label
        Me.thuoc5 = New System.Windows.Forms.TextBox
        Me.dvi4 = New System.Windows.Forms.TextBox
        Me.dvien4 = New System.Windows.Forms.TextBox
        Me.l4 = New System.Windows.Forms.Label
        Me.lan4 = New System.Windows.Forms.TextBox
        Me.uong4 = New System.Windows.Forms.TextBox
        Me.n4 = New System.Windows.Forms.Label
        Me.donvi4 = New System.Windows.Forms.TextBox
        Me.vien4 = New System.Windows.Forms.TextBox
        Me.x4 = New System.Windows.Forms.Label
        Me.thuoc4 = New System.Windows.Forms.TextBox
        Me.dvi3 = New System.Windows.Forms.TextBox
        Me.dvien3 = New System.Windows.Forms.TextBox
        Me.l3 = New System.Windows.Forms.Label
        Me.lan3 = New System.Windows.Forms.TextBox
        Me.uong3 = New System.Windows.Forms.TextBox
        Me.n3 = New System.Windows.Forms.Label
        Me.donvi3 = New System.Windows.Forms.TextBox
        Me.vien3 = New System.Windows.Forms.TextBox
        Me.x3 = New System.Windows.Forms.Label
        Me.thuoc3 = New System.Windows.Forms.TextBox
        Me.dvi2 = New System.Windows.Forms.TextBox
        Me.dvien2 = New System.Windows.Forms.TextBox
        Me.l2 = New System.Windows.Forms.Label
        Me.lan2 = New System.Windows.Forms.TextBox
        Me.uong2 = New System.Windows.Forms.TextBox
        Me.n2 = New System.Windows.Forms.Label
        Me.donvi2 = New System.Windows.Forms.TextBox
        Me.vien2 = New System.Windows.Forms.TextBox
        Me.x2 = New System.Windows.Forms.Label
        Me.thuoc2 = New System.Windows.Forms.TextBox
        Me.dvi1 = New System.Windows.Forms.TextBox
        Me.dvien1 = New System.Windows.Forms.TextBox
        Me.l1 = New System.Windows.Forms.Label
        Me.lan1 = New System.Windows.Forms.TextBox
        Me.uong1 = New System.Windows.Forms.TextBox
        Me.n1 = New System.Windows.Forms.Label
        Me.donvi1 = New System.Windows.Forms.TextBox
        Me.vien1 = New System.Windows.Forms.TextBox
        Me.x1 = New System.Windows.Forms.Label
        Me.thuoc1 = New System.Windows.Forms.TextBox
        Me.dvi0 = New System.Windows.Forms.TextBox
        Me.dvien0 = New System.Windows.Forms.TextBox
        Me.l0 = New System.Windows.Forms.Label
        Me.lan0 = New System.Windows.Forms.TextBox
        Me.uong0 = New System.Windows.Forms.TextBox
        Me.n0 = New System.Windows.Forms.Label
        Me.donvi0 = New System.Windows.Forms.TextBox
        Me.vien0 = New System.Windows.Forms.TextBox
        Me.x0 = New System.Windows.Forms.Label
        Me.thuoc0 = New System.Windows.Forms.TextBox
        Me.stt6 = New System.Windows.Forms.Label
        Me.stt5 = New System.Windows.Forms.Label
        Me.stt4 = New System.Windows.Forms.Label
        Me.stt3 = New System.Windows.Forms.Label
        Me.stt2 = New System.Windows.Forms.Label
        Me.stt1 = New System.Windows.Forms.Label
        Me.stt0 = New System.Windows.Forms.Label
        Me.grpNgayuong = New System.Windows.Forms.GroupBox
        Me.btnTru = New System.Windows.Forms.Button
        Me.btnCong = New System.Windows.Forms.Button
        Me.txtSongay = New System.Windows.Forms.TextBox
        Me.grNL_TE = New System.Windows.Forms.GroupBox
        Me.TE = New System.Windows.Forms.RadioButton
        Me.NL = New System.Windows.Forms.RadioButton
        Me.xoa0 = New System.Windows.Forms.Button
        Me.xoa1 = New System.Windows.Forms.Button
        Me.xoa2 = New System.Windows.Forms.Button
        Me.xoa3 = New System.Windows.Forms.Button
        Me.xoa4 = New System.Windows.Forms.Button
        Me.xoa5 = New System.Windows.Forms.Button
        Me.xoa6 = New System.Windows.Forms.Button
        Me.btnThem = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnXoa = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.luu_y1 = New System.Windows.Forms.Label
        Me.luu_y2 = New System.Windows.Forms.Label
        Me.btnThemdong = New System.Windows.Forms.Button
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.btnIn = New System.Windows.Forms.Button
        Me.panelHeader = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbChandoan = New System.Windows.Forms.Label
        Me.lbTenbn = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.bntCopy = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.fail6 = New System.Windows.Forms.PictureBox
        Me.fail5 = New System.Windows.Forms.PictureBox
        Me.fail4 = New System.Windows.Forms.PictureBox
        Me.fail3 = New System.Windows.Forms.PictureBox
        Me.fail2 = New System.Windows.Forms.PictureBox
        Me.fail1 = New System.Windows.Forms.PictureBox
        Me.ok6 = New System.Windows.Forms.PictureBox
        Me.ok5 = New System.Windows.Forms.PictureBox
        Me.ok4 = New System.Windows.Forms.PictureBox
        Me.ok3 = New System.Windows.Forms.PictureBox
        Me.ok2 = New System.Windows.Forms.PictureBox
        Me.ok1 = New System.Windows.Forms.PictureBox
        Me.fail0 = New System.Windows.Forms.PictureBox
        Me.ok0 = New System.Windows.Forms.PictureBox
        Me.btnImport = New System.Windows.Forms.Button
        Me.DGV2 = New Global.Fenvaza.SafeDataDridView
        Me.tick2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sttx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV = New Global.Fenvaza.SafeDataDridView
        Me.tick = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.tenbenh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.phuhop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.grpNgayuong.SuspendLayout()
        Me.grNL_TE.SuspendLayout()
        Me.panelHeader.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fail6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fail5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fail4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fail3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fail2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fail1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ok6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ok5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ok4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ok3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ok2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ok1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fail0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ok0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(466, 77)
        Me.TabControl1.TabIndex = 2
        'TabPage1
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage1.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage1.Controls.Add(Me.btnTimkiem)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.cmbDonThuoc)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(458, 51)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Đơn thuốc soạn sẵn"
        'btnTimkiem
        Me.btnTimkiem.BackColor = System.Drawing.Color.White
        Me.btnTimkiem.BackgroundImage = My.Resources.Resources.lookup_ico
        Me.btnTimkiem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTimkiem.Location = New System.Drawing.Point(363, 15)
        Me.btnTimkiem.Name = "btnTimkiem"
        Me.btnTimkiem.Size = New System.Drawing.Size(23, 21)
        Me.btnTimkiem.TabIndex = 6
        Me.btnTimkiem.UseVisualStyleBackColor = False
        'PictureBox2
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.Pres_icon
        Me.PictureBox2.Location = New System.Drawing.Point(411, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(47, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        'cmbDonThuoc
        Me.cmbDonThuoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDonThuoc.FormattingEnabled = True
        Me.cmbDonThuoc.Location = New System.Drawing.Point(117, 14)
        Me.cmbDonThuoc.Name = "cmbDonThuoc"
        Me.cmbDonThuoc.Size = New System.Drawing.Size(289, 24)
        Me.cmbDonThuoc.TabIndex = 0
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Chọn đơn thuốc"
        'TabPage2
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txtTenDonthuoc)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(458, 51)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Sửa/Xóa đơn thuôc"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Tên đơn thuôc"
        'txtTenDonthuoc
        Me.txtTenDonthuoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTenDonthuoc.Location = New System.Drawing.Point(117, 14)
        Me.txtTenDonthuoc.Name = "txtTenDonthuoc"
        Me.txtTenDonthuoc.Size = New System.Drawing.Size(289, 23)
        Me.txtTenDonthuoc.TabIndex = 7
        'PictureBox1
        Me.PictureBox1.Image = My.Resources.Resources.Pres_icon
        Me.PictureBox1.Location = New System.Drawing.Point(411, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(47, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        'TabPage3
        Me.TabPage3.Controls.Add(Me.PictureBox3)
        Me.TabPage3.Controls.Add(Me.txtDonthuoc)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(458, 51)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Thêm đơn thuốc"
        Me.TabPage3.UseVisualStyleBackColor = True
        'PictureBox3
        Me.PictureBox3.Image = My.Resources.Resources.Pres_icon
        Me.PictureBox3.Location = New System.Drawing.Point(411, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(47, 50)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        'txtDonthuoc
        Me.txtDonthuoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDonthuoc.Location = New System.Drawing.Point(117, 14)
        Me.txtDonthuoc.Name = "txtDonthuoc"
        Me.txtDonthuoc.Size = New System.Drawing.Size(289, 23)
        Me.txtDonthuoc.TabIndex = 6
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Tên đơn thuôc"
        'TabPage4
        Me.TabPage4.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.listDulieu)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(458, 51)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Sao chép đơn thuốc"
        Me.TabPage4.UseVisualStyleBackColor = True
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 17)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Từ dữ liệu:"
        'listDulieu
        Me.listDulieu.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listDulieu.FormattingEnabled = True
        Me.listDulieu.Location = New System.Drawing.Point(96, 12)
        Me.listDulieu.Name = "listDulieu"
        Me.listDulieu.Size = New System.Drawing.Size(339, 24)
        Me.listDulieu.TabIndex = 0
        'dvi6
        Me.dvi6.BackColor = System.Drawing.Color.White
        Me.dvi6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvi6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvi6.Location = New System.Drawing.Point(339, 520)
        Me.dvi6.Name = "dvi6"
        Me.dvi6.ReadOnly = True
        Me.dvi6.Size = New System.Drawing.Size(71, 16)
        Me.dvi6.TabIndex = 159
        'dvien6
        Me.dvien6.BackColor = System.Drawing.Color.White
        Me.dvien6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvien6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvien6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dvien6.Location = New System.Drawing.Point(303, 520)
        Me.dvien6.Name = "dvien6"
        Me.dvien6.Size = New System.Drawing.Size(30, 16)
        Me.dvien6.TabIndex = 158
        Me.dvien6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'l6
        Me.l6.AutoSize = True
        Me.l6.BackColor = System.Drawing.Color.Transparent
        Me.l6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l6.Location = New System.Drawing.Point(201, 520)
        Me.l6.Name = "l6"
        Me.l6.Size = New System.Drawing.Size(96, 17)
        Me.l6.TabIndex = 157
        Me.l6.Text = "lần,     mỗi lần"
        'lan6
        Me.lan6.BackColor = System.Drawing.Color.White
        Me.lan6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lan6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lan6.Location = New System.Drawing.Point(166, 520)
        Me.lan6.Name = "lan6"
        Me.lan6.Size = New System.Drawing.Size(30, 16)
        Me.lan6.TabIndex = 156
        Me.lan6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'uong6
        Me.uong6.BackColor = System.Drawing.Color.White
        Me.uong6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.uong6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uong6.Location = New System.Drawing.Point(84, 520)
        Me.uong6.Name = "uong6"
        Me.uong6.Size = New System.Drawing.Size(72, 16)
        Me.uong6.TabIndex = 155
        Me.uong6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'n6
        Me.n6.AutoSize = True
        Me.n6.BackColor = System.Drawing.Color.Transparent
        Me.n6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n6.Location = New System.Drawing.Point(41, 520)
        Me.n6.Name = "n6"
        Me.n6.Size = New System.Drawing.Size(41, 17)
        Me.n6.TabIndex = 154
        Me.n6.Text = "Ngày"
        'donvi6
        Me.donvi6.BackColor = System.Drawing.Color.White
        Me.donvi6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.donvi6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.donvi6.Location = New System.Drawing.Point(339, 488)
        Me.donvi6.Name = "donvi6"
        Me.donvi6.Size = New System.Drawing.Size(71, 16)
        Me.donvi6.TabIndex = 153
        'vien6
        Me.vien6.BackColor = System.Drawing.Color.White
        Me.vien6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.vien6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vien6.ForeColor = System.Drawing.Color.Red
        Me.vien6.Location = New System.Drawing.Point(303, 488)
        Me.vien6.Name = "vien6"
        Me.vien6.Size = New System.Drawing.Size(30, 16)
        Me.vien6.TabIndex = 152
        Me.vien6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'x6
        Me.x6.AutoSize = True
        Me.x6.BackColor = System.Drawing.Color.Transparent
        Me.x6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x6.Location = New System.Drawing.Point(280, 488)
        Me.x6.Name = "x6"
        Me.x6.Size = New System.Drawing.Size(17, 17)
        Me.x6.TabIndex = 151
        Me.x6.Text = "X"
        'thuoc6
        Me.thuoc6.BackColor = System.Drawing.Color.White
        Me.thuoc6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.thuoc6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.thuoc6.Location = New System.Drawing.Point(44, 488)
        Me.thuoc6.Name = "thuoc6"
        Me.thuoc6.Size = New System.Drawing.Size(230, 16)
        Me.thuoc6.TabIndex = 150
        'dvi5
        Me.dvi5.BackColor = System.Drawing.Color.White
        Me.dvi5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvi5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvi5.Location = New System.Drawing.Point(339, 456)
        Me.dvi5.Name = "dvi5"
        Me.dvi5.ReadOnly = True
        Me.dvi5.Size = New System.Drawing.Size(71, 16)
        Me.dvi5.TabIndex = 149
        'dvien5
        Me.dvien5.BackColor = System.Drawing.Color.White
        Me.dvien5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvien5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvien5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dvien5.Location = New System.Drawing.Point(303, 456)
        Me.dvien5.Name = "dvien5"
        Me.dvien5.Size = New System.Drawing.Size(30, 16)
        Me.dvien5.TabIndex = 148
        Me.dvien5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'l5
        Me.l5.AutoSize = True
        Me.l5.BackColor = System.Drawing.Color.Transparent
        Me.l5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l5.Location = New System.Drawing.Point(201, 456)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(96, 17)
        Me.l5.TabIndex = 147
        Me.l5.Text = "lần,     mỗi lần"
        'lan5
        Me.lan5.BackColor = System.Drawing.Color.White
        Me.lan5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lan5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lan5.Location = New System.Drawing.Point(166, 456)
        Me.lan5.Name = "lan5"
        Me.lan5.Size = New System.Drawing.Size(30, 16)
        Me.lan5.TabIndex = 146
        Me.lan5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'uong5
        Me.uong5.BackColor = System.Drawing.Color.White
        Me.uong5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.uong5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uong5.Location = New System.Drawing.Point(84, 456)
        Me.uong5.Name = "uong5"
        Me.uong5.Size = New System.Drawing.Size(72, 16)
        Me.uong5.TabIndex = 145
        Me.uong5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'n5
        Me.n5.AutoSize = True
        Me.n5.BackColor = System.Drawing.Color.Transparent
        Me.n5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n5.Location = New System.Drawing.Point(41, 456)
        Me.n5.Name = "n5"
        Me.n5.Size = New System.Drawing.Size(41, 17)
        Me.n5.TabIndex = 144
        Me.n5.Text = "Ngày"
        'donvi5
        Me.donvi5.BackColor = System.Drawing.Color.White
        Me.donvi5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.donvi5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.donvi5.Location = New System.Drawing.Point(339, 431)
        Me.donvi5.Name = "donvi5"
        Me.donvi5.Size = New System.Drawing.Size(71, 16)
        Me.donvi5.TabIndex = 143
        'vien5
        Me.vien5.BackColor = System.Drawing.Color.White
        Me.vien5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.vien5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vien5.ForeColor = System.Drawing.Color.Red
        Me.vien5.Location = New System.Drawing.Point(303, 431)
        Me.vien5.Name = "vien5"
        Me.vien5.Size = New System.Drawing.Size(30, 16)
        Me.vien5.TabIndex = 142
        Me.vien5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'x5
        Me.x5.AutoSize = True
        Me.x5.BackColor = System.Drawing.Color.Transparent
        Me.x5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x5.Location = New System.Drawing.Point(280, 431)
        Me.x5.Name = "x5"
        Me.x5.Size = New System.Drawing.Size(17, 17)
        Me.x5.TabIndex = 141
        Me.x5.Text = "X"
        'thuoc5
        Me.thuoc5.BackColor = System.Drawing.Color.White
        Me.thuoc5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.thuoc5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.thuoc5.Location = New System.Drawing.Point(44, 431)
        Me.thuoc5.Name = "thuoc5"
        Me.thuoc5.Size = New System.Drawing.Size(230, 16)
        Me.thuoc5.TabIndex = 140
        'dvi4
        Me.dvi4.BackColor = System.Drawing.Color.White
        Me.dvi4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvi4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvi4.Location = New System.Drawing.Point(339, 398)
        Me.dvi4.Name = "dvi4"
        Me.dvi4.ReadOnly = True
        Me.dvi4.Size = New System.Drawing.Size(71, 16)
        Me.dvi4.TabIndex = 139
        'dvien4
        Me.dvien4.BackColor = System.Drawing.Color.White
        Me.dvien4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvien4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvien4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dvien4.Location = New System.Drawing.Point(303, 398)
        Me.dvien4.Name = "dvien4"
        Me.dvien4.Size = New System.Drawing.Size(30, 16)
        Me.dvien4.TabIndex = 138
        Me.dvien4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'l4
        Me.l4.AutoSize = True
        Me.l4.BackColor = System.Drawing.Color.Transparent
        Me.l4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l4.Location = New System.Drawing.Point(201, 398)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(96, 17)
        Me.l4.TabIndex = 137
        Me.l4.Text = "lần,     mỗi lần"
        'lan4
        Me.lan4.BackColor = System.Drawing.Color.White
        Me.lan4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lan4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lan4.Location = New System.Drawing.Point(166, 398)
        Me.lan4.Name = "lan4"
        Me.lan4.Size = New System.Drawing.Size(30, 16)
        Me.lan4.TabIndex = 136
        Me.lan4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'uong4
        Me.uong4.BackColor = System.Drawing.Color.White
        Me.uong4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.uong4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uong4.Location = New System.Drawing.Point(84, 398)
        Me.uong4.Name = "uong4"
        Me.uong4.Size = New System.Drawing.Size(72, 16)
        Me.uong4.TabIndex = 135
        Me.uong4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'n4
        Me.n4.AutoSize = True
        Me.n4.BackColor = System.Drawing.Color.Transparent
        Me.n4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n4.Location = New System.Drawing.Point(41, 398)
        Me.n4.Name = "n4"
        Me.n4.Size = New System.Drawing.Size(41, 17)
        Me.n4.TabIndex = 134
        Me.n4.Text = "Ngày"
        'donvi4
        Me.donvi4.BackColor = System.Drawing.Color.White
        Me.donvi4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.donvi4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.donvi4.Location = New System.Drawing.Point(339, 374)
        Me.donvi4.Name = "donvi4"
        Me.donvi4.Size = New System.Drawing.Size(71, 16)
        Me.donvi4.TabIndex = 133
        'vien4
        Me.vien4.BackColor = System.Drawing.Color.White
        Me.vien4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.vien4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vien4.ForeColor = System.Drawing.Color.Red
        Me.vien4.Location = New System.Drawing.Point(303, 374)
        Me.vien4.Name = "vien4"
        Me.vien4.Size = New System.Drawing.Size(30, 16)
        Me.vien4.TabIndex = 132
        Me.vien4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'x4
        Me.x4.AutoSize = True
        Me.x4.BackColor = System.Drawing.Color.Transparent
        Me.x4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x4.Location = New System.Drawing.Point(280, 374)
        Me.x4.Name = "x4"
        Me.x4.Size = New System.Drawing.Size(17, 17)
        Me.x4.TabIndex = 131
        Me.x4.Text = "X"
        'thuoc4
        Me.thuoc4.BackColor = System.Drawing.Color.White
        Me.thuoc4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.thuoc4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.thuoc4.Location = New System.Drawing.Point(44, 374)
        Me.thuoc4.Name = "thuoc4"
        Me.thuoc4.Size = New System.Drawing.Size(230, 16)
        Me.thuoc4.TabIndex = 130
        'dvi3
        Me.dvi3.BackColor = System.Drawing.Color.White
        Me.dvi3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvi3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvi3.Location = New System.Drawing.Point(339, 342)
        Me.dvi3.Name = "dvi3"
        Me.dvi3.ReadOnly = True
        Me.dvi3.Size = New System.Drawing.Size(71, 16)
        Me.dvi3.TabIndex = 129
        'dvien3
        Me.dvien3.BackColor = System.Drawing.Color.White
        Me.dvien3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvien3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvien3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dvien3.Location = New System.Drawing.Point(303, 342)
        Me.dvien3.Name = "dvien3"
        Me.dvien3.Size = New System.Drawing.Size(30, 16)
        Me.dvien3.TabIndex = 128
        Me.dvien3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'l3
        Me.l3.AutoSize = True
        Me.l3.BackColor = System.Drawing.Color.Transparent
        Me.l3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3.Location = New System.Drawing.Point(201, 342)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(96, 17)
        Me.l3.TabIndex = 127
        Me.l3.Text = "lần,     mỗi lần"
        'lan3
        Me.lan3.BackColor = System.Drawing.Color.White
        Me.lan3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lan3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lan3.Location = New System.Drawing.Point(166, 342)
        Me.lan3.Name = "lan3"
        Me.lan3.Size = New System.Drawing.Size(30, 16)
        Me.lan3.TabIndex = 126
        Me.lan3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'uong3
        Me.uong3.BackColor = System.Drawing.Color.White
        Me.uong3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.uong3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uong3.Location = New System.Drawing.Point(84, 342)
        Me.uong3.Name = "uong3"
        Me.uong3.Size = New System.Drawing.Size(72, 16)
        Me.uong3.TabIndex = 125
        Me.uong3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'n3
        Me.n3.AutoSize = True
        Me.n3.BackColor = System.Drawing.Color.Transparent
        Me.n3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n3.Location = New System.Drawing.Point(41, 342)
        Me.n3.Name = "n3"
        Me.n3.Size = New System.Drawing.Size(41, 17)
        Me.n3.TabIndex = 124
        Me.n3.Text = "Ngày"
        'donvi3
        Me.donvi3.BackColor = System.Drawing.Color.White
        Me.donvi3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.donvi3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.donvi3.Location = New System.Drawing.Point(339, 317)
        Me.donvi3.Name = "donvi3"
        Me.donvi3.Size = New System.Drawing.Size(71, 16)
        Me.donvi3.TabIndex = 123
        'vien3
        Me.vien3.BackColor = System.Drawing.Color.White
        Me.vien3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.vien3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vien3.ForeColor = System.Drawing.Color.Red
        Me.vien3.Location = New System.Drawing.Point(303, 317)
        Me.vien3.Name = "vien3"
        Me.vien3.Size = New System.Drawing.Size(30, 16)
        Me.vien3.TabIndex = 122
        Me.vien3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'x3
        Me.x3.AutoSize = True
        Me.x3.BackColor = System.Drawing.Color.Transparent
        Me.x3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x3.Location = New System.Drawing.Point(280, 317)
        Me.x3.Name = "x3"
        Me.x3.Size = New System.Drawing.Size(17, 17)
        Me.x3.TabIndex = 121
        Me.x3.Text = "X"
        'thuoc3
        Me.thuoc3.BackColor = System.Drawing.Color.White
        Me.thuoc3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.thuoc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.thuoc3.Location = New System.Drawing.Point(44, 317)
        Me.thuoc3.Name = "thuoc3"
        Me.thuoc3.Size = New System.Drawing.Size(230, 16)
        Me.thuoc3.TabIndex = 120
        'dvi2
        Me.dvi2.BackColor = System.Drawing.Color.White
        Me.dvi2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvi2.Location = New System.Drawing.Point(339, 288)
        Me.dvi2.Name = "dvi2"
        Me.dvi2.ReadOnly = True
        Me.dvi2.Size = New System.Drawing.Size(71, 16)
        Me.dvi2.TabIndex = 119
        'dvien2
        Me.dvien2.BackColor = System.Drawing.Color.White
        Me.dvien2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvien2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvien2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dvien2.Location = New System.Drawing.Point(303, 288)
        Me.dvien2.Name = "dvien2"
        Me.dvien2.Size = New System.Drawing.Size(30, 16)
        Me.dvien2.TabIndex = 118
        Me.dvien2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'l2
        Me.l2.AutoSize = True
        Me.l2.BackColor = System.Drawing.Color.Transparent
        Me.l2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2.Location = New System.Drawing.Point(201, 285)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(96, 17)
        Me.l2.TabIndex = 117
        Me.l2.Text = "lần,     mỗi lần"
        'lan2
        Me.lan2.BackColor = System.Drawing.Color.White
        Me.lan2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lan2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lan2.Location = New System.Drawing.Point(166, 285)
        Me.lan2.Name = "lan2"
        Me.lan2.Size = New System.Drawing.Size(30, 16)
        Me.lan2.TabIndex = 116
        Me.lan2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'uong2
        Me.uong2.BackColor = System.Drawing.Color.White
        Me.uong2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.uong2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uong2.Location = New System.Drawing.Point(84, 285)
        Me.uong2.Name = "uong2"
        Me.uong2.Size = New System.Drawing.Size(72, 16)
        Me.uong2.TabIndex = 115
        Me.uong2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'n2
        Me.n2.AutoSize = True
        Me.n2.BackColor = System.Drawing.Color.Transparent
        Me.n2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n2.Location = New System.Drawing.Point(41, 285)
        Me.n2.Name = "n2"
        Me.n2.Size = New System.Drawing.Size(41, 17)
        Me.n2.TabIndex = 114
        Me.n2.Text = "Ngày"
        'donvi2
        Me.donvi2.BackColor = System.Drawing.Color.White
        Me.donvi2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.donvi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.donvi2.Location = New System.Drawing.Point(339, 260)
        Me.donvi2.Name = "donvi2"
        Me.donvi2.Size = New System.Drawing.Size(71, 16)
        Me.donvi2.TabIndex = 113
        'vien2
        Me.vien2.BackColor = System.Drawing.Color.White
        Me.vien2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.vien2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vien2.ForeColor = System.Drawing.Color.Red
        Me.vien2.Location = New System.Drawing.Point(303, 260)
        Me.vien2.Name = "vien2"
        Me.vien2.Size = New System.Drawing.Size(30, 16)
        Me.vien2.TabIndex = 112
        Me.vien2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'x2
        Me.x2.AutoSize = True
        Me.x2.BackColor = System.Drawing.Color.Transparent
        Me.x2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x2.Location = New System.Drawing.Point(280, 260)
        Me.x2.Name = "x2"
        Me.x2.Size = New System.Drawing.Size(17, 17)
        Me.x2.TabIndex = 111
        Me.x2.Text = "X"
        'thuoc2
        Me.thuoc2.BackColor = System.Drawing.Color.White
        Me.thuoc2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.thuoc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.thuoc2.Location = New System.Drawing.Point(44, 260)
        Me.thuoc2.Name = "thuoc2"
        Me.thuoc2.Size = New System.Drawing.Size(230, 16)
        Me.thuoc2.TabIndex = 110
        'dvi1
        Me.dvi1.BackColor = System.Drawing.Color.White
        Me.dvi1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvi1.Location = New System.Drawing.Point(339, 228)
        Me.dvi1.Name = "dvi1"
        Me.dvi1.ReadOnly = True
        Me.dvi1.Size = New System.Drawing.Size(71, 16)
        Me.dvi1.TabIndex = 109
        'dvien1
        Me.dvien1.BackColor = System.Drawing.Color.White
        Me.dvien1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvien1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvien1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dvien1.Location = New System.Drawing.Point(302, 228)
        Me.dvien1.Name = "dvien1"
        Me.dvien1.Size = New System.Drawing.Size(30, 16)
        Me.dvien1.TabIndex = 108
        Me.dvien1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'l1
        Me.l1.AutoSize = True
        Me.l1.BackColor = System.Drawing.Color.Transparent
        Me.l1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.Location = New System.Drawing.Point(200, 228)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(96, 17)
        Me.l1.TabIndex = 107
        Me.l1.Text = "lần,     mỗi lần"
        'lan1
        Me.lan1.BackColor = System.Drawing.Color.White
        Me.lan1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lan1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lan1.Location = New System.Drawing.Point(165, 228)
        Me.lan1.Name = "lan1"
        Me.lan1.Size = New System.Drawing.Size(30, 16)
        Me.lan1.TabIndex = 106
        Me.lan1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'uong1
        Me.uong1.BackColor = System.Drawing.Color.White
        Me.uong1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.uong1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uong1.Location = New System.Drawing.Point(83, 228)
        Me.uong1.Name = "uong1"
        Me.uong1.Size = New System.Drawing.Size(72, 16)
        Me.uong1.TabIndex = 105
        Me.uong1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'n1
        Me.n1.AutoSize = True
        Me.n1.BackColor = System.Drawing.Color.Transparent
        Me.n1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n1.Location = New System.Drawing.Point(40, 228)
        Me.n1.Name = "n1"
        Me.n1.Size = New System.Drawing.Size(41, 17)
        Me.n1.TabIndex = 104
        Me.n1.Text = "Ngày"
        'donvi1
        Me.donvi1.BackColor = System.Drawing.Color.White
        Me.donvi1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.donvi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.donvi1.Location = New System.Drawing.Point(339, 203)
        Me.donvi1.Name = "donvi1"
        Me.donvi1.ReadOnly = True
        Me.donvi1.Size = New System.Drawing.Size(71, 16)
        Me.donvi1.TabIndex = 103
        'vien1
        Me.vien1.BackColor = System.Drawing.Color.White
        Me.vien1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.vien1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vien1.ForeColor = System.Drawing.Color.Red
        Me.vien1.Location = New System.Drawing.Point(302, 203)
        Me.vien1.Name = "vien1"
        Me.vien1.Size = New System.Drawing.Size(30, 16)
        Me.vien1.TabIndex = 102
        Me.vien1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'x1
        Me.x1.AutoSize = True
        Me.x1.BackColor = System.Drawing.Color.Transparent
        Me.x1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x1.Location = New System.Drawing.Point(279, 203)
        Me.x1.Name = "x1"
        Me.x1.Size = New System.Drawing.Size(17, 17)
        Me.x1.TabIndex = 101
        Me.x1.Text = "X"
        'thuoc1
        Me.thuoc1.BackColor = System.Drawing.Color.White
        Me.thuoc1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.thuoc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.thuoc1.Location = New System.Drawing.Point(43, 203)
        Me.thuoc1.Name = "thuoc1"
        Me.thuoc1.Size = New System.Drawing.Size(230, 16)
        Me.thuoc1.TabIndex = 100
        'dvi0
        Me.dvi0.BackColor = System.Drawing.Color.White
        Me.dvi0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvi0.Location = New System.Drawing.Point(339, 171)
        Me.dvi0.Name = "dvi0"
        Me.dvi0.ReadOnly = True
        Me.dvi0.Size = New System.Drawing.Size(71, 16)
        Me.dvi0.TabIndex = 99
        'dvien0
        Me.dvien0.BackColor = System.Drawing.Color.White
        Me.dvien0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dvien0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dvien0.Location = New System.Drawing.Point(303, 171)
        Me.dvien0.Name = "dvien0"
        Me.dvien0.Size = New System.Drawing.Size(30, 16)
        Me.dvien0.TabIndex = 98
        Me.dvien0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'l0
        Me.l0.AutoSize = True
        Me.l0.BackColor = System.Drawing.Color.Transparent
        Me.l0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l0.Location = New System.Drawing.Point(201, 171)
        Me.l0.Name = "l0"
        Me.l0.Size = New System.Drawing.Size(96, 17)
        Me.l0.TabIndex = 97
        Me.l0.Text = "lần,     mỗi lần"
        'lan0
        Me.lan0.BackColor = System.Drawing.Color.White
        Me.lan0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lan0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lan0.Location = New System.Drawing.Point(166, 171)
        Me.lan0.Name = "lan0"
        Me.lan0.Size = New System.Drawing.Size(30, 16)
        Me.lan0.TabIndex = 96
        Me.lan0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'uong0
        Me.uong0.BackColor = System.Drawing.Color.White
        Me.uong0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.uong0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uong0.Location = New System.Drawing.Point(84, 171)
        Me.uong0.Name = "uong0"
        Me.uong0.Size = New System.Drawing.Size(72, 16)
        Me.uong0.TabIndex = 95
        Me.uong0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'n0
        Me.n0.AutoSize = True
        Me.n0.BackColor = System.Drawing.Color.Transparent
        Me.n0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n0.Location = New System.Drawing.Point(41, 171)
        Me.n0.Name = "n0"
        Me.n0.Size = New System.Drawing.Size(41, 17)
        Me.n0.TabIndex = 94
        Me.n0.Text = "Ngày"
        'donvi0
        Me.donvi0.BackColor = System.Drawing.Color.White
        Me.donvi0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.donvi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.donvi0.Location = New System.Drawing.Point(339, 146)
        Me.donvi0.Name = "donvi0"
        Me.donvi0.ReadOnly = True
        Me.donvi0.Size = New System.Drawing.Size(71, 16)
        Me.donvi0.TabIndex = 93
        'vien0
        Me.vien0.BackColor = System.Drawing.Color.White
        Me.vien0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.vien0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vien0.ForeColor = System.Drawing.Color.Red
        Me.vien0.Location = New System.Drawing.Point(303, 146)
        Me.vien0.Name = "vien0"
        Me.vien0.Size = New System.Drawing.Size(30, 16)
        Me.vien0.TabIndex = 92
        Me.vien0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'x0
        Me.x0.AutoSize = True
        Me.x0.BackColor = System.Drawing.Color.Transparent
        Me.x0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x0.Location = New System.Drawing.Point(280, 146)
        Me.x0.Name = "x0"
        Me.x0.Size = New System.Drawing.Size(17, 17)
        Me.x0.TabIndex = 91
        Me.x0.Text = "X"
        'thuoc0
        Me.thuoc0.BackColor = System.Drawing.Color.White
        Me.thuoc0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.thuoc0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.thuoc0.Location = New System.Drawing.Point(44, 146)
        Me.thuoc0.Name = "thuoc0"
        Me.thuoc0.Size = New System.Drawing.Size(230, 16)
        Me.thuoc0.TabIndex = 90
        'stt6
        Me.stt6.AutoSize = True
        Me.stt6.BackColor = System.Drawing.Color.Transparent
        Me.stt6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stt6.Location = New System.Drawing.Point(18, 488)
        Me.stt6.Name = "stt6"
        Me.stt6.Size = New System.Drawing.Size(20, 17)
        Me.stt6.TabIndex = 89
        Me.stt6.Text = "7."
        'stt5
        Me.stt5.AutoSize = True
        Me.stt5.BackColor = System.Drawing.Color.Transparent
        Me.stt5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stt5.Location = New System.Drawing.Point(18, 431)
        Me.stt5.Name = "stt5"
        Me.stt5.Size = New System.Drawing.Size(20, 17)
        Me.stt5.TabIndex = 88
        Me.stt5.Text = "6."
        'stt4
        Me.stt4.AutoSize = True
        Me.stt4.BackColor = System.Drawing.Color.Transparent
        Me.stt4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stt4.Location = New System.Drawing.Point(18, 374)
        Me.stt4.Name = "stt4"
        Me.stt4.Size = New System.Drawing.Size(20, 17)
        Me.stt4.TabIndex = 87
        Me.stt4.Text = "5."
        'stt3
        Me.stt3.AutoSize = True
        Me.stt3.BackColor = System.Drawing.Color.Transparent
        Me.stt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stt3.Location = New System.Drawing.Point(18, 317)
        Me.stt3.Name = "stt3"
        Me.stt3.Size = New System.Drawing.Size(20, 17)
        Me.stt3.TabIndex = 86
        Me.stt3.Text = "4."
        'stt2
        Me.stt2.AutoSize = True
        Me.stt2.BackColor = System.Drawing.Color.Transparent
        Me.stt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stt2.Location = New System.Drawing.Point(18, 260)
        Me.stt2.Name = "stt2"
        Me.stt2.Size = New System.Drawing.Size(20, 17)
        Me.stt2.TabIndex = 85
        Me.stt2.Text = "3."
        'stt1
        Me.stt1.AutoSize = True
        Me.stt1.BackColor = System.Drawing.Color.Transparent
        Me.stt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stt1.Location = New System.Drawing.Point(18, 202)
        Me.stt1.Name = "stt1"
        Me.stt1.Size = New System.Drawing.Size(20, 17)
        Me.stt1.TabIndex = 84
        Me.stt1.Text = "2."
        'stt0
        Me.stt0.AutoSize = True
        Me.stt0.BackColor = System.Drawing.Color.Transparent
        Me.stt0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stt0.Location = New System.Drawing.Point(18, 145)
        Me.stt0.Name = "stt0"
        Me.stt0.Size = New System.Drawing.Size(20, 17)
        Me.stt0.TabIndex = 83
        Me.stt0.Text = "1."
        'grpNgayuong
        Me.grpNgayuong.BackColor = System.Drawing.Color.Transparent
        Me.grpNgayuong.Controls.Add(Me.btnTru)
        Me.grpNgayuong.Controls.Add(Me.btnCong)
        Me.grpNgayuong.Controls.Add(Me.txtSongay)
        Me.grpNgayuong.Location = New System.Drawing.Point(218, 84)
        Me.grpNgayuong.Name = "grpNgayuong"
        Me.grpNgayuong.Size = New System.Drawing.Size(192, 39)
        Me.grpNgayuong.TabIndex = 82
        Me.grpNgayuong.TabStop = False
        Me.grpNgayuong.Text = "Số ngày uống"
        'btnTru
        Me.btnTru.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTru.Location = New System.Drawing.Point(13, 16)
        Me.btnTru.Name = "btnTru"
        Me.btnTru.Size = New System.Drawing.Size(43, 16)
        Me.btnTru.TabIndex = 2
        Me.btnTru.TabStop = False
        Me.btnTru.Text = "-"
        Me.btnTru.UseVisualStyleBackColor = True
        'btnCong
        Me.btnCong.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCong.Location = New System.Drawing.Point(139, 16)
        Me.btnCong.Name = "btnCong"
        Me.btnCong.Size = New System.Drawing.Size(43, 16)
        Me.btnCong.TabIndex = 1
        Me.btnCong.TabStop = False
        Me.btnCong.Text = "+"
        Me.btnCong.UseVisualStyleBackColor = True
        'txtSongay
        Me.txtSongay.BackColor = System.Drawing.Color.White
        Me.txtSongay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSongay.ForeColor = System.Drawing.Color.Blue
        Me.txtSongay.Location = New System.Drawing.Point(64, 18)
        Me.txtSongay.Name = "txtSongay"
        Me.txtSongay.ReadOnly = True
        Me.txtSongay.Size = New System.Drawing.Size(69, 13)
        Me.txtSongay.TabIndex = 0
        Me.txtSongay.TabStop = False
        Me.txtSongay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'grNL_TE
        Me.grNL_TE.BackColor = System.Drawing.Color.Transparent
        Me.grNL_TE.Controls.Add(Me.TE)
        Me.grNL_TE.Controls.Add(Me.NL)
        Me.grNL_TE.Location = New System.Drawing.Point(15, 83)
        Me.grNL_TE.Name = "grNL_TE"
        Me.grNL_TE.Size = New System.Drawing.Size(196, 40)
        Me.grNL_TE.TabIndex = 81
        Me.grNL_TE.TabStop = False
        'TE
        Me.TE.AutoSize = True
        Me.TE.Location = New System.Drawing.Point(122, 15)
        Me.TE.Name = "TE"
        Me.TE.Size = New System.Drawing.Size(58, 17)
        Me.TE.TabIndex = 1
        Me.TE.Text = "Trẻ em"
        Me.TE.UseVisualStyleBackColor = True
        'NL
        Me.NL.AutoSize = True
        Me.NL.Checked = True
        Me.NL.Location = New System.Drawing.Point(6, 15)
        Me.NL.Name = "NL"
        Me.NL.Size = New System.Drawing.Size(70, 17)
        Me.NL.TabIndex = 0
        Me.NL.TabStop = True
        Me.NL.Text = "Người lớn"
        Me.NL.UseVisualStyleBackColor = True
        'xoa0
        Me.xoa0.Location = New System.Drawing.Point(419, 156)
        Me.xoa0.Name = "xoa0"
        Me.xoa0.Size = New System.Drawing.Size(35, 22)
        Me.xoa0.TabIndex = 160
        Me.xoa0.TabStop = False
        Me.xoa0.Text = "Xóa"
        Me.xoa0.UseVisualStyleBackColor = True
        Me.xoa0.Visible = False
        'xoa1
        Me.xoa1.Location = New System.Drawing.Point(419, 214)
        Me.xoa1.Name = "xoa1"
        Me.xoa1.Size = New System.Drawing.Size(35, 22)
        Me.xoa1.TabIndex = 161
        Me.xoa1.TabStop = False
        Me.xoa1.Text = "Xóa"
        Me.xoa1.UseVisualStyleBackColor = True
        Me.xoa1.Visible = False
        'xoa2
        Me.xoa2.Location = New System.Drawing.Point(419, 270)
        Me.xoa2.Name = "xoa2"
        Me.xoa2.Size = New System.Drawing.Size(35, 22)
        Me.xoa2.TabIndex = 162
        Me.xoa2.TabStop = False
        Me.xoa2.Text = "Xóa"
        Me.xoa2.UseVisualStyleBackColor = True
        Me.xoa2.Visible = False
        'xoa3
        Me.xoa3.Location = New System.Drawing.Point(419, 328)
        Me.xoa3.Name = "xoa3"
        Me.xoa3.Size = New System.Drawing.Size(35, 22)
        Me.xoa3.TabIndex = 163
        Me.xoa3.TabStop = False
        Me.xoa3.Text = "Xóa"
        Me.xoa3.UseVisualStyleBackColor = True
        Me.xoa3.Visible = False
        'xoa4
        Me.xoa4.Location = New System.Drawing.Point(419, 384)
        Me.xoa4.Name = "xoa4"
        Me.xoa4.Size = New System.Drawing.Size(35, 22)
        Me.xoa4.TabIndex = 164
        Me.xoa4.TabStop = False
        Me.xoa4.Text = "Xóa"
        Me.xoa4.UseVisualStyleBackColor = True
        Me.xoa4.Visible = False
        'xoa5
        Me.xoa5.Location = New System.Drawing.Point(419, 442)
        Me.xoa5.Name = "xoa5"
        Me.xoa5.Size = New System.Drawing.Size(35, 22)
        Me.xoa5.TabIndex = 165
        Me.xoa5.TabStop = False
        Me.xoa5.Text = "Xóa"
        Me.xoa5.UseVisualStyleBackColor = True
        Me.xoa5.Visible = False
        'xoa6
        Me.xoa6.Location = New System.Drawing.Point(419, 503)
        Me.xoa6.Name = "xoa6"
        Me.xoa6.Size = New System.Drawing.Size(35, 22)
        Me.xoa6.TabIndex = 166
        Me.xoa6.TabStop = False
        Me.xoa6.Text = "Xóa"
        Me.xoa6.UseVisualStyleBackColor = True
        Me.xoa6.Visible = False
        'btnThem
        Me.btnThem.Location = New System.Drawing.Point(181, 585)
        Me.btnThem.Name = "btnThem"
        Me.btnThem.Size = New System.Drawing.Size(104, 23)
        Me.btnThem.TabIndex = 167
        Me.btnThem.Text = "Thêm đơn thuốc"
        Me.btnThem.UseVisualStyleBackColor = True
        Me.btnThem.Visible = False
        'btnUpdate
        Me.btnUpdate.Location = New System.Drawing.Point(171, 585)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(124, 23)
        Me.btnUpdate.TabIndex = 168
        Me.btnUpdate.Text = "Cập nhật đơn thuốc"
        Me.btnUpdate.UseVisualStyleBackColor = True
        Me.btnUpdate.Visible = False
        'btnXoa
        Me.btnXoa.ForeColor = System.Drawing.Color.Red
        Me.btnXoa.Location = New System.Drawing.Point(350, 585)
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.Size = New System.Drawing.Size(104, 23)
        Me.btnXoa.TabIndex = 169
        Me.btnXoa.Text = "Xóa đơn thuốc"
        Me.btnXoa.UseVisualStyleBackColor = True
        Me.btnXoa.Visible = False
        'luu_y1
        Me.luu_y1.AutoSize = True
        Me.luu_y1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luu_y1.ForeColor = System.Drawing.Color.Fuchsia
        Me.luu_y1.Location = New System.Drawing.Point(218, 124)
        Me.luu_y1.Name = "luu_y1"
        Me.luu_y1.Size = New System.Drawing.Size(221, 13)
        Me.luu_y1.TabIndex = 171
        Me.luu_y1.Text = "*Lưu ý: chỉ cần thiết lập đơn thuốc cho 1 ngày"
        'luu_y2
        Me.luu_y2.AutoSize = True
        Me.luu_y2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luu_y2.ForeColor = System.Drawing.Color.Fuchsia
        Me.luu_y2.Location = New System.Drawing.Point(12, 560)
        Me.luu_y2.Name = "luu_y2"
        Me.luu_y2.Size = New System.Drawing.Size(343, 13)
        Me.luu_y2.TabIndex = 172
        Me.luu_y2.Text = "*Nếu không muốn số lượng tăng theo số ngày, để số lượng trong dấu [ ]"
        'btnThemdong
        Me.btnThemdong.ForeColor = System.Drawing.Color.Blue
        Me.btnThemdong.Location = New System.Drawing.Point(181, 143)
        Me.btnThemdong.Name = "btnThemdong"
        Me.btnThemdong.Size = New System.Drawing.Size(104, 23)
        Me.btnThemdong.TabIndex = 173
        Me.btnThemdong.TabStop = False
        Me.btnThemdong.Text = "++Thêm dòng++"
        Me.btnThemdong.UseVisualStyleBackColor = True
        Me.btnThemdong.Visible = False
        'Timer2
        Me.Timer2.Interval = 1
        'PrintForm1
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        'btnIn
        Me.btnIn.ForeColor = System.Drawing.Color.Navy
        Me.btnIn.Location = New System.Drawing.Point(350, 585)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(104, 23)
        Me.btnIn.TabIndex = 188
        Me.btnIn.TabStop = False
        Me.btnIn.Text = "In đơn thuốc"
        Me.btnIn.UseVisualStyleBackColor = True
        'panelHeader
        Me.panelHeader.BackColor = System.Drawing.Color.White
        Me.panelHeader.Controls.Add(Me.Label5)
        Me.panelHeader.Controls.Add(Me.lbChandoan)
        Me.panelHeader.Controls.Add(Me.lbTenbn)
        Me.panelHeader.Location = New System.Drawing.Point(0, -1)
        Me.panelHeader.Name = "panelHeader"
        Me.panelHeader.Size = New System.Drawing.Size(466, 78)
        Me.panelHeader.TabIndex = 189
        Me.panelHeader.Visible = False
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(134, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "ĐƠN THUỐC"
        'lbChandoan
        Me.lbChandoan.AutoSize = True
        Me.lbChandoan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbChandoan.Location = New System.Drawing.Point(4, 53)
        Me.lbChandoan.Name = "lbChandoan"
        Me.lbChandoan.Size = New System.Drawing.Size(0, 17)
        Me.lbChandoan.TabIndex = 1
        Me.lbChandoan.Tag = "Chẩn đoán: "
        'lbTenbn
        Me.lbTenbn.AutoSize = True
        Me.lbTenbn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTenbn.Location = New System.Drawing.Point(3, 31)
        Me.lbTenbn.Name = "lbTenbn"
        Me.lbTenbn.Size = New System.Drawing.Size(0, 17)
        Me.lbTenbn.TabIndex = 0
        Me.lbTenbn.Tag = "Tên bệnh nhân: "
        'Panel1
        Me.Panel1.BackgroundImage = My.Resources.Resources.bground
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.Panel1.Controls.Add(Me.bntCopy)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.DGV2)
        Me.Panel1.Controls.Add(Me.DGV)
        Me.Panel1.Location = New System.Drawing.Point(4, 84)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(458, 534)
        Me.Panel1.TabIndex = 192
        Me.Panel1.Visible = False
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(117, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(338, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "('Phù hợp' là tỷ lệ sẵn có của thuốc trong kho hiện tại so với đơn thuốc)"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(52, 282)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(354, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "(Có thể sửa tên đơn thuốc ngay dưới đây. Click cập nhật sau khi sửa xong)"
        'Button2
        Me.Button2.ForeColor = System.Drawing.Color.Blue
        Me.Button2.Location = New System.Drawing.Point(250, 507)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(123, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.TabStop = False
        Me.Button2.Text = "Cập nhật chỉnh sửa"
        Me.Button2.UseVisualStyleBackColor = True
        'Button1
        Me.Button1.ForeColor = System.Drawing.Color.Red
        Me.Button1.Image = My.Resources.Resources.Del
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(381, 507)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.TabStop = False
        Me.Button1.Text = "Xóa"
        Me.Button1.UseVisualStyleBackColor = True
        'CheckBox2
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Location = New System.Drawing.Point(3, 506)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "Chọn hết"
        Me.CheckBox2.UseVisualStyleBackColor = False
        'bntCopy
        Me.bntCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bntCopy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bntCopy.Image = My.Resources.Resources.copy
        Me.bntCopy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bntCopy.Location = New System.Drawing.Point(135, 204)
        Me.bntCopy.Name = "bntCopy"
        Me.bntCopy.Size = New System.Drawing.Size(193, 51)
        Me.bntCopy.TabIndex = 4
        Me.bntCopy.Text = "Copy qua dữ liệu" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "quầy hiện tại"
        Me.bntCopy.UseVisualStyleBackColor = True
        'CheckBox1
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(3, 198)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Chọn hết"
        Me.CheckBox1.UseVisualStyleBackColor = False
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(101, 263)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(257, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Các đơn thuốc của dữ liệu quầy hiện tại"
        'btnBack
        Me.btnBack.ForeColor = System.Drawing.Color.Navy
        Me.btnBack.Image = My.Resources.Resources.fail
        Me.btnBack.Location = New System.Drawing.Point(402, 566)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(52, 42)
        Me.btnBack.TabIndex = 191
        Me.btnBack.TabStop = False
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Visible = False
        'btnPrint
        Me.btnPrint.ForeColor = System.Drawing.Color.Navy
        Me.btnPrint.Image = My.Resources.Resources._in
        Me.btnPrint.Location = New System.Drawing.Point(339, 566)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(52, 42)
        Me.btnPrint.TabIndex = 190
        Me.btnPrint.TabStop = False
        Me.btnPrint.UseVisualStyleBackColor = True
        Me.btnPrint.Visible = False
        'fail6
        Me.fail6.Image = My.Resources.Resources.fail
        Me.fail6.Location = New System.Drawing.Point(419, 499)
        Me.fail6.Name = "fail6"
        Me.fail6.Size = New System.Drawing.Size(27, 26)
        Me.fail6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.fail6.TabIndex = 187
        Me.fail6.TabStop = False
        Me.fail6.Visible = False
        'fail5
        Me.fail5.Image = My.Resources.Resources.fail
        Me.fail5.Location = New System.Drawing.Point(419, 438)
        Me.fail5.Name = "fail5"
        Me.fail5.Size = New System.Drawing.Size(27, 26)
        Me.fail5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.fail5.TabIndex = 186
        Me.fail5.TabStop = False
        Me.fail5.Visible = False
        'fail4
        Me.fail4.Image = My.Resources.Resources.fail
        Me.fail4.Location = New System.Drawing.Point(419, 380)
        Me.fail4.Name = "fail4"
        Me.fail4.Size = New System.Drawing.Size(27, 26)
        Me.fail4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.fail4.TabIndex = 185
        Me.fail4.TabStop = False
        Me.fail4.Visible = False
        'fail3
        Me.fail3.Image = My.Resources.Resources.fail
        Me.fail3.Location = New System.Drawing.Point(419, 324)
        Me.fail3.Name = "fail3"
        Me.fail3.Size = New System.Drawing.Size(27, 26)
        Me.fail3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.fail3.TabIndex = 184
        Me.fail3.TabStop = False
        Me.fail3.Visible = False
        'fail2
        Me.fail2.Image = My.Resources.Resources.fail
        Me.fail2.Location = New System.Drawing.Point(419, 266)
        Me.fail2.Name = "fail2"
        Me.fail2.Size = New System.Drawing.Size(27, 26)
        Me.fail2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.fail2.TabIndex = 183
        Me.fail2.TabStop = False
        Me.fail2.Visible = False
        'fail1
        Me.fail1.Image = My.Resources.Resources.fail
        Me.fail1.Location = New System.Drawing.Point(419, 210)
        Me.fail1.Name = "fail1"
        Me.fail1.Size = New System.Drawing.Size(27, 26)
        Me.fail1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.fail1.TabIndex = 182
        Me.fail1.TabStop = False
        Me.fail1.Visible = False
        'ok6
        Me.ok6.Image = My.Resources.Resources.ok
        Me.ok6.Location = New System.Drawing.Point(419, 499)
        Me.ok6.Name = "ok6"
        Me.ok6.Size = New System.Drawing.Size(27, 26)
        Me.ok6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ok6.TabIndex = 181
        Me.ok6.TabStop = False
        Me.ok6.Visible = False
        'ok5
        Me.ok5.Image = My.Resources.Resources.ok
        Me.ok5.Location = New System.Drawing.Point(419, 438)
        Me.ok5.Name = "ok5"
        Me.ok5.Size = New System.Drawing.Size(27, 26)
        Me.ok5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ok5.TabIndex = 180
        Me.ok5.TabStop = False
        Me.ok5.Visible = False
        'ok4
        Me.ok4.Image = My.Resources.Resources.ok
        Me.ok4.Location = New System.Drawing.Point(419, 380)
        Me.ok4.Name = "ok4"
        Me.ok4.Size = New System.Drawing.Size(27, 26)
        Me.ok4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ok4.TabIndex = 179
        Me.ok4.TabStop = False
        Me.ok4.Visible = False
        'ok3
        Me.ok3.Image = My.Resources.Resources.ok
        Me.ok3.Location = New System.Drawing.Point(419, 324)
        Me.ok3.Name = "ok3"
        Me.ok3.Size = New System.Drawing.Size(27, 26)
        Me.ok3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ok3.TabIndex = 178
        Me.ok3.TabStop = False
        Me.ok3.Visible = False
        'ok2
        Me.ok2.Image = My.Resources.Resources.ok
        Me.ok2.Location = New System.Drawing.Point(419, 266)
        Me.ok2.Name = "ok2"
        Me.ok2.Size = New System.Drawing.Size(27, 26)
        Me.ok2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ok2.TabIndex = 177
        Me.ok2.TabStop = False
        Me.ok2.Visible = False
        'ok1
        Me.ok1.Image = My.Resources.Resources.ok
        Me.ok1.Location = New System.Drawing.Point(419, 210)
        Me.ok1.Name = "ok1"
        Me.ok1.Size = New System.Drawing.Size(27, 26)
        Me.ok1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ok1.TabIndex = 176
        Me.ok1.TabStop = False
        Me.ok1.Visible = False
        'fail0
        Me.fail0.Image = My.Resources.Resources.fail
        Me.fail0.Location = New System.Drawing.Point(419, 156)
        Me.fail0.Name = "fail0"
        Me.fail0.Size = New System.Drawing.Size(27, 26)
        Me.fail0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.fail0.TabIndex = 175
        Me.fail0.TabStop = False
        Me.fail0.Visible = False
        'ok0
        Me.ok0.Image = My.Resources.Resources.ok
        Me.ok0.Location = New System.Drawing.Point(419, 152)
        Me.ok0.Name = "ok0"
        Me.ok0.Size = New System.Drawing.Size(27, 26)
        Me.ok0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ok0.TabIndex = 174
        Me.ok0.TabStop = False
        Me.ok0.Visible = False
        'btnImport
        Me.btnImport.BackgroundImage = My.Resources.Resources.bground
        Me.btnImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.Location = New System.Drawing.Point(164, 576)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(138, 32)
        Me.btnImport.TabIndex = 170
        Me.btnImport.Text = "Nhập vào mục bán lẻ"
        Me.btnImport.UseVisualStyleBackColor = True
        'DGV2
        Me.DGV2.AllowUserToAddRows = False
        Me.DGV2.AllowUserToDeleteRows = False
        Me.DGV2.AllowUserToResizeRows = False
        Me.DGV2.BackgroundColor = System.Drawing.Color.White
        Me.DGV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tick2, Me.DataGridViewTextBoxColumn1, Me.sttx})
        Me.DGV2.Location = New System.Drawing.Point(0, 298)
        Me.DGV2.Name = "DGV2"
        Me.DGV2.RowHeadersVisible = False
        Me.DGV2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV2.Size = New System.Drawing.Size(458, 206)
        Me.DGV2.TabIndex = 1
        'tick2
        Me.tick2.HeaderText = ""
        Me.tick2.Name = "tick2"
        Me.tick2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tick2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tick2.Width = 20
        'DataGridViewTextBoxColumn1
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "tenbenh"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Tên đơn thuốc"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        'sttx
        Me.sttx.DataPropertyName = "stt"
        Me.sttx.HeaderText = "stt"
        Me.sttx.Name = "sttx"
        Me.sttx.Visible = False
        Me.sttx.Width = 20
        'DGV
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tick, Me.tenbenh, Me.phuhop, Me.stt})
        Me.DGV.Location = New System.Drawing.Point(0, 14)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(458, 181)
        Me.DGV.TabIndex = 0
        'tick
        Me.tick.HeaderText = ""
        Me.tick.Name = "tick"
        Me.tick.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tick.Width = 20
        'tenbenh
        Me.tenbenh.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.tenbenh.DataPropertyName = "tenbenh"
        Me.tenbenh.HeaderText = "Tên đơn thuốc"
        Me.tenbenh.Name = "tenbenh"
        Me.tenbenh.ReadOnly = True
        Me.tenbenh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'phuhop
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.phuhop.DefaultCellStyle = DataGridViewCellStyle1
        Me.phuhop.HeaderText = "Phù hợp"
        Me.phuhop.Name = "phuhop"
        Me.phuhop.ReadOnly = True
        Me.phuhop.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.phuhop.Width = 70
        'stt
        Me.stt.DataPropertyName = "stt"
        Me.stt.HeaderText = "stt"
        Me.stt.Name = "stt"
        Me.stt.Visible = False
        Me.stt.Width = 20
        'DonThuoc
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(466, 630)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnIn)
        Me.Controls.Add(Me.fail6)
        Me.Controls.Add(Me.fail5)
        Me.Controls.Add(Me.fail4)
        Me.Controls.Add(Me.fail3)
        Me.Controls.Add(Me.fail2)
        Me.Controls.Add(Me.fail1)
        Me.Controls.Add(Me.ok6)
        Me.Controls.Add(Me.ok5)
        Me.Controls.Add(Me.ok4)
        Me.Controls.Add(Me.ok3)
        Me.Controls.Add(Me.ok2)
        Me.Controls.Add(Me.ok1)
        Me.Controls.Add(Me.fail0)
        Me.Controls.Add(Me.ok0)
        Me.Controls.Add(Me.btnThemdong)
        Me.Controls.Add(Me.luu_y2)
        Me.Controls.Add(Me.luu_y1)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnXoa)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnThem)
        Me.Controls.Add(Me.xoa6)
        Me.Controls.Add(Me.xoa5)
        Me.Controls.Add(Me.xoa4)
        Me.Controls.Add(Me.xoa3)
        Me.Controls.Add(Me.xoa2)
        Me.Controls.Add(Me.xoa1)
        Me.Controls.Add(Me.xoa0)
        Me.Controls.Add(Me.dvi6)
        Me.Controls.Add(Me.dvien6)
        Me.Controls.Add(Me.l6)
        Me.Controls.Add(Me.lan6)
        Me.Controls.Add(Me.uong6)
        Me.Controls.Add(Me.n6)
        Me.Controls.Add(Me.donvi6)
        Me.Controls.Add(Me.vien6)
        Me.Controls.Add(Me.x6)
        Me.Controls.Add(Me.thuoc6)
        Me.Controls.Add(Me.dvi5)
        Me.Controls.Add(Me.dvien5)
        Me.Controls.Add(Me.l5)
        Me.Controls.Add(Me.lan5)
        Me.Controls.Add(Me.uong5)
        Me.Controls.Add(Me.n5)
        Me.Controls.Add(Me.donvi5)
        Me.Controls.Add(Me.vien5)
        Me.Controls.Add(Me.x5)
        Me.Controls.Add(Me.thuoc5)
        Me.Controls.Add(Me.dvi4)
        Me.Controls.Add(Me.dvien4)
        Me.Controls.Add(Me.l4)
        Me.Controls.Add(Me.lan4)
        Me.Controls.Add(Me.uong4)
        Me.Controls.Add(Me.n4)
        Me.Controls.Add(Me.donvi4)
        Me.Controls.Add(Me.vien4)
        Me.Controls.Add(Me.x4)
        Me.Controls.Add(Me.thuoc4)
        Me.Controls.Add(Me.dvi3)
        Me.Controls.Add(Me.dvien3)
        Me.Controls.Add(Me.l3)
        Me.Controls.Add(Me.lan3)
        Me.Controls.Add(Me.uong3)
        Me.Controls.Add(Me.n3)
        Me.Controls.Add(Me.donvi3)
        Me.Controls.Add(Me.vien3)
        Me.Controls.Add(Me.x3)
        Me.Controls.Add(Me.thuoc3)
        Me.Controls.Add(Me.dvi2)
        Me.Controls.Add(Me.dvien2)
        Me.Controls.Add(Me.l2)
        Me.Controls.Add(Me.lan2)
        Me.Controls.Add(Me.uong2)
        Me.Controls.Add(Me.n2)
        Me.Controls.Add(Me.donvi2)
        Me.Controls.Add(Me.vien2)
        Me.Controls.Add(Me.x2)
        Me.Controls.Add(Me.thuoc2)
        Me.Controls.Add(Me.dvi1)
        Me.Controls.Add(Me.dvien1)
        Me.Controls.Add(Me.l1)
        Me.Controls.Add(Me.lan1)
        Me.Controls.Add(Me.uong1)
        Me.Controls.Add(Me.n1)
        Me.Controls.Add(Me.donvi1)
        Me.Controls.Add(Me.vien1)
        Me.Controls.Add(Me.x1)
        Me.Controls.Add(Me.thuoc1)
        Me.Controls.Add(Me.dvi0)
        Me.Controls.Add(Me.dvien0)
        Me.Controls.Add(Me.l0)
        Me.Controls.Add(Me.lan0)
        Me.Controls.Add(Me.uong0)
        Me.Controls.Add(Me.n0)
        Me.Controls.Add(Me.donvi0)
        Me.Controls.Add(Me.vien0)
        Me.Controls.Add(Me.x0)
        Me.Controls.Add(Me.thuoc0)
        Me.Controls.Add(Me.stt6)
        Me.Controls.Add(Me.stt5)
        Me.Controls.Add(Me.stt4)
        Me.Controls.Add(Me.stt3)
        Me.Controls.Add(Me.stt2)
        Me.Controls.Add(Me.stt1)
        Me.Controls.Add(Me.stt0)
        Me.Controls.Add(Me.grpNgayuong)
        Me.Controls.Add(Me.grNL_TE)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.panelHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "DonThuoc"
        Me.ShowInTaskbar = False
        Me.Text = "Đơn thuốc mẫu"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.grpNgayuong.ResumeLayout(False)
        Me.grpNgayuong.PerformLayout()
        Me.grNL_TE.ResumeLayout(False)
        Me.grNL_TE.PerformLayout()
        Me.panelHeader.ResumeLayout(False)
        Me.panelHeader.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.fail6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fail5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fail4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fail3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fail2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fail1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ok6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ok5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ok4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ok3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ok2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ok1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fail0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ok0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
