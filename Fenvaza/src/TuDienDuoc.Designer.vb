<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TuDienDuoc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TuDienDuoc))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lsTudien = New System.Windows.Forms.ListBox()
        Me.txtTimkiem = New System.Windows.Forms.TextBox()
        Me.txtTongHop = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBietDuoc = New System.Windows.Forms.TextBox()
        Me.lsBietduoc = New System.Windows.Forms.ListBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtTonghopBD = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'lsTudien
        '
        Me.lsTudien.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsTudien.FormattingEnabled = True
        Me.lsTudien.ItemHeight = 15
        Me.lsTudien.Location = New System.Drawing.Point(8, 61)
        Me.lsTudien.Name = "lsTudien"
        Me.lsTudien.Size = New System.Drawing.Size(227, 409)
        Me.lsTudien.TabIndex = 1
        '
        'txtTimkiem
        '
        Me.txtTimkiem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimkiem.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimkiem.Location = New System.Drawing.Point(8, 34)
        Me.txtTimkiem.Name = "txtTimkiem"
        Me.txtTimkiem.Size = New System.Drawing.Size(227, 23)
        Me.txtTimkiem.TabIndex = 0
        '
        'txtTongHop
        '
        Me.txtTongHop.BackColor = System.Drawing.Color.White
        Me.txtTongHop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTongHop.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTongHop.ForeColor = System.Drawing.Color.Blue
        Me.txtTongHop.Location = New System.Drawing.Point(241, 61)
        Me.txtTongHop.Multiline = True
        Me.txtTongHop.Name = "txtTongHop"
        Me.txtTongHop.ReadOnly = True
        Me.txtTongHop.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTongHop.Size = New System.Drawing.Size(427, 409)
        Me.txtTongHop.TabIndex = 5
        Me.txtTongHop.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Tìm kiếm tên hoạt chất"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.pills_and_tablets
        Me.PictureBox1.Location = New System.Drawing.Point(301, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(367, 50)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(474, 505)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "*Lưu ý: thông tin chỉ mang tính tham khảo"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(680, 502)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtBietDuoc)
        Me.TabPage1.Controls.Add(Me.lsBietduoc)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.txtTonghopBD)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(672, 476)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Biệt dược lưu hành trên thị trường"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.nhathuoc
        Me.PictureBox2.Location = New System.Drawing.Point(301, 6)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(367, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Tìm kiếm tên biệt dược"
        '
        'txtBietDuoc
        '
        Me.txtBietDuoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBietDuoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBietDuoc.Location = New System.Drawing.Point(8, 34)
        Me.txtBietDuoc.Name = "txtBietDuoc"
        Me.txtBietDuoc.Size = New System.Drawing.Size(227, 23)
        Me.txtBietDuoc.TabIndex = 7
        '
        'lsBietduoc
        '
        Me.lsBietduoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsBietduoc.FormattingEnabled = True
        Me.lsBietduoc.ItemHeight = 15
        Me.lsBietduoc.Location = New System.Drawing.Point(8, 61)
        Me.lsBietduoc.Name = "lsBietduoc"
        Me.lsBietduoc.Size = New System.Drawing.Size(227, 409)
        Me.lsBietduoc.TabIndex = 8
        Me.lsBietduoc.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(71, 97)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(100, 18)
        Me.TextBox1.TabIndex = 12
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "Đang tải, xin đợi..."
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTonghopBD
        '
        Me.txtTonghopBD.BackColor = System.Drawing.Color.White
        Me.txtTonghopBD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTonghopBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTonghopBD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtTonghopBD.Location = New System.Drawing.Point(241, 61)
        Me.txtTonghopBD.Multiline = True
        Me.txtTonghopBD.Name = "txtTonghopBD"
        Me.txtTonghopBD.ReadOnly = True
        Me.txtTonghopBD.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTonghopBD.Size = New System.Drawing.Size(427, 409)
        Me.txtTonghopBD.TabIndex = 10
        Me.txtTonghopBD.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage2.Controls.Add(Me.txtTongHop)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.txtTimkiem)
        Me.TabPage2.Controls.Add(Me.lsTudien)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(672, 476)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Hoạt chất"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TuDienDuoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(680, 527)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TuDienDuoc"
        Me.Text = "Tra cứu biệt dược"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lsTudien As System.Windows.Forms.ListBox
    Friend WithEvents txtTimkiem As System.Windows.Forms.TextBox
    Friend WithEvents txtTongHop As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBietDuoc As System.Windows.Forms.TextBox
    Friend WithEvents lsBietduoc As System.Windows.Forms.ListBox
    Friend WithEvents txtTonghopBD As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
