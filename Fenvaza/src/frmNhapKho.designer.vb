Partial Class frmNhapKho
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNhapKho))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.menuSuaNhom = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.XoaNhom = New System.Windows.Forms.ToolStripMenuItem()
        Me.DoiTenNhom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThemNhom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer0 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.lbThuocVT = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.txtLook = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdbMa = New System.Windows.Forms.RadioButton()
        Me.rdbTen = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TbControl = New System.Windows.Forms.TabControl()
        Me.tabSua = New System.Windows.Forms.TabPage()
        Me.txtExtend = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtDoc = New System.Windows.Forms.TextBox()
        Me.txtDonvi = New System.Windows.Forms.ComboBox()
        Me.txtDongia = New System.Windows.Forms.TextBox()
        Me.cmbNhom = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.txtNhom = New System.Windows.Forms.TextBox()
        Me.cmdThemLo = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtGiagoc = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSoluong = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNgaynhap = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSolo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHandung = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtThanhphan = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTen_hluong = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMathuoc = New System.Windows.Forms.TextBox()
        Me.tabThem = New System.Windows.Forms.TabPage()
        Me.palThemthuoc = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtMadonnhap = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.newMathuoc = New System.Windows.Forms.TextBox()
        Me.newDoc = New System.Windows.Forms.TextBox()
        Me.newTen_hluong = New System.Windows.Forms.TextBox()
        Me.showTool = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.newDonvi = New System.Windows.Forms.ComboBox()
        Me.newThanhphan = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbNewNhom = New System.Windows.Forms.Label()
        Me.newHandung = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdNewThuoc = New System.Windows.Forms.Button()
        Me.newNhom = New System.Windows.Forms.TextBox()
        Me.newSolo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.newNgaynhap = New System.Windows.Forms.TextBox()
        Me.newDongia = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.newGiagoc = New System.Windows.Forms.TextBox()
        Me.newSoluong = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabXoa = New System.Windows.Forms.TabPage()
        Me.btnDelAll = New System.Windows.Forms.Button()
        Me.btnDelAllon = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.delSolo = New System.Windows.Forms.TextBox()
        Me.cmdXoa = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.delDel = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.delSoluong = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.delTen_hluong = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.delMathuoc = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.tabChuyen = New System.Windows.Forms.TabPage()
        Me.lbChonText = New System.Windows.Forms.Label()
        Me.cmbNhom2 = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btnMoveAll = New System.Windows.Forms.Button()
        Me.treeNhomThuoc = New System.Windows.Forms.TreeView()
        Me.dgvDSthuoc = New Global.Fenvaza.SafeDataDridView()
        Me.chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.mathuoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ten_hluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.thanhphan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.handung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.solo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ngaynhap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quycach = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.donvi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giagoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dongia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nhom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sodangky = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nhacungcap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nhasanxuat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnUpDown = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TimerX = New System.Windows.Forms.Timer(Me.components)
        Me.menuSuaNhom.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TbControl.SuspendLayout()
        Me.tabSua.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.tabThem.SuspendLayout()
        Me.palThemthuoc.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.tabXoa.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tabChuyen.SuspendLayout()
        CType(Me.dgvDSthuoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuSuaNhom
        '
        Me.menuSuaNhom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XoaNhom, Me.DoiTenNhom, Me.ThemNhom})
        Me.menuSuaNhom.Name = "menuSuaNhom"
        Me.menuSuaNhom.Size = New System.Drawing.Size(148, 70)
        '
        'XoaNhom
        '
        Me.XoaNhom.Name = "XoaNhom"
        Me.XoaNhom.Size = New System.Drawing.Size(147, 22)
        Me.XoaNhom.Text = "Xóa nhóm"
        '
        'DoiTenNhom
        '
        Me.DoiTenNhom.Name = "DoiTenNhom"
        Me.DoiTenNhom.Size = New System.Drawing.Size(147, 22)
        Me.DoiTenNhom.Text = "Đổi tên nhóm"
        '
        'ThemNhom
        '
        Me.ThemNhom.Name = "ThemNhom"
        Me.ThemNhom.Size = New System.Drawing.Size(147, 22)
        Me.ThemNhom.Text = "Thêm nhóm"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "CapSuleIcon.png")
        Me.ImageList1.Images.SetKeyName(1, "node.png")
        Me.ImageList1.Images.SetKeyName(2, "nodx.png")
        Me.ImageList1.Images.SetKeyName(3, "lich.png")
        Me.ImageList1.Images.SetKeyName(4, "pill1.png")
        Me.ImageList1.Images.SetKeyName(5, "pill1sel.png")
        Me.ImageList1.Images.SetKeyName(6, "nsx.png")
        Me.ImageList1.Images.SetKeyName(7, "ncc.png")
        Me.ImageList1.Images.SetKeyName(8, "md.png")
        '
        'Timer0
        '
        Me.Timer0.Enabled = True
        '
        'btnRefresh
        '
        Me.btnRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRefresh.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.Fuchsia
        Me.btnRefresh.Image = My.Resources.Resources.refresh2
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(657, 0)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(103, 24)
        Me.btnRefresh.TabIndex = 5
        Me.btnRefresh.TabStop = False
        Me.btnRefresh.Text = "Làm mới dữ liệu"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ForeColor = System.Drawing.Color.Red
        Me.CheckBox1.Location = New System.Drawing.Point(100, 6)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Chọn tất cả"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'lbThuocVT
        '
        Me.lbThuocVT.AutoSize = True
        Me.lbThuocVT.BackColor = System.Drawing.Color.Transparent
        Me.lbThuocVT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbThuocVT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbThuocVT.Location = New System.Drawing.Point(0, 4)
        Me.lbThuocVT.Name = "lbThuocVT"
        Me.lbThuocVT.Size = New System.Drawing.Size(93, 17)
        Me.lbThuocVT.TabIndex = 4
        Me.lbThuocVT.Text = "Thuốc/Vật tư:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 381)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(244, 60)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ListBox1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtLook, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(238, 38)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(232, 26)
        Me.Button1.TabIndex = 3
        Me.Button1.TabStop = False
        Me.Button1.Text = "Tìm kiếm nhanh"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(3, 88)
        ' At least one item high: Mono's ListBox fails to select an item while lower than one item.
        Me.ListBox1.MinimumSize = New System.Drawing.Size(0, 20)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(232, 4)
        Me.ListBox1.TabIndex = 4
        Me.ListBox1.Tag = """noend"""
        '
        'txtLook
        '
        Me.txtLook.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtLook.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLook.Location = New System.Drawing.Point(3, 61)
        Me.txtLook.Name = "txtLook"
        Me.txtLook.Size = New System.Drawing.Size(232, 21)
        Me.txtLook.TabIndex = 2
        Me.txtLook.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdbMa)
        Me.Panel2.Controls.Add(Me.rdbTen)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 35)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(232, 20)
        Me.Panel2.TabIndex = 5
        '
        'rdbMa
        '
        Me.rdbMa.AutoSize = True
        Me.rdbMa.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbMa.Location = New System.Drawing.Point(147, 3)
        Me.rdbMa.Name = "rdbMa"
        Me.rdbMa.Size = New System.Drawing.Size(54, 16)
        Me.rdbMa.TabIndex = 2
        Me.rdbMa.Text = "Tìm Mã"
        Me.rdbMa.UseVisualStyleBackColor = True
        '
        'rdbTen
        '
        Me.rdbTen.AutoSize = True
        Me.rdbTen.Checked = True
        Me.rdbTen.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbTen.Location = New System.Drawing.Point(3, 3)
        Me.rdbTen.Name = "rdbTen"
        Me.rdbTen.Size = New System.Drawing.Size(55, 16)
        Me.rdbTen.TabIndex = 1
        Me.rdbTen.TabStop = True
        Me.rdbTen.Text = "Tìm Tên"
        Me.rdbTen.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Red
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(126, 9)
        Me.Label32.TabIndex = 5
        Me.Label32.Text = "*Click phải chuột để thêm/sửa nhóm"
        '
        'TbControl
        '
        Me.TbControl.Controls.Add(Me.tabSua)
        Me.TbControl.Controls.Add(Me.tabThem)
        Me.TbControl.Controls.Add(Me.tabXoa)
        Me.TbControl.Controls.Add(Me.tabChuyen)
        Me.TbControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.TbControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbControl.Location = New System.Drawing.Point(253, 381)
        Me.TbControl.Name = "TbControl"
        Me.TbControl.SelectedIndex = 0
        Me.TbControl.Size = New System.Drawing.Size(760, 224)
        Me.TbControl.TabIndex = 4
        '
        'tabSua
        '
        Me.tabSua.BackgroundImage = CType(resources.GetObject("tabSua.BackgroundImage"), System.Drawing.Image)
        Me.tabSua.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tabSua.Controls.Add(Me.txtExtend)
        Me.tabSua.Controls.Add(Me.PictureBox1)
        Me.tabSua.Controls.Add(Me.txtDoc)
        Me.tabSua.Controls.Add(Me.txtDonvi)
        Me.tabSua.Controls.Add(Me.txtDongia)
        Me.tabSua.Controls.Add(Me.cmbNhom)
        Me.tabSua.Controls.Add(Me.Label13)
        Me.tabSua.Controls.Add(Me.GroupBox2)
        Me.tabSua.Controls.Add(Me.cmdThemLo)
        Me.tabSua.Controls.Add(Me.Label12)
        Me.tabSua.Controls.Add(Me.Label11)
        Me.tabSua.Controls.Add(Me.Label10)
        Me.tabSua.Controls.Add(Me.txtGiagoc)
        Me.tabSua.Controls.Add(Me.Label9)
        Me.tabSua.Controls.Add(Me.txtSoluong)
        Me.tabSua.Controls.Add(Me.Label8)
        Me.tabSua.Controls.Add(Me.Label7)
        Me.tabSua.Controls.Add(Me.txtNgaynhap)
        Me.tabSua.Controls.Add(Me.Label6)
        Me.tabSua.Controls.Add(Me.txtSolo)
        Me.tabSua.Controls.Add(Me.Label5)
        Me.tabSua.Controls.Add(Me.txtHandung)
        Me.tabSua.Controls.Add(Me.Label4)
        Me.tabSua.Controls.Add(Me.txtThanhphan)
        Me.tabSua.Controls.Add(Me.Label3)
        Me.tabSua.Controls.Add(Me.txtTen_hluong)
        Me.tabSua.Controls.Add(Me.Label2)
        Me.tabSua.Controls.Add(Me.txtMathuoc)
        Me.tabSua.Location = New System.Drawing.Point(4, 25)
        Me.tabSua.Name = "tabSua"
        Me.tabSua.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSua.Size = New System.Drawing.Size(752, 195)
        Me.tabSua.TabIndex = 0
        Me.tabSua.Text = "Sửa Thuốc/Vật tư"
        Me.tabSua.UseVisualStyleBackColor = True
        '
        'txtExtend
        '
        Me.txtExtend.BackColor = System.Drawing.Color.Ivory
        Me.txtExtend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtend.Location = New System.Drawing.Point(381, 124)
        Me.txtExtend.Multiline = True
        Me.txtExtend.Name = "txtExtend"
        Me.txtExtend.ReadOnly = True
        Me.txtExtend.Size = New System.Drawing.Size(162, 60)
        Me.txtExtend.TabIndex = 38
        Me.txtExtend.TabStop = False
        Me.txtExtend.Text = "Các cột: quy cách, số đăng ký, nhà cung cấp, nhà sản xuất có thể sửa trực tiếp p" & _
    "hía trên. Không cần click CẬP NHẬT"
        Me.txtExtend.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.bell
        Me.PictureBox1.Location = New System.Drawing.Point(39, 121)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(33, 28)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 37
        Me.PictureBox1.TabStop = False
        '
        'txtDoc
        '
        Me.txtDoc.ForeColor = System.Drawing.Color.Blue
        Me.txtDoc.Location = New System.Drawing.Point(78, 124)
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.Size = New System.Drawing.Size(82, 23)
        Me.txtDoc.TabIndex = 11
        Me.txtDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDonvi
        '
        Me.txtDonvi.DisplayMember = "hgh"
        Me.txtDonvi.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDonvi.FormattingEnabled = True
        Me.txtDonvi.Items.AddRange(New Object() {"Viên", "Vỉ", "Gói", "Bịch", "Tube", "Lọ", "Ống", "Chai", "Hộp", "Thùng"})
        Me.txtDonvi.Location = New System.Drawing.Point(695, 16)
        Me.txtDonvi.Name = "txtDonvi"
        Me.txtDonvi.Size = New System.Drawing.Size(43, 21)
        Me.txtDonvi.TabIndex = 36
        '
        'txtDongia
        '
        Me.txtDongia.Location = New System.Drawing.Point(284, 88)
        Me.txtDongia.Name = "txtDongia"
        Me.txtDongia.Size = New System.Drawing.Size(82, 23)
        Me.txtDongia.TabIndex = 9
        Me.txtDongia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbNhom
        '
        Me.cmbNhom.FormattingEnabled = True
        Me.cmbNhom.Location = New System.Drawing.Point(78, 160)
        Me.cmbNhom.Name = "cmbNhom"
        Me.cmbNhom.Size = New System.Drawing.Size(287, 24)
        Me.cmbNhom.TabIndex = 29
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 164)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 17)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Nhóm"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdUpdate)
        Me.GroupBox2.Controls.Add(Me.txtNhom)
        Me.GroupBox2.Location = New System.Drawing.Point(565, 77)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(173, 72)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.Color.Blue
        Me.cmdUpdate.Image = My.Resources.Resources.edit
        Me.cmdUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdUpdate.Location = New System.Drawing.Point(26, 23)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(121, 33)
        Me.cmdUpdate.TabIndex = 0
        Me.cmdUpdate.Text = "CẬP NHẬT"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'txtNhom
        '
        Me.txtNhom.Location = New System.Drawing.Point(62, 27)
        Me.txtNhom.Name = "txtNhom"
        Me.txtNhom.ReadOnly = True
        Me.txtNhom.Size = New System.Drawing.Size(41, 23)
        Me.txtNhom.TabIndex = 30
        Me.txtNhom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdThemLo
        '
        Me.cmdThemLo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThemLo.Location = New System.Drawing.Point(519, 51)
        Me.cmdThemLo.Name = "cmdThemLo"
        Me.cmdThemLo.Size = New System.Drawing.Size(74, 23)
        Me.cmdThemLo.TabIndex = 24
        Me.cmdThemLo.TabStop = False
        Me.cmdThemLo.Text = "Thêm lô"
        Me.cmdThemLo.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(168, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(164, 17)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "(Số lượng cần cảnh báo)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(168, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(118, 17)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Đơn giá (giá bán)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 17)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Giá gốc"
        '
        'txtGiagoc
        '
        Me.txtGiagoc.Location = New System.Drawing.Point(78, 88)
        Me.txtGiagoc.Name = "txtGiagoc"
        Me.txtGiagoc.Size = New System.Drawing.Size(82, 23)
        Me.txtGiagoc.TabIndex = 8
        Me.txtGiagoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(372, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 17)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Số lượng"
        '
        'txtSoluong
        '
        Me.txtSoluong.ForeColor = System.Drawing.Color.Blue
        Me.txtSoluong.Location = New System.Drawing.Point(438, 88)
        Me.txtSoluong.Name = "txtSoluong"
        Me.txtSoluong.Size = New System.Drawing.Size(72, 23)
        Me.txtSoluong.TabIndex = 10
        Me.txtSoluong.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(664, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 17)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Đ/vị"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(168, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 17)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Ngày nhập"
        '
        'txtNgaynhap
        '
        Me.txtNgaynhap.Location = New System.Drawing.Point(248, 51)
        Me.txtNgaynhap.Name = "txtNgaynhap"
        Me.txtNgaynhap.Size = New System.Drawing.Size(82, 23)
        Me.txtNgaynhap.TabIndex = 5
        Me.txtNgaynhap.TabStop = False
        Me.txtNgaynhap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(337, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Số lô"
        '
        'txtSolo
        '
        Me.txtSolo.BackColor = System.Drawing.Color.Pink
        Me.txtSolo.Location = New System.Drawing.Point(380, 51)
        Me.txtSolo.Name = "txtSolo"
        Me.txtSolo.Size = New System.Drawing.Size(130, 23)
        Me.txtSolo.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Hạn dùng"
        '
        'txtHandung
        '
        Me.txtHandung.ForeColor = System.Drawing.Color.Fuchsia
        Me.txtHandung.Location = New System.Drawing.Point(78, 51)
        Me.txtHandung.Name = "txtHandung"
        Me.txtHandung.Size = New System.Drawing.Size(82, 23)
        Me.txtHandung.TabIndex = 4
        Me.txtHandung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(425, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Thành phần"
        '
        'txtThanhphan
        '
        Me.txtThanhphan.Location = New System.Drawing.Point(512, 15)
        Me.txtThanhphan.Name = "txtThanhphan"
        Me.txtThanhphan.Size = New System.Drawing.Size(145, 23)
        Me.txtThanhphan.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(167, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Tên, hàm lượng"
        '
        'txtTen_hluong
        '
        Me.txtTen_hluong.Location = New System.Drawing.Point(276, 15)
        Me.txtTen_hluong.Name = "txtTen_hluong"
        Me.txtTen_hluong.Size = New System.Drawing.Size(142, 23)
        Me.txtTen_hluong.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Mã thuốc"
        '
        'txtMathuoc
        '
        Me.txtMathuoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMathuoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMathuoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMathuoc.Location = New System.Drawing.Point(78, 16)
        Me.txtMathuoc.Name = "txtMathuoc"
        Me.txtMathuoc.ReadOnly = True
        Me.txtMathuoc.Size = New System.Drawing.Size(82, 20)
        Me.txtMathuoc.TabIndex = 1
        Me.txtMathuoc.TabStop = False
        '
        'tabThem
        '
        Me.tabThem.BackgroundImage = My.Resources.Resources.bground
        Me.tabThem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tabThem.Controls.Add(Me.palThemthuoc)
        Me.tabThem.Controls.Add(Me.Label1)
        Me.tabThem.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabThem.Location = New System.Drawing.Point(4, 25)
        Me.tabThem.Name = "tabThem"
        Me.tabThem.Padding = New System.Windows.Forms.Padding(3)
        Me.tabThem.Size = New System.Drawing.Size(752, 195)
        Me.tabThem.TabIndex = 1
        Me.tabThem.Text = "Thêm Thuốc/Vật tư"
        Me.tabThem.UseVisualStyleBackColor = True
        '
        'palThemthuoc
        '
        Me.palThemthuoc.BackColor = System.Drawing.Color.White
        Me.palThemthuoc.Controls.Add(Me.Label38)
        Me.palThemthuoc.Controls.Add(Me.Label37)
        Me.palThemthuoc.Controls.Add(Me.txtMadonnhap)
        Me.palThemthuoc.Controls.Add(Me.Label25)
        Me.palThemthuoc.Controls.Add(Me.PictureBox2)
        Me.palThemthuoc.Controls.Add(Me.newMathuoc)
        Me.palThemthuoc.Controls.Add(Me.newDoc)
        Me.palThemthuoc.Controls.Add(Me.newTen_hluong)
        Me.palThemthuoc.Controls.Add(Me.showTool)
        Me.palThemthuoc.Controls.Add(Me.Label24)
        Me.palThemthuoc.Controls.Add(Me.newDonvi)
        Me.palThemthuoc.Controls.Add(Me.newThanhphan)
        Me.palThemthuoc.Controls.Add(Me.Label33)
        Me.palThemthuoc.Controls.Add(Me.Label23)
        Me.palThemthuoc.Controls.Add(Me.cmbNewNhom)
        Me.palThemthuoc.Controls.Add(Me.newHandung)
        Me.palThemthuoc.Controls.Add(Me.Label14)
        Me.palThemthuoc.Controls.Add(Me.Label22)
        Me.palThemthuoc.Controls.Add(Me.GroupBox3)
        Me.palThemthuoc.Controls.Add(Me.newSolo)
        Me.palThemthuoc.Controls.Add(Me.Label15)
        Me.palThemthuoc.Controls.Add(Me.Label21)
        Me.palThemthuoc.Controls.Add(Me.Label16)
        Me.palThemthuoc.Controls.Add(Me.newNgaynhap)
        Me.palThemthuoc.Controls.Add(Me.newDongia)
        Me.palThemthuoc.Controls.Add(Me.Label20)
        Me.palThemthuoc.Controls.Add(Me.Label17)
        Me.palThemthuoc.Controls.Add(Me.Label19)
        Me.palThemthuoc.Controls.Add(Me.newGiagoc)
        Me.palThemthuoc.Controls.Add(Me.newSoluong)
        Me.palThemthuoc.Controls.Add(Me.Label18)
        Me.palThemthuoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.palThemthuoc.Location = New System.Drawing.Point(3, 3)
        Me.palThemthuoc.Name = "palThemthuoc"
        Me.palThemthuoc.Size = New System.Drawing.Size(746, 189)
        Me.palThemthuoc.TabIndex = 59
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(414, 143)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(86, 13)
        Me.Label38.TabIndex = 61
        Me.Label38.Text = "(Có thể để trống)"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(331, 127)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(74, 13)
        Me.Label37.TabIndex = 60
        Me.Label37.Text = "Mã đơn nhập "
        '
        'txtMadonnhap
        '
        Me.txtMadonnhap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMadonnhap.ForeColor = System.Drawing.Color.Blue
        Me.txtMadonnhap.Location = New System.Drawing.Point(407, 123)
        Me.txtMadonnhap.Name = "txtMadonnhap"
        Me.txtMadonnhap.Size = New System.Drawing.Size(100, 20)
        Me.txtMadonnhap.TabIndex = 59
        Me.txtMadonnhap.TabStop = False
        Me.txtMadonnhap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 15)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 17)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "Mã thuốc"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.bell
        Me.PictureBox2.Location = New System.Drawing.Point(513, 45)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(33, 28)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 58
        Me.PictureBox2.TabStop = False
        '
        'newMathuoc
        '
        Me.newMathuoc.BackColor = System.Drawing.SystemColors.Window
        Me.newMathuoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.newMathuoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.newMathuoc.Location = New System.Drawing.Point(75, 13)
        Me.newMathuoc.Name = "newMathuoc"
        Me.newMathuoc.Size = New System.Drawing.Size(82, 20)
        Me.newMathuoc.TabIndex = 30
        Me.newMathuoc.TabStop = False
        '
        'newDoc
        '
        Me.newDoc.Location = New System.Drawing.Point(551, 48)
        Me.newDoc.Name = "newDoc"
        Me.newDoc.Size = New System.Drawing.Size(72, 23)
        Me.newDoc.TabIndex = 45
        Me.newDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'newTen_hluong
        '
        Me.newTen_hluong.Location = New System.Drawing.Point(273, 12)
        Me.newTen_hluong.Name = "newTen_hluong"
        Me.newTen_hluong.Size = New System.Drawing.Size(142, 23)
        Me.newTen_hluong.TabIndex = 32
        '
        'showTool
        '
        Me.showTool.AutoSize = True
        Me.showTool.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showTool.Location = New System.Drawing.Point(6, 163)
        Me.showTool.Name = "showTool"
        Me.showTool.Size = New System.Drawing.Size(263, 17)
        Me.showTool.TabIndex = 57
        Me.showTool.TabStop = False
        Me.showTool.Text = "Cho phép hiện danh sách thuốc/vật tư tham khảo"
        Me.showTool.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label24.Location = New System.Drawing.Point(164, 15)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(107, 17)
        Me.Label24.TabIndex = 35
        Me.Label24.Text = "Tên, hàm lượng"
        '
        'newDonvi
        '
        Me.newDonvi.DisplayMember = "hgh"
        Me.newDonvi.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.newDonvi.FormattingEnabled = True
        Me.newDonvi.Items.AddRange(New Object() {"Viên", "Vỉ", "Gói", "Tube", "Lọ", "Ống", "Chai", "Hộp", "Thùng"})
        Me.newDonvi.Location = New System.Drawing.Point(692, 12)
        Me.newDonvi.Name = "newDonvi"
        Me.newDonvi.Size = New System.Drawing.Size(43, 21)
        Me.newDonvi.TabIndex = 35
        '
        'newThanhphan
        '
        Me.newThanhphan.Location = New System.Drawing.Point(509, 12)
        Me.newThanhphan.Name = "newThanhphan"
        Me.newThanhphan.Size = New System.Drawing.Size(145, 23)
        Me.newThanhphan.TabIndex = 34
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(459, 167)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(281, 13)
        Me.Label33.TabIndex = 56
        Me.Label33.Text = "(*Mã thuốc sẽ được tự động đặt dựa theo tên, hàm lượng)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(422, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(85, 17)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "Thành phần"
        '
        'cmbNewNhom
        '
        Me.cmbNewNhom.AutoSize = True
        Me.cmbNewNhom.BackColor = System.Drawing.Color.Transparent
        Me.cmbNewNhom.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNewNhom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbNewNhom.Location = New System.Drawing.Point(75, 126)
        Me.cmbNewNhom.Name = "cmbNewNhom"
        Me.cmbNewNhom.Size = New System.Drawing.Size(20, 17)
        Me.cmbNewNhom.TabIndex = 55
        Me.cmbNewNhom.Text = "..."
        '
        'newHandung
        '
        Me.newHandung.Location = New System.Drawing.Point(75, 48)
        Me.newHandung.Name = "newHandung"
        Me.newHandung.Size = New System.Drawing.Size(82, 23)
        Me.newHandung.TabIndex = 36
        Me.newHandung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(27, 126)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 17)
        Me.Label14.TabIndex = 54
        Me.Label14.Text = "Nhóm"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label22.Location = New System.Drawing.Point(3, 51)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 17)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Hạn dùng"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdNewThuoc)
        Me.GroupBox3.Controls.Add(Me.newNhom)
        Me.GroupBox3.Location = New System.Drawing.Point(562, 74)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(173, 72)
        Me.GroupBox3.TabIndex = 52
        Me.GroupBox3.TabStop = False
        '
        'cmdNewThuoc
        '
        Me.cmdNewThuoc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdNewThuoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewThuoc.ForeColor = System.Drawing.Color.DarkViolet
        Me.cmdNewThuoc.Image = My.Resources.Resources.CapSuleIcon1
        Me.cmdNewThuoc.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdNewThuoc.Location = New System.Drawing.Point(27, 23)
        Me.cmdNewThuoc.Name = "cmdNewThuoc"
        Me.cmdNewThuoc.Size = New System.Drawing.Size(121, 33)
        Me.cmdNewThuoc.TabIndex = 0
        Me.cmdNewThuoc.Text = "THÊM MỚI"
        Me.cmdNewThuoc.UseVisualStyleBackColor = True
        '
        'newNhom
        '
        Me.newNhom.Location = New System.Drawing.Point(62, 27)
        Me.newNhom.Name = "newNhom"
        Me.newNhom.ReadOnly = True
        Me.newNhom.Size = New System.Drawing.Size(41, 23)
        Me.newNhom.TabIndex = 30
        Me.newNhom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'newSolo
        '
        Me.newSolo.Location = New System.Drawing.Point(377, 48)
        Me.newSolo.Name = "newSolo"
        Me.newSolo.Size = New System.Drawing.Size(130, 23)
        Me.newSolo.TabIndex = 38
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(625, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(125, 17)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "(SL cần cảnh báo)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(334, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 17)
        Me.Label21.TabIndex = 44
        Me.Label21.Text = "Số lô"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label16.Location = New System.Drawing.Point(160, 88)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(118, 17)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "Đơn giá (giá bán)"
        '
        'newNgaynhap
        '
        Me.newNgaynhap.Location = New System.Drawing.Point(245, 48)
        Me.newNgaynhap.Name = "newNgaynhap"
        Me.newNgaynhap.Size = New System.Drawing.Size(82, 23)
        Me.newNgaynhap.TabIndex = 37
        Me.newNgaynhap.TabStop = False
        Me.newNgaynhap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'newDongia
        '
        Me.newDongia.Location = New System.Drawing.Point(281, 85)
        Me.newDongia.Name = "newDongia"
        Me.newDongia.Size = New System.Drawing.Size(82, 23)
        Me.newDongia.TabIndex = 41
        Me.newDongia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(165, 51)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 17)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "Ngày nhập"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label17.Location = New System.Drawing.Point(15, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 17)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Giá gốc"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label19.Location = New System.Drawing.Point(661, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 17)
        Me.Label19.TabIndex = 46
        Me.Label19.Text = "Đ/vị"
        '
        'newGiagoc
        '
        Me.newGiagoc.Location = New System.Drawing.Point(75, 85)
        Me.newGiagoc.Name = "newGiagoc"
        Me.newGiagoc.Size = New System.Drawing.Size(82, 23)
        Me.newGiagoc.TabIndex = 40
        Me.newGiagoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'newSoluong
        '
        Me.newSoluong.Location = New System.Drawing.Point(435, 85)
        Me.newSoluong.Name = "newSoluong"
        Me.newSoluong.Size = New System.Drawing.Size(72, 23)
        Me.newSoluong.TabIndex = 43
        Me.newSoluong.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label18.Location = New System.Drawing.Point(369, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 17)
        Me.Label18.TabIndex = 47
        Me.Label18.Text = "Số lượng"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(186, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(387, 17)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Chuyển tab khỏi chế độ tìm lọc, mới có thể thêm thuốc/vật tư"
        '
        'tabXoa
        '
        Me.tabXoa.BackgroundImage = CType(resources.GetObject("tabXoa.BackgroundImage"), System.Drawing.Image)
        Me.tabXoa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tabXoa.Controls.Add(Me.btnDelAll)
        Me.tabXoa.Controls.Add(Me.btnDelAllon)
        Me.tabXoa.Controls.Add(Me.Label31)
        Me.tabXoa.Controls.Add(Me.delSolo)
        Me.tabXoa.Controls.Add(Me.cmdXoa)
        Me.tabXoa.Controls.Add(Me.Label30)
        Me.tabXoa.Controls.Add(Me.Label29)
        Me.tabXoa.Controls.Add(Me.GroupBox4)
        Me.tabXoa.Controls.Add(Me.Label26)
        Me.tabXoa.Controls.Add(Me.delSoluong)
        Me.tabXoa.Controls.Add(Me.Label27)
        Me.tabXoa.Controls.Add(Me.delTen_hluong)
        Me.tabXoa.Controls.Add(Me.Label28)
        Me.tabXoa.Controls.Add(Me.delMathuoc)
        Me.tabXoa.Controls.Add(Me.Label34)
        Me.tabXoa.Controls.Add(Me.Label36)
        Me.tabXoa.Location = New System.Drawing.Point(4, 25)
        Me.tabXoa.Name = "tabXoa"
        Me.tabXoa.Padding = New System.Windows.Forms.Padding(3)
        Me.tabXoa.Size = New System.Drawing.Size(752, 195)
        Me.tabXoa.TabIndex = 2
        Me.tabXoa.Text = "Xóa thuốc/Vật tư"
        Me.tabXoa.UseVisualStyleBackColor = True
        '
        'btnDelAll
        '
        Me.btnDelAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDelAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelAll.ForeColor = System.Drawing.Color.Red
        Me.btnDelAll.Image = My.Resources.Resources.Del
        Me.btnDelAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelAll.Location = New System.Drawing.Point(282, 156)
        Me.btnDelAll.Name = "btnDelAll"
        Me.btnDelAll.Size = New System.Drawing.Size(225, 23)
        Me.btnDelAll.TabIndex = 60
        Me.btnDelAll.TabStop = False
        Me.btnDelAll.Text = "Xóa các dòng được tick chọn"
        Me.btnDelAll.UseVisualStyleBackColor = True
        Me.btnDelAll.Visible = False
        '
        'btnDelAllon
        '
        Me.btnDelAllon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelAllon.ForeColor = System.Drawing.Color.Red
        Me.btnDelAllon.Location = New System.Drawing.Point(201, 156)
        Me.btnDelAllon.Name = "btnDelAllon"
        Me.btnDelAllon.Size = New System.Drawing.Size(75, 23)
        Me.btnDelAllon.TabIndex = 58
        Me.btnDelAllon.TabStop = False
        Me.btnDelAllon.Text = "Bật"
        Me.btnDelAllon.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(519, 18)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 17)
        Me.Label31.TabIndex = 57
        Me.Label31.Text = "Số lô"
        '
        'delSolo
        '
        Me.delSolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.delSolo.Location = New System.Drawing.Point(565, 15)
        Me.delSolo.Name = "delSolo"
        Me.delSolo.Size = New System.Drawing.Size(173, 23)
        Me.delSolo.TabIndex = 56
        Me.delSolo.TabStop = False
        '
        'cmdXoa
        '
        Me.cmdXoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXoa.ForeColor = System.Drawing.Color.Crimson
        Me.cmdXoa.Image = My.Resources.Resources.Del
        Me.cmdXoa.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdXoa.Location = New System.Drawing.Point(591, 100)
        Me.cmdXoa.Name = "cmdXoa"
        Me.cmdXoa.Size = New System.Drawing.Size(121, 33)
        Me.cmdXoa.TabIndex = 0
        Me.cmdXoa.Text = "XÓA"
        Me.cmdXoa.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(85, 116)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(307, 17)
        Me.Label30.TabIndex = 55
        Me.Label30.Text = "Hãy chỉnh số lượng về 0 nếu thực sự muốn xóa."
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(75, 86)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(370, 30)
        Me.Label29.TabIndex = 54
        Me.Label29.Text = "* Lưu ý: đối với xóa thông thường, để tránh xóa nhầm, chỉ được xóa " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   các mặt hàng có số lượng" & _
    " bằng 0."
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.delDel)
        Me.GroupBox4.Location = New System.Drawing.Point(565, 77)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(173, 72)
        Me.GroupBox4.TabIndex = 53
        Me.GroupBox4.TabStop = False
        '
        'delDel
        '
        Me.delDel.Location = New System.Drawing.Point(62, 27)
        Me.delDel.Name = "delDel"
        Me.delDel.ReadOnly = True
        Me.delDel.Size = New System.Drawing.Size(41, 23)
        Me.delDel.TabIndex = 30
        Me.delDel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(210, 56)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 17)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "Số lượng"
        '
        'delSoluong
        '
        Me.delSoluong.Location = New System.Drawing.Point(276, 53)
        Me.delSoluong.Name = "delSoluong"
        Me.delSoluong.Size = New System.Drawing.Size(72, 23)
        Me.delSoluong.TabIndex = 22
        Me.delSoluong.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(167, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(107, 17)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "Tên, hàm lượng"
        '
        'delTen_hluong
        '
        Me.delTen_hluong.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.delTen_hluong.Location = New System.Drawing.Point(276, 15)
        Me.delTen_hluong.Name = "delTen_hluong"
        Me.delTen_hluong.ReadOnly = True
        Me.delTen_hluong.Size = New System.Drawing.Size(231, 23)
        Me.delTen_hluong.TabIndex = 18
        Me.delTen_hluong.TabStop = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 18)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(66, 17)
        Me.Label28.TabIndex = 19
        Me.Label28.Text = "Mã thuốc"
        '
        'delMathuoc
        '
        Me.delMathuoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.delMathuoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.delMathuoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.delMathuoc.Location = New System.Drawing.Point(78, 16)
        Me.delMathuoc.Name = "delMathuoc"
        Me.delMathuoc.ReadOnly = True
        Me.delMathuoc.Size = New System.Drawing.Size(82, 20)
        Me.delMathuoc.TabIndex = 20
        Me.delMathuoc.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Red
        Me.Label34.Location = New System.Drawing.Point(24, 159)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(179, 17)
        Me.Label34.TabIndex = 59
        Me.Label34.Text = "** Chức năng xóa hàng loạt"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Red
        Me.Label36.Location = New System.Drawing.Point(303, 177)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(182, 15)
        Me.Label36.TabIndex = 61
        Me.Label36.Text = "(Không cần chỉnh số lượng về 0)"
        Me.Label36.Visible = False
        '
        'tabChuyen
        '
        Me.tabChuyen.BackgroundImage = My.Resources.Resources.bground
        Me.tabChuyen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tabChuyen.Controls.Add(Me.lbChonText)
        Me.tabChuyen.Controls.Add(Me.cmbNhom2)
        Me.tabChuyen.Controls.Add(Me.Label35)
        Me.tabChuyen.Controls.Add(Me.btnMoveAll)
        Me.tabChuyen.Location = New System.Drawing.Point(4, 25)
        Me.tabChuyen.Name = "tabChuyen"
        Me.tabChuyen.Padding = New System.Windows.Forms.Padding(3)
        Me.tabChuyen.Size = New System.Drawing.Size(752, 195)
        Me.tabChuyen.TabIndex = 3
        Me.tabChuyen.Text = "Chuyển nhóm hàng loạt"
        Me.tabChuyen.UseVisualStyleBackColor = True
        '
        'lbChonText
        '
        Me.lbChonText.AutoSize = True
        Me.lbChonText.Location = New System.Drawing.Point(64, 25)
        Me.lbChonText.Name = "lbChonText"
        Me.lbChonText.Size = New System.Drawing.Size(136, 17)
        Me.lbChonText.TabIndex = 68
        Me.lbChonText.Tag = "Đã chọn 0 mặt hàng"
        Me.lbChonText.Text = "Đã chọn 0 mặt hàng"
        '
        'cmbNhom2
        '
        Me.cmbNhom2.FormattingEnabled = True
        Me.cmbNhom2.Location = New System.Drawing.Point(204, 56)
        Me.cmbNhom2.Name = "cmbNhom2"
        Me.cmbNhom2.Size = New System.Drawing.Size(350, 24)
        Me.cmbNhom2.TabIndex = 66
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(64, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(130, 17)
        Me.Label35.TabIndex = 65
        Me.Label35.Text = "Chuyển sang nhóm"
        '
        'btnMoveAll
        '
        Me.btnMoveAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnMoveAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveAll.ForeColor = System.Drawing.Color.Blue
        Me.btnMoveAll.Image = My.Resources.Resources.ok
        Me.btnMoveAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMoveAll.Location = New System.Drawing.Point(298, 118)
        Me.btnMoveAll.Name = "btnMoveAll"
        Me.btnMoveAll.Size = New System.Drawing.Size(163, 42)
        Me.btnMoveAll.TabIndex = 64
        Me.btnMoveAll.TabStop = False
        Me.btnMoveAll.Text = "Chuyển"
        Me.btnMoveAll.UseVisualStyleBackColor = True
        '
        'treeNhomThuoc
        '
        Me.treeNhomThuoc.BackColor = System.Drawing.Color.White
        Me.treeNhomThuoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeNhomThuoc.ContextMenuStrip = Me.menuSuaNhom
        Me.treeNhomThuoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeNhomThuoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeNhomThuoc.ImageIndex = 0
        Me.treeNhomThuoc.ImageList = Me.ImageList1
        Me.treeNhomThuoc.Location = New System.Drawing.Point(3, 33)
        Me.treeNhomThuoc.Name = "treeNhomThuoc"
        Me.treeNhomThuoc.SelectedImageIndex = 0
        Me.treeNhomThuoc.Size = New System.Drawing.Size(244, 342)
        Me.treeNhomThuoc.TabIndex = 0
        '
        'dgvDSthuoc
        '
        Me.dgvDSthuoc.AllowUserToAddRows = False
        Me.dgvDSthuoc.AllowUserToDeleteRows = False
        Me.dgvDSthuoc.AllowUserToOrderColumns = True
        Me.dgvDSthuoc.BackgroundColor = System.Drawing.Color.White
        Me.dgvDSthuoc.ColumnHeadersHeight = 25
        Me.dgvDSthuoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDSthuoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chon, Me.mathuoc, Me.ten_hluong, Me.thanhphan, Me.handung, Me.solo, Me.ngaynhap, Me.quycach, Me.donvi, Me.soluong, Me.giagoc, Me.dongia, Me.doc, Me.nhom, Me.sodangky, Me.nhacungcap, Me.nhasanxuat})
        Me.dgvDSthuoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDSthuoc.Location = New System.Drawing.Point(253, 33)
        Me.dgvDSthuoc.MultiSelect = False
        Me.dgvDSthuoc.Name = "dgvDSthuoc"
        Me.dgvDSthuoc.RowHeadersWidth = 20
        Me.dgvDSthuoc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvDSthuoc.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.LightCyan
        Me.dgvDSthuoc.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDSthuoc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDSthuoc.Size = New System.Drawing.Size(760, 342)
        Me.dgvDSthuoc.TabIndex = 1
        Me.dgvDSthuoc.TabStop = False
        '
        'chon
        '
        Me.chon.HeaderText = ""
        Me.chon.Name = "chon"
        Me.chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.chon.Visible = False
        Me.chon.Width = 30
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
        Me.ten_hluong.HeaderText = "Tên, hàm lượng"
        Me.ten_hluong.Name = "ten_hluong"
        Me.ten_hluong.ReadOnly = True
        Me.ten_hluong.Width = 120
        '
        'thanhphan
        '
        Me.thanhphan.HeaderText = "Thành phần"
        Me.thanhphan.Name = "thanhphan"
        Me.thanhphan.ReadOnly = True
        Me.thanhphan.Width = 120
        '
        'handung
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "dd/MM/yyyy"
        Me.handung.DefaultCellStyle = DataGridViewCellStyle1
        Me.handung.HeaderText = "Hạn dùng"
        Me.handung.Name = "handung"
        Me.handung.ReadOnly = True
        Me.handung.Width = 80
        '
        'solo
        '
        Me.solo.HeaderText = "Số lô"
        Me.solo.Name = "solo"
        Me.solo.ReadOnly = True
        Me.solo.Width = 75
        '
        'ngaynhap
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "dd/MM/yyyy"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.ngaynhap.DefaultCellStyle = DataGridViewCellStyle2
        Me.ngaynhap.HeaderText = "Ngày nhập"
        Me.ngaynhap.Name = "ngaynhap"
        Me.ngaynhap.ReadOnly = True
        Me.ngaynhap.Width = 85
        '
        'quycach
        '
        Me.quycach.DataPropertyName = "quycach"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Ivory
        Me.quycach.DefaultCellStyle = DataGridViewCellStyle3
        Me.quycach.HeaderText = "Quy cách"
        Me.quycach.Name = "quycach"
        Me.quycach.Visible = False
        Me.quycach.Width = 85
        '
        'donvi
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.donvi.DefaultCellStyle = DataGridViewCellStyle4
        Me.donvi.HeaderText = "Đơn vị"
        Me.donvi.Name = "donvi"
        Me.donvi.ReadOnly = True
        Me.donvi.Width = 50
        '
        'soluong
        '
        Me.soluong.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.soluong.DefaultCellStyle = DataGridViewCellStyle5
        Me.soluong.HeaderText = "Số lượng"
        Me.soluong.Name = "soluong"
        Me.soluong.ReadOnly = True
        Me.soluong.Width = 75
        '
        'giagoc
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.giagoc.DefaultCellStyle = DataGridViewCellStyle6
        Me.giagoc.HeaderText = "Giá gôc"
        Me.giagoc.Name = "giagoc"
        Me.giagoc.ReadOnly = True
        Me.giagoc.Width = 70
        '
        'dongia
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dongia.DefaultCellStyle = DataGridViewCellStyle7
        Me.dongia.HeaderText = "Đơn giá"
        Me.dongia.Name = "dongia"
        Me.dongia.ReadOnly = True
        Me.dongia.Width = 70
        '
        'doc
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "N0"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.doc.DefaultCellStyle = DataGridViewCellStyle8
        Me.doc.HeaderText = "SL cảnh báo"
        Me.doc.Name = "doc"
        Me.doc.ReadOnly = True
        Me.doc.Width = 80
        '
        'nhom
        '
        Me.nhom.HeaderText = "Nhóm"
        Me.nhom.Name = "nhom"
        Me.nhom.ReadOnly = True
        Me.nhom.Visible = False
        '
        'sodangky
        '
        Me.sodangky.DataPropertyName = "sodangky"
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Ivory
        Me.sodangky.DefaultCellStyle = DataGridViewCellStyle9
        Me.sodangky.HeaderText = "Số đăng ký"
        Me.sodangky.Name = "sodangky"
        Me.sodangky.Visible = False
        Me.sodangky.Width = 90
        '
        'nhacungcap
        '
        Me.nhacungcap.DataPropertyName = "nhacungcap"
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Ivory
        Me.nhacungcap.DefaultCellStyle = DataGridViewCellStyle10
        Me.nhacungcap.HeaderText = "Nhà cung cấp"
        Me.nhacungcap.Name = "nhacungcap"
        Me.nhacungcap.Visible = False
        '
        'nhasanxuat
        '
        Me.nhasanxuat.DataPropertyName = "nhasanxuat"
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Ivory
        Me.nhasanxuat.DefaultCellStyle = DataGridViewCellStyle11
        Me.nhasanxuat.HeaderText = "Nhà sản xuất"
        Me.nhasanxuat.Name = "nhasanxuat"
        Me.nhasanxuat.Visible = False
        '
        'btnUpDown
        '
        Me.btnUpDown.BackgroundImage = CType(resources.GetObject("btnUpDown.BackgroundImage"), System.Drawing.Image)
        Me.btnUpDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnUpDown.Location = New System.Drawing.Point(3, 611)
        Me.btnUpDown.Name = "btnUpDown"
        Me.btnUpDown.Size = New System.Drawing.Size(244, 24)
        Me.btnUpDown.TabIndex = 6
        Me.btnUpDown.Text = "Đổi vị trí cửa sổ tìm kiếm"
        Me.btnUpDown.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar1.Location = New System.Drawing.Point(253, 611)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(760, 24)
        Me.ProgressBar1.TabIndex = 61
        Me.ProgressBar1.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(244, 24)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(236, 0)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Nhóm thuốc/Vật tư"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(236, 0)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tìm lọc"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnRefresh)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.lbThuocVT)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(253, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(760, 24)
        Me.Panel1.TabIndex = 59
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar1, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnUpDown, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvDSthuoc, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.treeNhomThuoc, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TbControl, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1016, 638)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TimerX
        '
        Me.TimerX.Interval = 1000
        '
        'frmNhapKho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1016, 638)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNhapKho"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nhập thuốc, Vật tư"
        Me.menuSuaNhom.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TbControl.ResumeLayout(False)
        Me.tabSua.ResumeLayout(False)
        Me.tabSua.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabThem.ResumeLayout(False)
        Me.tabThem.PerformLayout()
        Me.palThemthuoc.ResumeLayout(False)
        Me.palThemthuoc.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabXoa.ResumeLayout(False)
        Me.tabXoa.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tabChuyen.ResumeLayout(False)
        Me.tabChuyen.PerformLayout()
        CType(Me.dgvDSthuoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
