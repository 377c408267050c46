<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportExcel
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportExcel))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.DGView = New Global.Fenvaza.SafeDataDridView
        Me.check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.status = New System.Windows.Forms.DataGridViewButtonColumn
        Me.mathuoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ten_hluong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.thanhphan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.solo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nhom_ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nhom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.donvi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.soluong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.handung = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.giagoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dongia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.quycach = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sodangky = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nhacungcap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nhasanxuat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnNogroup = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnFind = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnDelAll = New System.Windows.Forms.Button
        Me.btnDelBad = New System.Windows.Forms.Button
        Me.btnDelSelected = New System.Windows.Forms.Button
        Me.cbNhom = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckAll = New System.Windows.Forms.CheckBox
        Me.lbNogroup = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMadon = New System.Windows.Forms.TextBox
        Me.btnKhoa = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.lbTT = New System.Windows.Forms.Label
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.btnCheck = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.btnToData = New System.Windows.Forms.Button
        Me.txtfile = New System.Windows.Forms.TextBox
        Me.btnFile = New System.Windows.Forms.Button
        Me.btnLoad = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer0 = New System.Windows.Forms.Timer(Me.components)
        Me.DtsImport = New Global.Fenvaza.dtsImport
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DGView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.DtsImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DGView, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(971, 594)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'DGView
        '
        Me.DGView.AllowUserToAddRows = False
        Me.DGView.AllowUserToDeleteRows = False
        Me.DGView.AllowUserToResizeRows = False
        Me.DGView.BackgroundColor = System.Drawing.Color.White
        Me.DGView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.check, Me.status, Me.mathuoc, Me.ten_hluong, Me.thanhphan, Me.solo, Me.nhom_, Me.nhom, Me.donvi, Me.soluong, Me.handung, Me.giagoc, Me.dongia, Me.quycach, Me.sodangky, Me.nhacungcap, Me.nhasanxuat, Me.c})
        Me.DGView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGView.Location = New System.Drawing.Point(3, 133)
        Me.DGView.Name = "DGView"
        Me.DGView.RowHeadersVisible = False
        Me.DGView.RowHeadersWidth = 15
        Me.DGView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGView.Size = New System.Drawing.Size(965, 338)
        Me.DGView.TabIndex = 0
        Me.DGView.TabStop = False
        '
        'check
        '
        Me.check.DataPropertyName = "check"
        Me.check.Frozen = True
        Me.check.HeaderText = ""
        Me.check.Name = "check"
        Me.check.Width = 30
        '
        'status
        '
        Me.status.DataPropertyName = "status"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.status.DefaultCellStyle = DataGridViewCellStyle1
        Me.status.HeaderText = "Status"
        Me.status.Name = "status"
        Me.status.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.status.Visible = False
        Me.status.Width = 50
        '
        'mathuoc
        '
        Me.mathuoc.DataPropertyName = "mathuoc"
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mathuoc.DefaultCellStyle = DataGridViewCellStyle4
        Me.mathuoc.HeaderText = "Mã Thuốc"
        Me.mathuoc.Name = "mathuoc"
        Me.mathuoc.ReadOnly = True
        Me.mathuoc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.mathuoc.Visible = False
        Me.mathuoc.Width = 85
        '
        'ten_hluong
        '
        Me.ten_hluong.DataPropertyName = "ten_hluong"
        Me.ten_hluong.HeaderText = "Tên, hàm lượng"
        Me.ten_hluong.Name = "ten_hluong"
        Me.ten_hluong.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ten_hluong.Width = 120
        '
        'thanhphan
        '
        Me.thanhphan.DataPropertyName = "thanhphan"
        Me.thanhphan.HeaderText = "Thành phần"
        Me.thanhphan.Name = "thanhphan"
        Me.thanhphan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'solo
        '
        Me.solo.DataPropertyName = "solo"
        Me.solo.HeaderText = "Số lô"
        Me.solo.Name = "solo"
        Me.solo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.solo.Width = 75
        '
        'nhom_
        '
        Me.nhom_.DataPropertyName = "nhom_"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Fuchsia
        Me.nhom_.DefaultCellStyle = DataGridViewCellStyle7
        Me.nhom_.HeaderText = "Nhóm"
        Me.nhom_.Name = "nhom_"
        Me.nhom_.ReadOnly = True
        Me.nhom_.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.nhom_.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nhom_.Visible = False
        Me.nhom_.Width = 105
        '
        'nhom
        '
        Me.nhom.DataPropertyName = "nhom"
        Me.nhom.HeaderText = "Nhóm thực"
        Me.nhom.Name = "nhom"
        Me.nhom.ReadOnly = True
        Me.nhom.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nhom.Visible = False
        '
        'donvi
        '
        Me.donvi.DataPropertyName = "donvi"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.donvi.DefaultCellStyle = DataGridViewCellStyle6
        Me.donvi.HeaderText = "Đơn vị"
        Me.donvi.Name = "donvi"
        Me.donvi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.donvi.Width = 70
        '
        'soluong
        '
        Me.soluong.DataPropertyName = "soluong"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.soluong.DefaultCellStyle = DataGridViewCellStyle8
        Me.soluong.HeaderText = "Số lượng"
        Me.soluong.Name = "soluong"
        Me.soluong.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.soluong.Width = 75
        '
        'handung
        '
        Me.handung.DataPropertyName = "handung"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.handung.DefaultCellStyle = DataGridViewCellStyle5
        Me.handung.HeaderText = "Hạn dùng"
        Me.handung.Name = "handung"
        Me.handung.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.handung.Width = 80
        '
        'giagoc
        '
        Me.giagoc.DataPropertyName = "giagoc"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.giagoc.DefaultCellStyle = DataGridViewCellStyle9
        Me.giagoc.HeaderText = "Giá gốc"
        Me.giagoc.Name = "giagoc"
        Me.giagoc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.giagoc.Width = 77
        '
        'dongia
        '
        Me.dongia.DataPropertyName = "dongia"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dongia.DefaultCellStyle = DataGridViewCellStyle2
        Me.dongia.HeaderText = "Giá bán"
        Me.dongia.Name = "dongia"
        Me.dongia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dongia.Width = 78
        '
        'quycach
        '
        Me.quycach.DataPropertyName = "quycach"
        Me.quycach.HeaderText = "Quy cách"
        Me.quycach.Name = "quycach"
        Me.quycach.Visible = False
        Me.quycach.Width = 78
        '
        'sodangky
        '
        Me.sodangky.DataPropertyName = "sodangky"
        Me.sodangky.HeaderText = "Số đk"
        Me.sodangky.Name = "sodangky"
        Me.sodangky.Visible = False
        Me.sodangky.Width = 75
        '
        'nhacungcap
        '
        Me.nhacungcap.DataPropertyName = "nhacungcap"
        Me.nhacungcap.HeaderText = "Nhà c\cấp"
        Me.nhacungcap.Name = "nhacungcap"
        Me.nhacungcap.Visible = False
        Me.nhacungcap.Width = 85
        '
        'nhasanxuat
        '
        Me.nhasanxuat.DataPropertyName = "nhasanxuat"
        Me.nhasanxuat.HeaderText = "Nhà s\xuất"
        Me.nhasanxuat.Name = "nhasanxuat"
        Me.nhasanxuat.Visible = False
        Me.nhasanxuat.Width = 85
        '
        'c
        '
        Me.c.DataPropertyName = "c"
        Me.c.HeaderText = "c"
        Me.c.Name = "c"
        Me.c.ReadOnly = True
        Me.c.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.bground
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.btnNogroup)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnFind)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.btnApply)
        Me.Panel1.Controls.Add(Me.btnDelAll)
        Me.Panel1.Controls.Add(Me.btnDelBad)
        Me.Panel1.Controls.Add(Me.btnDelSelected)
        Me.Panel1.Controls.Add(Me.cbNhom)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.CheckAll)
        Me.Panel1.Controls.Add(Me.lbNogroup)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(965, 124)
        Me.Panel1.TabIndex = 2
        '
        'btnNogroup
        '
        Me.btnNogroup.BackColor = System.Drawing.Color.White
        Me.btnNogroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNogroup.ForeColor = System.Drawing.Color.Fuchsia
        Me.btnNogroup.Location = New System.Drawing.Point(379, 91)
        Me.btnNogroup.Name = "btnNogroup"
        Me.btnNogroup.Size = New System.Drawing.Size(36, 17)
        Me.btnNogroup.TabIndex = 12
        Me.btnNogroup.Text = "Xem"
        Me.btnNogroup.UseVisualStyleBackColor = False
        Me.btnNogroup.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(512, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(450, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "*Lưu ý: riêng ở phần này, hạn dùng sẽ được chuyển thành năm-tháng-ngày, ví dụ:2018" & _
            "-12-31"
        '
        'btnFind
        '
        Me.btnFind.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFind.Image = My.Resources.Resources._3
        Me.btnFind.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFind.Location = New System.Drawing.Point(450, 55)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(148, 42)
        Me.btnFind.TabIndex = 9
        Me.btnFind.TabStop = False
        Me.btnFind.Text = "Đi đến dòng ""Bad"" đầu tiên"
        Me.btnFind.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.CapSuleIcon1
        Me.PictureBox2.Location = New System.Drawing.Point(235, 68)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Excel
        Me.PictureBox1.Location = New System.Drawing.Point(9, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(259, 67)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 6
        Me.btnApply.TabStop = False
        Me.btnApply.Text = "Gán nhóm"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnDelAll
        '
        Me.btnDelAll.BackgroundImage = My.Resources.Resources.bground
        Me.btnDelAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelAll.ForeColor = System.Drawing.Color.Red
        Me.btnDelAll.Location = New System.Drawing.Point(847, 17)
        Me.btnDelAll.Name = "btnDelAll"
        Me.btnDelAll.Size = New System.Drawing.Size(75, 67)
        Me.btnDelAll.TabIndex = 5
        Me.btnDelAll.TabStop = False
        Me.btnDelAll.Text = "Xóa toàn bộ để nạp lại file Excel"
        Me.btnDelAll.UseVisualStyleBackColor = True
        '
        'btnDelBad
        '
        Me.btnDelBad.ForeColor = System.Drawing.Color.Fuchsia
        Me.btnDelBad.Image = My.Resources.Resources._2
        Me.btnDelBad.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelBad.Location = New System.Drawing.Point(698, 28)
        Me.btnDelBad.Name = "btnDelBad"
        Me.btnDelBad.Size = New System.Drawing.Size(113, 44)
        Me.btnDelBad.TabIndex = 4
        Me.btnDelBad.TabStop = False
        Me.btnDelBad.Text = "Xóa hết dòng ""Bad"""
        Me.btnDelBad.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelBad.UseVisualStyleBackColor = True
        '
        'btnDelSelected
        '
        Me.btnDelSelected.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelSelected.Image = My.Resources.Resources._1
        Me.btnDelSelected.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelSelected.Location = New System.Drawing.Point(450, 11)
        Me.btnDelSelected.Name = "btnDelSelected"
        Me.btnDelSelected.Size = New System.Drawing.Size(148, 42)
        Me.btnDelSelected.TabIndex = 3
        Me.btnDelSelected.TabStop = False
        Me.btnDelSelected.Text = "Xóa dòng được chọn"
        Me.btnDelSelected.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelSelected.UseVisualStyleBackColor = True
        '
        'cbNhom
        '
        Me.cbNhom.FormattingEnabled = True
        Me.cbNhom.Location = New System.Drawing.Point(220, 37)
        Me.cbNhom.Name = "cbNhom"
        Me.cbNhom.Size = New System.Drawing.Size(152, 21)
        Me.cbNhom.Sorted = True
        Me.cbNhom.TabIndex = 2
        Me.cbNhom.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label1.Location = New System.Drawing.Point(220, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Gán nhóm cho mục được chọn"
        '
        'CheckAll
        '
        Me.CheckAll.AutoSize = True
        Me.CheckAll.BackColor = System.Drawing.Color.Transparent
        Me.CheckAll.ForeColor = System.Drawing.Color.Blue
        Me.CheckAll.Location = New System.Drawing.Point(9, 104)
        Me.CheckAll.Name = "CheckAll"
        Me.CheckAll.Size = New System.Drawing.Size(90, 17)
        Me.CheckAll.TabIndex = 0
        Me.CheckAll.TabStop = False
        Me.CheckAll.Text = "Chọn toàn bộ"
        Me.CheckAll.UseVisualStyleBackColor = False
        '
        'lbNogroup
        '
        Me.lbNogroup.AutoSize = True
        Me.lbNogroup.BackColor = System.Drawing.Color.White
        Me.lbNogroup.ForeColor = System.Drawing.Color.Fuchsia
        Me.lbNogroup.Location = New System.Drawing.Point(199, 93)
        Me.lbNogroup.Name = "lbNogroup"
        Me.lbNogroup.Size = New System.Drawing.Size(183, 13)
        Me.lbNogroup.TabIndex = 11
        Me.lbNogroup.Text = "*Có một số nhóm không có trong kho"
        Me.lbNogroup.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.bground
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtMadon)
        Me.Panel2.Controls.Add(Me.btnKhoa)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.lbTT)
        Me.Panel2.Controls.Add(Me.ProgressBar2)
        Me.Panel2.Controls.Add(Me.btnCheck)
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Me.btnToData)
        Me.Panel2.Controls.Add(Me.txtfile)
        Me.Panel2.Controls.Add(Me.btnFile)
        Me.Panel2.Controls.Add(Me.btnLoad)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 477)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(965, 114)
        Me.Panel2.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(408, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(281, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "(Nếu để trống, mã đơn sẽ tạo tự động khi kiểm tra dữ liệu)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(182, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Mã đơn nhập:"
        '
        'txtMadon
        '
        Me.txtMadon.Location = New System.Drawing.Point(277, 3)
        Me.txtMadon.Name = "txtMadon"
        Me.txtMadon.Size = New System.Drawing.Size(123, 20)
        Me.txtMadon.TabIndex = 13
        '
        'btnKhoa
        '
        Me.btnKhoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKhoa.ForeColor = System.Drawing.Color.Fuchsia
        Me.btnKhoa.Location = New System.Drawing.Point(868, 0)
        Me.btnKhoa.Name = "btnKhoa"
        Me.btnKhoa.Size = New System.Drawing.Size(95, 20)
        Me.btnKhoa.TabIndex = 12
        Me.btnKhoa.TabStop = False
        Me.btnKhoa.Text = "Mở khóa để sửa"
        Me.btnKhoa.UseVisualStyleBackColor = True
        Me.btnKhoa.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Image = My.Resources.Resources.images1
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(12, 66)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 39)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Hướng dẫn"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(552, 71)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(398, 43)
        Me.TextBox1.TabIndex = 10
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "Nững dòng ""Bad"" là dòng có dữ liệu sai. Hãy xóa hoặc sửa dữ liệu ở bảng trên và cl" & _
            "ick lại vào 'Kiểm tra dữ liệu' cho đến khi dữ liệu chuẩn 100%.  Có thể click nút 'B" & _
            "ad' để xem cần sửa cột nào."
        Me.TextBox1.Visible = False
        '
        'lbTT
        '
        Me.lbTT.AutoSize = True
        Me.lbTT.BackColor = System.Drawing.Color.Transparent
        Me.lbTT.Location = New System.Drawing.Point(747, 55)
        Me.lbTT.Name = "lbTT"
        Me.lbTT.Size = New System.Drawing.Size(24, 13)
        Me.lbTT.TabIndex = 8
        Me.lbTT.Text = "0/0"
        Me.lbTT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(698, 31)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(123, 20)
        Me.ProgressBar2.TabIndex = 7
        '
        'btnCheck
        '
        Me.btnCheck.BackgroundImage = My.Resources.Resources.bground
        Me.btnCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCheck.Enabled = False
        Me.btnCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheck.Location = New System.Drawing.Point(552, 29)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(132, 25)
        Me.btnCheck.TabIndex = 3
        Me.btnCheck.Text = "Kiểm tra dữ liệu"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(414, 31)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(123, 20)
        Me.ProgressBar1.TabIndex = 6
        '
        'btnToData
        '
        Me.btnToData.BackgroundImage = My.Resources.Resources.bground
        Me.btnToData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnToData.Enabled = False
        Me.btnToData.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToData.Location = New System.Drawing.Point(835, 29)
        Me.btnToData.Name = "btnToData"
        Me.btnToData.Size = New System.Drawing.Size(115, 25)
        Me.btnToData.TabIndex = 4
        Me.btnToData.Text = "Nhập dữ liệu"
        Me.btnToData.UseVisualStyleBackColor = True
        '
        'txtfile
        '
        Me.txtfile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtfile.Location = New System.Drawing.Point(148, 31)
        Me.txtfile.Name = "txtfile"
        Me.txtfile.ReadOnly = True
        Me.txtfile.Size = New System.Drawing.Size(115, 20)
        Me.txtfile.TabIndex = 4
        '
        'btnFile
        '
        Me.btnFile.BackgroundImage = My.Resources.Resources.bground
        Me.btnFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFile.Location = New System.Drawing.Point(12, 29)
        Me.btnFile.Name = "btnFile"
        Me.btnFile.Size = New System.Drawing.Size(123, 25)
        Me.btnFile.TabIndex = 1
        Me.btnFile.Text = "Chọn file Excel"
        Me.btnFile.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.BackgroundImage = My.Resources.Resources.bground
        Me.btnLoad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoad.Enabled = False
        Me.btnLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoad.Location = New System.Drawing.Point(277, 29)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(123, 25)
        Me.btnLoad.TabIndex = 2
        Me.btnLoad.Text = "Nạp file Excel"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'Timer0
        '
        '
        'DtsImport
        '
        Me.DtsImport.DataSetName = "dtsImport"
        Me.DtsImport.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ImportExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(971, 594)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ImportExcel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nhập thuốc/vật tư mới từ file Excel"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DGView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DtsImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DtsImport As Global.Fenvaza.dtsImport
    Friend WithEvents CheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnDelBad As System.Windows.Forms.Button
    Friend WithEvents btnDelSelected As System.Windows.Forms.Button
    Friend WithEvents cbNhom As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnDelAll As System.Windows.Forms.Button
    Friend WithEvents btnFile As System.Windows.Forms.Button
    Friend WithEvents txtfile As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnToData As System.Windows.Forms.Button
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbTT As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnKhoa As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer0 As System.Windows.Forms.Timer
    Private WithEvents DGView As Global.Fenvaza.SafeDataDridView
    Friend WithEvents check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents status As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents mathuoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ten_hluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thanhphan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nhom_ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donvi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents handung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giagoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dongia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents quycach As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sodangky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nhacungcap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nhasanxuat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnNogroup As System.Windows.Forms.Button
    Friend WithEvents lbNogroup As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMadon As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
