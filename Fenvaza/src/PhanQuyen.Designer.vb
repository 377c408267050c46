<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhanQuyen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PhanQuyen))
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbQuyenhan = New System.Windows.Forms.GroupBox
        Me.rd6 = New System.Windows.Forms.RadioButton
        Me.rd5 = New System.Windows.Forms.RadioButton
        Me.rd4 = New System.Windows.Forms.RadioButton
        Me.rd3 = New System.Windows.Forms.RadioButton
        Me.rd1 = New System.Windows.Forms.RadioButton
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPass1 = New System.Windows.Forms.TextBox
        Me.txtPass2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUserNew = New System.Windows.Forms.TextBox
        Me.txtNameNew = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdn6 = New System.Windows.Forms.RadioButton
        Me.rdn5 = New System.Windows.Forms.RadioButton
        Me.rdn4 = New System.Windows.Forms.RadioButton
        Me.rdn3 = New System.Windows.Forms.RadioButton
        Me.rdn1 = New System.Windows.Forms.RadioButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.gbQuyenhan.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.White
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(6, 20)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 7
        Me.TreeView1.Size = New System.Drawing.Size(207, 328)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "user.png")
        Me.ImageList1.Images.SetKeyName(1, "1.png")
        Me.ImageList1.Images.SetKeyName(2, "refresh.png")
        Me.ImageList1.Images.SetKeyName(3, "3.jpg")
        Me.ImageList1.Images.SetKeyName(4, "userx.jpg")
        Me.ImageList1.Images.SetKeyName(5, "images2.png")
        Me.ImageList1.Images.SetKeyName(6, "images.png")
        Me.ImageList1.Images.SetKeyName(7, "ok.png")
        Me.ImageList1.Images.SetKeyName(8, "nurse2.png")
        Me.ImageList1.Images.SetKeyName(9, "nurse1.png")
        Me.ImageList1.Images.SetKeyName(10, "nurse2.png")
        Me.ImageList1.Images.SetKeyName(11, "nurse1.png")
        Me.ImageList1.Images.SetKeyName(12, "nurse2.png")
        Me.ImageList1.Images.SetKeyName(13, "nurse1.png")
        Me.ImageList1.Images.SetKeyName(14, "nurse2.png")
        Me.ImageList1.Images.SetKeyName(15, "nurse1.png")
        Me.ImageList1.Images.SetKeyName(16, "nurse2.png")
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TreeView1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(219, 354)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Danh sách người dùng"
        '
        'txtUser
        '
        Me.txtUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.Location = New System.Drawing.Point(305, 26)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.ReadOnly = True
        Me.txtUser.Size = New System.Drawing.Size(190, 23)
        Me.txtUser.TabIndex = 2
        Me.txtUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtName
        '
        Me.txtName.Enabled = False
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(305, 76)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(190, 23)
        Me.txtName.TabIndex = 3
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(307, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Tên người dùng:"
        '
        'gbQuyenhan
        '
        Me.gbQuyenhan.BackColor = System.Drawing.Color.Transparent
        Me.gbQuyenhan.Controls.Add(Me.rd6)
        Me.gbQuyenhan.Controls.Add(Me.rd5)
        Me.gbQuyenhan.Controls.Add(Me.rd4)
        Me.gbQuyenhan.Controls.Add(Me.rd3)
        Me.gbQuyenhan.Controls.Add(Me.rd1)
        Me.gbQuyenhan.Controls.Add(Me.CheckBox2)
        Me.gbQuyenhan.Controls.Add(Me.CheckBox1)
        Me.gbQuyenhan.Enabled = False
        Me.gbQuyenhan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbQuyenhan.Location = New System.Drawing.Point(306, 114)
        Me.gbQuyenhan.Name = "gbQuyenhan"
        Me.gbQuyenhan.Size = New System.Drawing.Size(189, 177)
        Me.gbQuyenhan.TabIndex = 5
        Me.gbQuyenhan.TabStop = False
        Me.gbQuyenhan.Text = "Quyền hạn"
        '
        'rd6
        '
        Me.rd6.AutoSize = True
        Me.rd6.Location = New System.Drawing.Point(18, 71)
        Me.rd6.Name = "rd6"
        Me.rd6.Size = New System.Drawing.Size(133, 21)
        Me.rd6.TabIndex = 2
        Me.rd6.TabStop = True
        Me.rd6.Text = "Bán và nhập kho"
        Me.rd6.UseVisualStyleBackColor = True
        '
        'rd5
        '
        Me.rd5.AutoSize = True
        Me.rd5.Location = New System.Drawing.Point(18, 123)
        Me.rd5.Name = "rd5"
        Me.rd5.Size = New System.Drawing.Size(87, 21)
        Me.rd5.TabIndex = 4
        Me.rd5.TabStop = True
        Me.rd5.Text = "Bán hàng"
        Me.rd5.UseVisualStyleBackColor = True
        '
        'rd4
        '
        Me.rd4.AutoSize = True
        Me.rd4.Location = New System.Drawing.Point(18, 97)
        Me.rd4.Name = "rd4"
        Me.rd4.Size = New System.Drawing.Size(87, 21)
        Me.rd4.TabIndex = 3
        Me.rd4.TabStop = True
        Me.rd4.Text = "Nhập kho"
        Me.rd4.UseVisualStyleBackColor = True
        '
        'rd3
        '
        Me.rd3.AutoSize = True
        Me.rd3.Location = New System.Drawing.Point(18, 45)
        Me.rd3.Name = "rd3"
        Me.rd3.Size = New System.Drawing.Size(75, 21)
        Me.rd3.TabIndex = 1
        Me.rd3.TabStop = True
        Me.rd3.Text = "Quản lý"
        Me.rd3.UseVisualStyleBackColor = True
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Location = New System.Drawing.Point(18, 19)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(109, 21)
        Me.rd1.TabIndex = 0
        Me.rd1.TabStop = True
        Me.rd1.Text = "Administrator"
        Me.rd1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(66, 150)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(120, 17)
        Me.CheckBox2.TabIndex = 6
        Me.CheckBox2.Text = "Cho chỉnh ngày bán"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(66, 150)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(120, 17)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "Cho chỉnh ngày bán"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnUpdate.Location = New System.Drawing.Point(340, 297)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(120, 23)
        Me.btnUpdate.TabIndex = 6
        Me.btnUpdate.Text = "Cập nhật thay đổi"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.ForeColor = System.Drawing.Color.Red
        Me.btnDelete.Location = New System.Drawing.Point(422, 336)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(91, 23)
        Me.btnDelete.TabIndex = 7
        Me.btnDelete.TabStop = False
        Me.btnDelete.Text = "Xóa người dùng"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(288, 336)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(96, 23)
        Me.btnReset.TabIndex = 8
        Me.btnReset.TabStop = False
        Me.btnReset.Text = "Reset mật khẩu"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(536, 394)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.btnReset)
        Me.TabPage1.Controls.Add(Me.txtUser)
        Me.TabPage1.Controls.Add(Me.btnDelete)
        Me.TabPage1.Controls.Add(Me.txtName)
        Me.TabPage1.Controls.Add(Me.btnUpdate)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.gbQuyenhan)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(528, 368)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Phân quyền"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(268, 21)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.txtEmail)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.txtPass1)
        Me.TabPage2.Controls.Add(Me.txtPass2)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtUserNew)
        Me.TabPage2.Controls.Add(Me.txtNameNew)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(528, 368)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Thêm người dùng mới"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.userx
        Me.PictureBox1.Location = New System.Drawing.Point(32, 221)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 83)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.bground
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(233, 259)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 34)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Tạo người dùng mới"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(120, 168)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(179, 20)
        Me.txtEmail.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(28, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Địa chỉ email"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(29, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Mật khẩu"
        '
        'txtPass1
        '
        Me.txtPass1.Location = New System.Drawing.Point(120, 106)
        Me.txtPass1.Name = "txtPass1"
        Me.txtPass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass1.Size = New System.Drawing.Size(179, 20)
        Me.txtPass1.TabIndex = 8
        '
        'txtPass2
        '
        Me.txtPass2.Location = New System.Drawing.Point(120, 132)
        Me.txtPass2.Name = "txtPass2"
        Me.txtPass2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass2.Size = New System.Drawing.Size(179, 20)
        Me.txtPass2.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(28, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Nhập lại mật khẩu"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(29, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Tên đăng nhập:"
        '
        'txtUserNew
        '
        Me.txtUserNew.Location = New System.Drawing.Point(120, 40)
        Me.txtUserNew.Name = "txtUserNew"
        Me.txtUserNew.Size = New System.Drawing.Size(179, 20)
        Me.txtUserNew.TabIndex = 6
        '
        'txtNameNew
        '
        Me.txtNameNew.Location = New System.Drawing.Point(120, 66)
        Me.txtNameNew.Name = "txtNameNew"
        Me.txtNameNew.Size = New System.Drawing.Size(179, 20)
        Me.txtNameNew.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(28, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Tên người dùng:"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.rdn6)
        Me.GroupBox2.Controls.Add(Me.rdn5)
        Me.GroupBox2.Controls.Add(Me.rdn4)
        Me.GroupBox2.Controls.Add(Me.rdn3)
        Me.GroupBox2.Controls.Add(Me.rdn1)
        Me.GroupBox2.Location = New System.Drawing.Point(329, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(178, 144)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Quyền hạn"
        '
        'rdn6
        '
        Me.rdn6.AutoSize = True
        Me.rdn6.Location = New System.Drawing.Point(18, 67)
        Me.rdn6.Name = "rdn6"
        Me.rdn6.Size = New System.Drawing.Size(113, 17)
        Me.rdn6.TabIndex = 2
        Me.rdn6.Text = "Bán và nhập hàng"
        Me.rdn6.UseVisualStyleBackColor = True
        '
        'rdn5
        '
        Me.rdn5.AutoSize = True
        Me.rdn5.Checked = True
        Me.rdn5.Location = New System.Drawing.Point(18, 116)
        Me.rdn5.Name = "rdn5"
        Me.rdn5.Size = New System.Drawing.Size(71, 17)
        Me.rdn5.TabIndex = 4
        Me.rdn5.TabStop = True
        Me.rdn5.Text = "Bán hàng"
        Me.rdn5.UseVisualStyleBackColor = True
        '
        'rdn4
        '
        Me.rdn4.AutoSize = True
        Me.rdn4.Location = New System.Drawing.Point(18, 92)
        Me.rdn4.Name = "rdn4"
        Me.rdn4.Size = New System.Drawing.Size(78, 17)
        Me.rdn4.TabIndex = 3
        Me.rdn4.Text = "Nhập hàng"
        Me.rdn4.UseVisualStyleBackColor = True
        '
        'rdn3
        '
        Me.rdn3.AutoSize = True
        Me.rdn3.Location = New System.Drawing.Point(18, 43)
        Me.rdn3.Name = "rdn3"
        Me.rdn3.Size = New System.Drawing.Size(61, 17)
        Me.rdn3.TabIndex = 1
        Me.rdn3.Text = "Quản lý"
        Me.rdn3.UseVisualStyleBackColor = True
        '
        'rdn1
        '
        Me.rdn1.AutoSize = True
        Me.rdn1.Location = New System.Drawing.Point(18, 19)
        Me.rdn1.Name = "rdn1"
        Me.rdn1.Size = New System.Drawing.Size(85, 17)
        Me.rdn1.TabIndex = 0
        Me.rdn1.Text = "Administrator"
        Me.rdn1.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'PhanQuyen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(536, 394)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PhanQuyen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Phân quyền & thêm người dùng"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbQuyenhan.ResumeLayout(False)
        Me.gbQuyenhan.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbQuyenhan As System.Windows.Forms.GroupBox
    Friend WithEvents rd1 As System.Windows.Forms.RadioButton
    Friend WithEvents rd5 As System.Windows.Forms.RadioButton
    Friend WithEvents rd4 As System.Windows.Forms.RadioButton
    Friend WithEvents rd3 As System.Windows.Forms.RadioButton
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtUserNew As System.Windows.Forms.TextBox
    Friend WithEvents txtNameNew As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdn5 As System.Windows.Forms.RadioButton
    Friend WithEvents rdn4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdn3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdn1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPass1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPass2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents rd6 As System.Windows.Forms.RadioButton
    Friend WithEvents rdn6 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
End Class
