<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThongKeNhapKho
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ThongKeNhapKho))
        Me.DGV1 = New System.Windows.Forms.DataGridView
        Me.ngaynhap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mathuoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ten_hluong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.solo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.donvi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.giagoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.giaban = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.handung = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.slnhap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nguoinhap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.donx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.thongtin = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV2 = New System.Windows.Forms.DataGridView
        Me.ngaythem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mathuocthem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ten_hluongthem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.solo2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.donvithem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.giagocthem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.giabanthem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.handungthem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.soluongthem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nguoithem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnMoiNhap = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dpickerTo = New System.Windows.Forms.DateTimePicker
        Me.dpickerFrom = New System.Windows.Forms.DateTimePicker
        Me.txtTiengoc1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTienban1 = New System.Windows.Forms.TextBox
        Me.Exl1 = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.lbMadon = New System.Windows.Forms.Label
        Me.cmbMadon = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Exl2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTienban2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTiengoc2 = New System.Windows.Forms.TextBox
        Me.btnThemSL = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTienban = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTiengoc = New System.Windows.Forms.TextBox
        Me.lbGiamsoluong = New System.Windows.Forms.Label
        Me.chkGiamsoluong = New System.Windows.Forms.CheckBox
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AllowUserToResizeRows = False
        Me.DGV1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ngaynhap, Me.mathuoc, Me.ten_hluong, Me.solo, Me.donvi, Me.giagoc, Me.giaban, Me.handung, Me.slnhap, Me.nguoinhap, Me.donx, Me.thongtin})
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV1.Location = New System.Drawing.Point(3, 116)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.RowHeadersVisible = False
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV1.Size = New System.Drawing.Size(1006, 182)
        Me.DGV1.TabIndex = 0
        '
        'ngaynhap
        '
        Me.ngaynhap.DataPropertyName = "ngaynhap"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Format = "dd/MM/yyyy"
        Me.ngaynhap.DefaultCellStyle = DataGridViewCellStyle1
        Me.ngaynhap.HeaderText = "Ngày nhập"
        Me.ngaynhap.Name = "ngaynhap"
        Me.ngaynhap.ReadOnly = True
        Me.ngaynhap.Width = 85
        '
        'mathuoc
        '
        Me.mathuoc.DataPropertyName = "mathuoc"
        Me.mathuoc.HeaderText = "Mã thuốc"
        Me.mathuoc.Name = "mathuoc"
        Me.mathuoc.ReadOnly = True
        Me.mathuoc.Width = 85
        '
        'ten_hluong
        '
        Me.ten_hluong.DataPropertyName = "ten_hluong"
        Me.ten_hluong.HeaderText = "Tên, hàm lượng"
        Me.ten_hluong.Name = "ten_hluong"
        Me.ten_hluong.ReadOnly = True
        Me.ten_hluong.Width = 178
        '
        'solo
        '
        Me.solo.DataPropertyName = "solo"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.solo.DefaultCellStyle = DataGridViewCellStyle20
        Me.solo.HeaderText = "Số lô"
        Me.solo.Name = "solo"
        Me.solo.ReadOnly = True
        Me.solo.Width = 85
        '
        'donvi
        '
        Me.donvi.DataPropertyName = "donvi"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.donvi.DefaultCellStyle = DataGridViewCellStyle2
        Me.donvi.HeaderText = "Đơn vị"
        Me.donvi.Name = "donvi"
        Me.donvi.ReadOnly = True
        Me.donvi.Width = 75
        '
        'giagoc
        '
        Me.giagoc.DataPropertyName = "giagoc"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.giagoc.DefaultCellStyle = DataGridViewCellStyle3
        Me.giagoc.HeaderText = "Giá gốc"
        Me.giagoc.Name = "giagoc"
        Me.giagoc.ReadOnly = True
        Me.giagoc.Width = 85
        '
        'giaban
        '
        Me.giaban.DataPropertyName = "dongia"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.giaban.DefaultCellStyle = DataGridViewCellStyle4
        Me.giaban.HeaderText = "Giá bán"
        Me.giaban.Name = "giaban"
        Me.giaban.ReadOnly = True
        Me.giaban.Width = 85
        '
        'handung
        '
        Me.handung.DataPropertyName = "handung"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        Me.handung.DefaultCellStyle = DataGridViewCellStyle5
        Me.handung.HeaderText = "Hạn dùng"
        Me.handung.Name = "handung"
        Me.handung.ReadOnly = True
        Me.handung.Width = 85
        '
        'slnhap
        '
        Me.slnhap.DataPropertyName = "slnhap"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.slnhap.DefaultCellStyle = DataGridViewCellStyle6
        Me.slnhap.HeaderText = "Số lượng nhập"
        Me.slnhap.Name = "slnhap"
        Me.slnhap.ReadOnly = True
        '
        'nguoinhap
        '
        Me.nguoinhap.DataPropertyName = "nguoinhap"
        Me.nguoinhap.HeaderText = "Người nhập"
        Me.nguoinhap.Name = "nguoinhap"
        Me.nguoinhap.ReadOnly = True
        Me.nguoinhap.Width = 85
        '
        'donx
        '
        Me.donx.DataPropertyName = "donx"
        Me.donx.HeaderText = "Mã đơn"
        Me.donx.Name = "donx"
        Me.donx.ReadOnly = True
        '
        'thongtin
        '
        Me.thongtin.DataPropertyName = "thongtin"
        Me.thongtin.HeaderText = ""
        Me.thongtin.Name = "thongtin"
        Me.thongtin.ReadOnly = True
        Me.thongtin.Visible = False
        '
        'DGV2
        '
        Me.DGV2.AllowUserToAddRows = False
        Me.DGV2.AllowUserToDeleteRows = False
        Me.DGV2.AllowUserToResizeRows = False
        Me.DGV2.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ngaythem, Me.mathuocthem, Me.ten_hluongthem, Me.solo2, Me.donvithem, Me.giagocthem, Me.giabanthem, Me.handungthem, Me.soluongthem, Me.nguoithem})
        Me.DGV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV2.Location = New System.Drawing.Point(3, 81)
        Me.DGV2.Name = "DGV2"
        Me.DGV2.ReadOnly = True
        Me.DGV2.RowHeadersVisible = False
        Me.DGV2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV2.Size = New System.Drawing.Size(1006, 167)
        Me.DGV2.TabIndex = 2
        '
        'ngaythem
        '
        Me.ngaythem.DataPropertyName = "ngaythem"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "dd/MM/yyyy HH:mm:ss"
        Me.ngaythem.DefaultCellStyle = DataGridViewCellStyle7
        Me.ngaythem.HeaderText = "Ngày thêm"
        Me.ngaythem.Name = "ngaythem"
        Me.ngaythem.ReadOnly = True
        Me.ngaythem.Width = 120
        '
        'mathuocthem
        '
        Me.mathuocthem.DataPropertyName = "mathuoc"
        Me.mathuocthem.HeaderText = "Mã thuốc"
        Me.mathuocthem.Name = "mathuocthem"
        Me.mathuocthem.ReadOnly = True
        Me.mathuocthem.Width = 85
        '
        'ten_hluongthem
        '
        Me.ten_hluongthem.DataPropertyName = "ten_hluong"
        Me.ten_hluongthem.HeaderText = "Tên, hàm lượng"
        Me.ten_hluongthem.Name = "ten_hluongthem"
        Me.ten_hluongthem.ReadOnly = True
        Me.ten_hluongthem.Width = 178
        '
        'solo2
        '
        Me.solo2.DataPropertyName = "solo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.solo2.DefaultCellStyle = DataGridViewCellStyle8
        Me.solo2.HeaderText = "Số lô"
        Me.solo2.Name = "solo2"
        Me.solo2.ReadOnly = True
        Me.solo2.Width = 85
        '
        'donvithem
        '
        Me.donvithem.DataPropertyName = "donvi"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.donvithem.DefaultCellStyle = DataGridViewCellStyle9
        Me.donvithem.HeaderText = "Đơn vị"
        Me.donvithem.Name = "donvithem"
        Me.donvithem.ReadOnly = True
        Me.donvithem.Width = 80
        '
        'giagocthem
        '
        Me.giagocthem.DataPropertyName = "giagoc"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N0"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.giagocthem.DefaultCellStyle = DataGridViewCellStyle10
        Me.giagocthem.HeaderText = "Giá gốc"
        Me.giagocthem.Name = "giagocthem"
        Me.giagocthem.ReadOnly = True
        Me.giagocthem.Width = 85
        '
        'giabanthem
        '
        Me.giabanthem.DataPropertyName = "dongia"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N0"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.giabanthem.DefaultCellStyle = DataGridViewCellStyle11
        Me.giabanthem.HeaderText = "Giá bán"
        Me.giabanthem.Name = "giabanthem"
        Me.giabanthem.ReadOnly = True
        Me.giabanthem.Width = 85
        '
        'handungthem
        '
        Me.handungthem.DataPropertyName = "handung"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "dd/MM/yyyy"
        Me.handungthem.DefaultCellStyle = DataGridViewCellStyle12
        Me.handungthem.HeaderText = "Hạn dùng"
        Me.handungthem.Name = "handungthem"
        Me.handungthem.ReadOnly = True
        Me.handungthem.Width = 85
        '
        'soluongthem
        '
        Me.soluongthem.DataPropertyName = "slthem"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle13.Format = "N0"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.soluongthem.DefaultCellStyle = DataGridViewCellStyle13
        Me.soluongthem.HeaderText = "Số lượng thêm"
        Me.soluongthem.Name = "soluongthem"
        Me.soluongthem.ReadOnly = True
        '
        'nguoithem
        '
        Me.nguoithem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nguoithem.DataPropertyName = "nguoithem"
        Me.nguoithem.HeaderText = "Người thêm"
        Me.nguoithem.Name = "nguoithem"
        Me.nguoithem.ReadOnly = True
        '
        'btnMoiNhap
        '
        Me.btnMoiNhap.BackgroundImage = My.Resources.Resources.bground
        Me.btnMoiNhap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMoiNhap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoiNhap.ForeColor = System.Drawing.Color.Blue
        Me.btnMoiNhap.Location = New System.Drawing.Point(683, 21)
        Me.btnMoiNhap.Name = "btnMoiNhap"
        Me.btnMoiNhap.Size = New System.Drawing.Size(239, 27)
        Me.btnMoiNhap.TabIndex = 4
        Me.btnMoiNhap.Text = "Thống kê mặt hàng mới nhập "
        Me.btnMoiNhap.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(464, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 17)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Đến"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(342, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Từ"
        '
        'dpickerTo
        '
        Me.dpickerTo.CustomFormat = "dd/MM/yyyy"
        Me.dpickerTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpickerTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpickerTo.Location = New System.Drawing.Point(500, 23)
        Me.dpickerTo.Name = "dpickerTo"
        Me.dpickerTo.Size = New System.Drawing.Size(86, 23)
        Me.dpickerTo.TabIndex = 11
        Me.dpickerTo.TabStop = False
        '
        'dpickerFrom
        '
        Me.dpickerFrom.CustomFormat = "dd/MM/yyyy"
        Me.dpickerFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpickerFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpickerFrom.Location = New System.Drawing.Point(370, 23)
        Me.dpickerFrom.Name = "dpickerFrom"
        Me.dpickerFrom.Size = New System.Drawing.Size(86, 23)
        Me.dpickerFrom.TabIndex = 10
        Me.dpickerFrom.TabStop = False
        '
        'txtTiengoc1
        '
        Me.txtTiengoc1.BackColor = System.Drawing.Color.White
        Me.txtTiengoc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTiengoc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTiengoc1.ForeColor = System.Drawing.Color.Blue
        Me.txtTiengoc1.Location = New System.Drawing.Point(417, 68)
        Me.txtTiengoc1.Name = "txtTiengoc1"
        Me.txtTiengoc1.ReadOnly = True
        Me.txtTiengoc1.Size = New System.Drawing.Size(169, 22)
        Me.txtTiengoc1.TabIndex = 14
        Me.txtTiengoc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(322, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Tổng tiền vốn"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(658, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Tổng tiền bán"
        '
        'txtTienban1
        '
        Me.txtTienban1.BackColor = System.Drawing.Color.White
        Me.txtTienban1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTienban1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTienban1.ForeColor = System.Drawing.Color.Blue
        Me.txtTienban1.Location = New System.Drawing.Point(753, 68)
        Me.txtTienban1.Name = "txtTienban1"
        Me.txtTienban1.ReadOnly = True
        Me.txtTienban1.Size = New System.Drawing.Size(169, 22)
        Me.txtTienban1.TabIndex = 16
        Me.txtTienban1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Exl1
        '
        Me.Exl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exl1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Exl1.Image = My.Resources.Resources.Excel
        Me.Exl1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Exl1.Location = New System.Drawing.Point(960, 57)
        Me.Exl1.Name = "Exl1"
        Me.Exl1.Size = New System.Drawing.Size(46, 42)
        Me.Exl1.TabIndex = 26
        Me.Exl1.TabStop = False
        Me.Exl1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Exl1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1014, 626)
        Me.SplitContainer1.SplitterDistance = 303
        Me.SplitContainer1.TabIndex = 28
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackgroundImage = My.Resources.Resources.bground
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DGV1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 113.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1012, 301)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.bground
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.lbMadon)
        Me.Panel1.Controls.Add(Me.cmbMadon)
        Me.Panel1.Controls.Add(Me.btnMoiNhap)
        Me.Panel1.Controls.Add(Me.dpickerFrom)
        Me.Panel1.Controls.Add(Me.Exl1)
        Me.Panel1.Controls.Add(Me.dpickerTo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtTiengoc1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtTienban1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1006, 107)
        Me.Panel1.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Brown
        Me.Label9.Location = New System.Drawing.Point(706, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(240, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "(Click chuột phải trên cột 'Số lượng nhập' để sửa)"
        '
        'lbMadon
        '
        Me.lbMadon.AutoSize = True
        Me.lbMadon.Location = New System.Drawing.Point(3, 54)
        Me.lbMadon.Name = "lbMadon"
        Me.lbMadon.Size = New System.Drawing.Size(137, 13)
        Me.lbMadon.TabIndex = 28
        Me.lbMadon.Text = "Xem theo mã đơn nhập mới"
        Me.lbMadon.Visible = False
        '
        'cmbMadon
        '
        Me.cmbMadon.FormattingEnabled = True
        Me.cmbMadon.Location = New System.Drawing.Point(3, 70)
        Me.cmbMadon.Name = "cmbMadon"
        Me.cmbMadon.Size = New System.Drawing.Size(239, 21)
        Me.cmbMadon.TabIndex = 27
        Me.cmbMadon.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackgroundImage = My.Resources.Resources.bground
        Me.TableLayoutPanel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.DGV2, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1012, 317)
        Me.TableLayoutPanel2.TabIndex = 30
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.bground
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.chkGiamsoluong)
        Me.Panel2.Controls.Add(Me.lbGiamsoluong)
        Me.Panel2.Controls.Add(Me.Exl2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtTienban2)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtTiengoc2)
        Me.Panel2.Controls.Add(Me.btnThemSL)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1006, 72)
        Me.Panel2.TabIndex = 0
        '
        'Exl2
        '
        Me.Exl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exl2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Exl2.Image = My.Resources.Resources.Excel
        Me.Exl2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Exl2.Location = New System.Drawing.Point(960, 10)
        Me.Exl2.Name = "Exl2"
        Me.Exl2.Size = New System.Drawing.Size(46, 42)
        Me.Exl2.TabIndex = 31
        Me.Exl2.TabStop = False
        Me.Exl2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Exl2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(658, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 16)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Tổng tiền bán"
        '
        'txtTienban2
        '
        Me.txtTienban2.BackColor = System.Drawing.Color.White
        Me.txtTienban2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTienban2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTienban2.ForeColor = System.Drawing.Color.Fuchsia
        Me.txtTienban2.Location = New System.Drawing.Point(753, 23)
        Me.txtTienban2.Name = "txtTienban2"
        Me.txtTienban2.ReadOnly = True
        Me.txtTienban2.Size = New System.Drawing.Size(169, 22)
        Me.txtTienban2.TabIndex = 29
        Me.txtTienban2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(322, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 16)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Tổng tiền vốn"
        '
        'txtTiengoc2
        '
        Me.txtTiengoc2.BackColor = System.Drawing.Color.White
        Me.txtTiengoc2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTiengoc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTiengoc2.ForeColor = System.Drawing.Color.Fuchsia
        Me.txtTiengoc2.Location = New System.Drawing.Point(417, 23)
        Me.txtTiengoc2.Name = "txtTiengoc2"
        Me.txtTiengoc2.ReadOnly = True
        Me.txtTiengoc2.Size = New System.Drawing.Size(169, 22)
        Me.txtTiengoc2.TabIndex = 27
        Me.txtTiengoc2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnThemSL
        '
        Me.btnThemSL.BackgroundImage = My.Resources.Resources.bground
        Me.btnThemSL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnThemSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThemSL.ForeColor = System.Drawing.Color.Fuchsia
        Me.btnThemSL.Location = New System.Drawing.Point(3, 18)
        Me.btnThemSL.Name = "btnThemSL"
        Me.btnThemSL.Size = New System.Drawing.Size(239, 27)
        Me.btnThemSL.TabIndex = 26
        Me.btnThemSL.Text = "Thống kê mặt hàng thêm số lượng"
        Me.btnThemSL.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = My.Resources.Resources.bground
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 254)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1006, 60)
        Me.Panel3.TabIndex = 29
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.import_icon
        Me.PictureBox1.Location = New System.Drawing.Point(8, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtTienban)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtTiengoc)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(311, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(634, 49)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cộng tổng: mới nhập + thêm số lượng"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(353, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 16)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Tổng tiền bán"
        '
        'txtTienban
        '
        Me.txtTienban.BackColor = System.Drawing.Color.White
        Me.txtTienban.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTienban.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTienban.ForeColor = System.Drawing.Color.BlueViolet
        Me.txtTienban.Location = New System.Drawing.Point(445, 19)
        Me.txtTienban.Name = "txtTienban"
        Me.txtTienban.ReadOnly = True
        Me.txtTienban.Size = New System.Drawing.Size(169, 22)
        Me.txtTienban.TabIndex = 22
        Me.txtTienban.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 16)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Tổng tiền vốn"
        '
        'txtTiengoc
        '
        Me.txtTiengoc.BackColor = System.Drawing.Color.White
        Me.txtTiengoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTiengoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTiengoc.ForeColor = System.Drawing.Color.BlueViolet
        Me.txtTiengoc.Location = New System.Drawing.Point(109, 19)
        Me.txtTiengoc.Name = "txtTiengoc"
        Me.txtTiengoc.ReadOnly = True
        Me.txtTiengoc.Size = New System.Drawing.Size(169, 22)
        Me.txtTiengoc.TabIndex = 20
        Me.txtTiengoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbGiamsoluong
        '
        Me.lbGiamsoluong.AutoSize = True
        Me.lbGiamsoluong.BackColor = System.Drawing.Color.Transparent
        Me.lbGiamsoluong.ForeColor = System.Drawing.Color.Red
        Me.lbGiamsoluong.Location = New System.Drawing.Point(1, 51)
        Me.lbGiamsoluong.Name = "lbGiamsoluong"
        Me.lbGiamsoluong.Size = New System.Drawing.Size(413, 13)
        Me.lbGiamsoluong.TabIndex = 32
        Me.lbGiamsoluong.Text = "Có một số thuốc/vật tư số lượng thêm < 0 do người dùng sửa giảm số lượng.Tùy chọn" & _
            ":"
        Me.lbGiamsoluong.Visible = False
        '
        'chkGiamsoluong
        '
        Me.chkGiamsoluong.AutoSize = True
        Me.chkGiamsoluong.BackColor = System.Drawing.Color.Transparent
        Me.chkGiamsoluong.ForeColor = System.Drawing.Color.Red
        Me.chkGiamsoluong.Location = New System.Drawing.Point(417, 50)
        Me.chkGiamsoluong.Name = "chkGiamsoluong"
        Me.chkGiamsoluong.Size = New System.Drawing.Size(188, 17)
        Me.chkGiamsoluong.TabIndex = 33
        Me.chkGiamsoluong.Text = "Không tính vào tiền vốn , tiền bán"
        Me.chkGiamsoluong.UseVisualStyleBackColor = False
        Me.chkGiamsoluong.Visible = False
        '
        'ThongKeNhapKho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 626)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ThongKeNhapKho"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thống kê nhập kho"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents DGV2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnMoiNhap As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dpickerTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpickerFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTiengoc1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTienban1 As System.Windows.Forms.TextBox
    Friend WithEvents Exl1 As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Exl2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTienban2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTiengoc2 As System.Windows.Forms.TextBox
    Friend WithEvents btnThemSL As System.Windows.Forms.Button
    Friend WithEvents txtTiengoc As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTienban As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbMadon As System.Windows.Forms.ComboBox
    Friend WithEvents lbMadon As System.Windows.Forms.Label
    Friend WithEvents ngaythem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mathuocthem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ten_hluongthem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donvithem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giagocthem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giabanthem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents handungthem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soluongthem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nguoithem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ngaynhap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mathuoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ten_hluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donvi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giagoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giaban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents handung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents slnhap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nguoinhap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thongtin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbGiamsoluong As System.Windows.Forms.Label
    Friend WithEvents chkGiamsoluong As System.Windows.Forms.CheckBox
End Class
