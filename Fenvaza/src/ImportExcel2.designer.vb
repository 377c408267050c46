<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportExcel2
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
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportExcel2))
        Me.DGView = New SafeDataDridView()
        Me.check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.status = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ten_hluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.handung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giagoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dongia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ten_hluong_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.solo_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.donvi_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.handung_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tonkho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.thaydoi = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer0 = New System.Windows.Forms.Timer(Me.components)
        Me.DtsImport = New dtsImport()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnXemxet = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnDelAll = New System.Windows.Forms.Button()
        Me.btnDelBad = New System.Windows.Forms.Button()
        Me.btnDelSelected = New System.Windows.Forms.Button()
        Me.CheckAll = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnKhoa = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lbTT = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnToData = New System.Windows.Forms.Button()
        Me.txtfile = New System.Windows.Forms.TextBox()
        Me.btnFile = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        CType(Me.DGView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DtsImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGView
        '
        Me.DGView.AllowUserToAddRows = False
        Me.DGView.AllowUserToDeleteRows = False
        Me.DGView.AllowUserToResizeRows = False
        Me.DGView.BackgroundColor = System.Drawing.Color.White
        Me.DGView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.check, Me.status, Me.ten_hluong, Me.soluong, Me.handung, Me.giagoc, Me.dongia, Me.ten_hluong_them, Me.solo_them, Me.donvi_them, Me.handung_them, Me.tonkho, Me.c, Me.thaydoi})
        Me.DGView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGView.Location = New System.Drawing.Point(3, 133)
        Me.DGView.MultiSelect = False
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
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.status.DefaultCellStyle = DataGridViewCellStyle18
        Me.status.HeaderText = "Status"
        Me.status.Name = "status"
        Me.status.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.status.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.status.Visible = False
        Me.status.Width = 50
        '
        'ten_hluong
        '
        Me.ten_hluong.DataPropertyName = "ten_hluong"
        Me.ten_hluong.HeaderText = "Tên, hàm lượng"
        Me.ten_hluong.Name = "ten_hluong"
        Me.ten_hluong.Width = 120
        '
        'soluong
        '
        Me.soluong.DataPropertyName = "soluong"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Fuchsia
        Me.soluong.DefaultCellStyle = DataGridViewCellStyle19
        Me.soluong.HeaderText = "Số lượng"
        Me.soluong.Name = "soluong"
        Me.soluong.Width = 75
        '
        'handung
        '
        Me.handung.DataPropertyName = "handung"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "dd/MM/yyyy"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.handung.DefaultCellStyle = DataGridViewCellStyle20
        Me.handung.HeaderText = "Hạn dùng"
        Me.handung.Name = "handung"
        Me.handung.Width = 80
        '
        'giagoc
        '
        Me.giagoc.DataPropertyName = "giagoc"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N0"
        Me.giagoc.DefaultCellStyle = DataGridViewCellStyle21
        Me.giagoc.HeaderText = "Giá gốc"
        Me.giagoc.Name = "giagoc"
        Me.giagoc.Width = 77
        '
        'dongia
        '
        Me.dongia.DataPropertyName = "dongia"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N0"
        Me.dongia.DefaultCellStyle = DataGridViewCellStyle22
        Me.dongia.HeaderText = "Giá bán"
        Me.dongia.Name = "dongia"
        Me.dongia.Width = 78
        '
        'ten_hluong_them
        '
        Me.ten_hluong_them.DataPropertyName = "ten_hluong_them"
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ten_hluong_them.DefaultCellStyle = DataGridViewCellStyle23
        Me.ten_hluong_them.HeaderText = "Thêm vào mặt hàng"
        Me.ten_hluong_them.Name = "ten_hluong_them"
        Me.ten_hluong_them.ReadOnly = True
        Me.ten_hluong_them.Visible = False
        Me.ten_hluong_them.Width = 120
        '
        'solo_them
        '
        Me.solo_them.DataPropertyName = "solo_them"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.solo_them.DefaultCellStyle = DataGridViewCellStyle24
        Me.solo_them.HeaderText = "Số lô"
        Me.solo_them.Name = "solo_them"
        Me.solo_them.ReadOnly = True
        Me.solo_them.Visible = False
        Me.solo_them.Width = 70
        '
        'donvi_them
        '
        Me.donvi_them.DataPropertyName = "donvi_them"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.donvi_them.DefaultCellStyle = DataGridViewCellStyle25
        Me.donvi_them.HeaderText = "Đơn vị"
        Me.donvi_them.Name = "donvi_them"
        Me.donvi_them.ReadOnly = True
        Me.donvi_them.Visible = False
        Me.donvi_them.Width = 65
        '
        'handung_them
        '
        Me.handung_them.DataPropertyName = "handung_them"
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle26.Format = "yyyy-MM-dd"
        Me.handung_them.DefaultCellStyle = DataGridViewCellStyle26
        Me.handung_them.HeaderText = "Hạn dùng"
        Me.handung_them.Name = "handung_them"
        Me.handung_them.ReadOnly = True
        Me.handung_them.Visible = False
        Me.handung_them.Width = 80
        '
        'tonkho
        '
        Me.tonkho.DataPropertyName = "tonkho"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tonkho.DefaultCellStyle = DataGridViewCellStyle27
        Me.tonkho.HeaderText = "Tồn kho"
        Me.tonkho.Name = "tonkho"
        Me.tonkho.ReadOnly = True
        Me.tonkho.Visible = False
        Me.tonkho.Width = 65
        '
        'c
        '
        Me.c.DataPropertyName = "c"
        Me.c.HeaderText = "c"
        Me.c.Name = "c"
        Me.c.ReadOnly = True
        Me.c.Visible = False
        '
        'thaydoi
        '
        Me.thaydoi.DataPropertyName = "thaydoi"
        Me.thaydoi.HeaderText = ""
        Me.thaydoi.Name = "thaydoi"
        Me.thaydoi.Text = ""
        Me.thaydoi.Visible = False
        Me.thaydoi.Width = 30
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
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.bground
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.btnXemxet)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnFind)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.btnDelAll)
        Me.Panel1.Controls.Add(Me.btnDelBad)
        Me.Panel1.Controls.Add(Me.btnDelSelected)
        Me.Panel1.Controls.Add(Me.CheckAll)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(965, 124)
        Me.Panel1.TabIndex = 2
        '
        'btnXemxet
        '
        Me.btnXemxet.Location = New System.Drawing.Point(552, 64)
        Me.btnXemxet.Name = "btnXemxet"
        Me.btnXemxet.Size = New System.Drawing.Size(122, 23)
        Me.btnXemxet.TabIndex = 12
        Me.btnXemxet.TabStop = False
        Me.btnXemxet.Tag = "Xem xét"
        Me.btnXemxet.Text = "Xem xét"
        Me.btnXemxet.UseVisualStyleBackColor = True
        Me.btnXemxet.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Fuchsia
        Me.TextBox2.Location = New System.Drawing.Point(400, 16)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(421, 47)
        Me.TextBox2.TabIndex = 11
        Me.TextBox2.TabStop = False
        Me.TextBox2.Tag = resources.GetString("TextBox2.Tag")
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        Me.TextBox2.Visible = False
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
        Me.btnFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFind.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFind.Image = My.Resources.Resources._3
        Me.btnFind.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFind.Location = New System.Drawing.Point(163, 9)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(146, 40)
        Me.btnFind.TabIndex = 9
        Me.btnFind.TabStop = False
        Me.btnFind.Text = "Đi đến dòng ""Bad"" đầu tiên"
        Me.btnFind.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.Excel2
        Me.PictureBox1.Location = New System.Drawing.Point(9, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(80, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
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
        Me.btnDelBad.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelBad.ForeColor = System.Drawing.Color.Crimson
        Me.btnDelBad.Image = My.Resources.Resources._2
        Me.btnDelBad.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelBad.Location = New System.Drawing.Point(242, 55)
        Me.btnDelBad.Name = "btnDelBad"
        Me.btnDelBad.Size = New System.Drawing.Size(113, 45)
        Me.btnDelBad.TabIndex = 4
        Me.btnDelBad.TabStop = False
        Me.btnDelBad.Text = "Xóa hết dòng ""Bad"""
        Me.btnDelBad.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelBad.UseVisualStyleBackColor = True
        '
        'btnDelSelected
        '
        Me.btnDelSelected.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelSelected.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelSelected.Image = My.Resources.Resources._1
        Me.btnDelSelected.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelSelected.Location = New System.Drawing.Point(123, 55)
        Me.btnDelSelected.Name = "btnDelSelected"
        Me.btnDelSelected.Size = New System.Drawing.Size(113, 45)
        Me.btnDelSelected.TabIndex = 3
        Me.btnDelSelected.TabStop = False
        Me.btnDelSelected.Text = "Xóa dòng được chọn"
        Me.btnDelSelected.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelSelected.UseVisualStyleBackColor = True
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
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.bground
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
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
        Me.TextBox1.Text = "Nững dòng ""Bad"" là dòng có dữ liệu sai. Hãy xóa hoặc sửa dữ liệu ở bảng trên và cli" & _
            "ck lại vào 'Kiểm tra dữ liệu' cho đến khi dữ liệu chuẩn 100%.  Có thể click nút " & _
            "'Bad' để xem cần sửa cột nào."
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
        'ImportExcel2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(971, 594)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ImportExcel2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thêm số lượng từ file Excel"
        CType(Me.DGView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DtsImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnDelBad As System.Windows.Forms.Button
    Friend WithEvents btnDelSelected As System.Windows.Forms.Button
    Friend WithEvents btnDelAll As System.Windows.Forms.Button
    Friend WithEvents btnFile As System.Windows.Forms.Button
    Friend WithEvents txtfile As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnToData As System.Windows.Forms.Button
    Friend WithEvents btnCheck As System.Windows.Forms.Button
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
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents DtsImport As dtsImport
    Friend WithEvents btnXemxet As System.Windows.Forms.Button

    Friend WithEvents check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents status As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ten_hluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents handung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giagoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dongia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ten_hluong_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donvi_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents handung_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tonkho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thaydoi As System.Windows.Forms.DataGridViewButtonColumn
    Private WithEvents DGView As SafeDataDridView
End Class
