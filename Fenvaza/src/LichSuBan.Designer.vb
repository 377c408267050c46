<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LichSuBan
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LichSuBan))
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbUser = New System.Windows.Forms.ComboBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dpickerFrom = New System.Windows.Forms.DateTimePicker
        Me.dpickerTo = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DGV = New SafeDataDridView
        Me.stt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ngayban = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mathuoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ten_hluong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.slban = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.solo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.donvi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.soluong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tienvon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.thanhtien_thuc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ghichu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nguoiban = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnXemtheodon = New System.Windows.Forms.Button
        Me.bntExcel = New System.Windows.Forms.Button
        Me.txtThanhtien = New System.Windows.Forms.TextBox
        Me.cmdSua = New System.Windows.Forms.Button
        Me.locMa = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.locTen = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.locGhichu = New System.Windows.Forms.TextBox
        Me.Timer0 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerX = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumOrchid
        Me.Label1.Location = New System.Drawing.Point(337, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "LỊCH SỬ BÁN HÀNG"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.user1
        Me.PictureBox1.Location = New System.Drawing.Point(19, 55)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(52, 47)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(73, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Người bán:"
        '
        'cmbUser
        '
        Me.cmbUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUser.FormattingEnabled = True
        Me.cmbUser.Location = New System.Drawing.Point(77, 78)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(134, 23)
        Me.cmbUser.TabIndex = 3
        Me.cmbUser.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.history
        Me.PictureBox2.Location = New System.Drawing.Point(263, 54)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 47)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(313, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Khoảng thời gian:"
        '
        'dpickerFrom
        '
        Me.dpickerFrom.CustomFormat = "dd/MM/yyyy"
        Me.dpickerFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpickerFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpickerFrom.Location = New System.Drawing.Point(341, 78)
        Me.dpickerFrom.Name = "dpickerFrom"
        Me.dpickerFrom.Size = New System.Drawing.Size(86, 23)
        Me.dpickerFrom.TabIndex = 6
        Me.dpickerFrom.TabStop = False
        '
        'dpickerTo
        '
        Me.dpickerTo.CustomFormat = "dd/MM/yyyy"
        Me.dpickerTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpickerTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpickerTo.Location = New System.Drawing.Point(468, 78)
        Me.dpickerTo.Name = "dpickerTo"
        Me.dpickerTo.Size = New System.Drawing.Size(86, 23)
        Me.dpickerTo.TabIndex = 7
        Me.dpickerTo.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(313, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Từ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(433, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Đến"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stt, Me.ngayban, Me.mathuoc, Me.ten_hluong, Me.slban, Me.solo, Me.donvi, Me.soluong, Me.tienvon, Me.thanhtien_thuc, Me.ghichu, Me.nguoiban, Me.chon})
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(3, 156)
        Me.DGV.MultiSelect = False
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(897, 315)
        Me.DGV.TabIndex = 0
        '
        'stt
        '
        Me.stt.HeaderText = "stt"
        Me.stt.Name = "stt"
        Me.stt.Visible = False
        '
        'ngayban
        '
        DataGridViewCellStyle1.Format = "dd/MM/yyyy HH:mm:ss"
        Me.ngayban.DefaultCellStyle = DataGridViewCellStyle1
        Me.ngayban.HeaderText = "Ngày giờ bán"
        Me.ngayban.Name = "ngayban"
        Me.ngayban.ReadOnly = True
        Me.ngayban.Width = 115
        '
        'mathuoc
        '
        Me.mathuoc.HeaderText = "Mã thuốc"
        Me.mathuoc.Name = "mathuoc"
        Me.mathuoc.ReadOnly = True
        Me.mathuoc.Width = 80
        '
        'ten_hluong
        '
        Me.ten_hluong.HeaderText = "Tên/Hàm lượng"
        Me.ten_hluong.Name = "ten_hluong"
        Me.ten_hluong.ReadOnly = True
        Me.ten_hluong.Width = 169
        '
        'slban
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.slban.DefaultCellStyle = DataGridViewCellStyle2
        Me.slban.HeaderText = "S Lượng"
        Me.slban.Name = "slban"
        Me.slban.ReadOnly = True
        Me.slban.Width = 55
        '
        'solo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.solo.DefaultCellStyle = DataGridViewCellStyle3
        Me.solo.HeaderText = "Lô"
        Me.solo.Name = "solo"
        Me.solo.ReadOnly = True
        Me.solo.Width = 50
        '
        'donvi
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.donvi.DefaultCellStyle = DataGridViewCellStyle4
        Me.donvi.HeaderText = "ĐV"
        Me.donvi.Name = "donvi"
        Me.donvi.ReadOnly = True
        Me.donvi.Width = 35
        '
        'soluong
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.soluong.DefaultCellStyle = DataGridViewCellStyle5
        Me.soluong.HeaderText = "Tồn kho"
        Me.soluong.Name = "soluong"
        Me.soluong.ReadOnly = True
        Me.soluong.Width = 60
        '
        'tienvon
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.tienvon.DefaultCellStyle = DataGridViewCellStyle6
        Me.tienvon.HeaderText = "Tiền vốn"
        Me.tienvon.Name = "tienvon"
        Me.tienvon.ReadOnly = True
        Me.tienvon.Width = 70
        '
        'thanhtien_thuc
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = "0"
        Me.thanhtien_thuc.DefaultCellStyle = DataGridViewCellStyle7
        Me.thanhtien_thuc.HeaderText = "Thành tiền"
        Me.thanhtien_thuc.Name = "thanhtien_thuc"
        Me.thanhtien_thuc.ReadOnly = True
        Me.thanhtien_thuc.Width = 70
        '
        'ghichu
        '
        Me.ghichu.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ghichu.HeaderText = "Ghi chú"
        Me.ghichu.Name = "ghichu"
        Me.ghichu.ReadOnly = True
        '
        'nguoiban
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Fuchsia
        Me.nguoiban.DefaultCellStyle = DataGridViewCellStyle8
        Me.nguoiban.HeaderText = "Người bán"
        Me.nguoiban.Name = "nguoiban"
        Me.nguoiban.ReadOnly = True
        Me.nguoiban.Width = 85
        '
        'chon
        '
        Me.chon.HeaderText = ""
        Me.chon.Name = "chon"
        Me.chon.Width = 30
        '
        'Timer1
        '
        '
        'Timer2
        '
        '
        'btnDel
        '
        Me.btnDel.Image = My.Resources.Resources.Del
        Me.btnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDel.Location = New System.Drawing.Point(21, 33)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(93, 25)
        Me.btnDel.TabIndex = 10
        Me.btnDel.Text = "  Xóa dòng"
        Me.btnDel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefresh.Location = New System.Drawing.Point(813, 37)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(65, 61)
        Me.btnRefresh.TabIndex = 11
        Me.btnRefresh.TabStop = False
        Me.btnRefresh.Text = "Làm mới" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dữ liệu"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnXemtheodon
        '
        Me.btnXemtheodon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXemtheodon.Location = New System.Drawing.Point(19, 24)
        Me.btnXemtheodon.Name = "btnXemtheodon"
        Me.btnXemtheodon.Size = New System.Drawing.Size(188, 23)
        Me.btnXemtheodon.TabIndex = 20
        Me.btnXemtheodon.Text = "Xem theo từng đơn thuốc bán"
        Me.btnXemtheodon.UseVisualStyleBackColor = True
        '
        'bntExcel
        '
        Me.bntExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bntExcel.Image = My.Resources.Resources.Excel
        Me.bntExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.bntExcel.Location = New System.Drawing.Point(697, 37)
        Me.bntExcel.Name = "bntExcel"
        Me.bntExcel.Size = New System.Drawing.Size(65, 61)
        Me.bntExcel.TabIndex = 21
        Me.bntExcel.TabStop = False
        Me.bntExcel.Text = "Xuất Excel"
        Me.bntExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.bntExcel.UseVisualStyleBackColor = True
        '
        'txtThanhtien
        '
        Me.txtThanhtien.ForeColor = System.Drawing.Color.Purple
        Me.txtThanhtien.Location = New System.Drawing.Point(612, 25)
        Me.txtThanhtien.Name = "txtThanhtien"
        Me.txtThanhtien.Size = New System.Drawing.Size(109, 20)
        Me.txtThanhtien.TabIndex = 22
        Me.txtThanhtien.TabStop = False
        Me.txtThanhtien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdSua
        '
        Me.cmdSua.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSua.Location = New System.Drawing.Point(496, 24)
        Me.cmdSua.Name = "cmdSua"
        Me.cmdSua.Size = New System.Drawing.Size(110, 23)
        Me.cmdSua.TabIndex = 23
        Me.cmdSua.TabStop = False
        Me.cmdSua.Text = "Sửa cột Thành tiền"
        Me.cmdSua.UseVisualStyleBackColor = True
        '
        'locMa
        '
        Me.locMa.Location = New System.Drawing.Point(108, 122)
        Me.locMa.Name = "locMa"
        Me.locMa.Size = New System.Drawing.Size(103, 20)
        Me.locMa.TabIndex = 24
        Me.locMa.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(4, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Lọc theo mã thuốc"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(232, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Lọc Tên/hàm lượng"
        '
        'locTen
        '
        Me.locTen.Location = New System.Drawing.Point(341, 122)
        Me.locTen.Name = "locTen"
        Me.locTen.Size = New System.Drawing.Size(213, 20)
        Me.locTen.TabIndex = 28
        Me.locTen.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackgroundImage = My.Resources.Resources.bground
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DGV, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 153.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(903, 549)
        Me.TableLayoutPanel1.TabIndex = 29
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.bground
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.btnXemtheodon)
        Me.Panel2.Controls.Add(Me.cmdSua)
        Me.Panel2.Controls.Add(Me.txtThanhtien)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 477)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(897, 69)
        Me.Panel2.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(24, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(0, 13)
        Me.Label9.TabIndex = 25
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Controls.Add(Me.btnDel)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(770, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(127, 69)
        Me.Panel3.TabIndex = 24
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(33, 9)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "Chọn hết"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.bground
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.locGhichu)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.locTen)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cmbUser)
        Me.Panel1.Controls.Add(Me.locMa)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.dpickerFrom)
        Me.Panel1.Controls.Add(Me.bntExcel)
        Me.Panel1.Controls.Add(Me.dpickerTo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnRefresh)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(897, 147)
        Me.Panel1.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(627, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Lọc ghi chú"
        '
        'locGhichu
        '
        Me.locGhichu.Location = New System.Drawing.Point(697, 122)
        Me.locGhichu.Name = "locGhichu"
        Me.locGhichu.Size = New System.Drawing.Size(181, 20)
        Me.locGhichu.TabIndex = 29
        Me.locGhichu.TabStop = False
        '
        'Timer0
        '
        '
        'TimerX
        '
        Me.TimerX.Interval = 1000
        Me.TimerX.Tag = "'0'"
        '
        'LichSuBan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(903, 549)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "LichSuBan"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lịch sử bán hàng"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dpickerFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpickerTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MathuocDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenhluongDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SlbanDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DonviDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoluongDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DongiaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThanhtienthucDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GhichuDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnXemtheodon As System.Windows.Forms.Button
    Friend WithEvents bntExcel As System.Windows.Forms.Button
    Friend WithEvents txtThanhtien As System.Windows.Forms.TextBox
    Friend WithEvents cmdSua As System.Windows.Forms.Button
    Friend WithEvents locMa As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents locTen As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents stt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ngayban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mathuoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ten_hluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents slban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donvi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tienvon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thanhtien_thuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ghichu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nguoiban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents locGhichu As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Timer0 As System.Windows.Forms.Timer
    Friend WithEvents TimerX As System.Windows.Forms.Timer
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DGV As SafeDataDridView
End Class
