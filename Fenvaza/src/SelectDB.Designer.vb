<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectDB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectDB))
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.btnThem = New System.Windows.Forms.Button()
        Me.btnAn = New System.Windows.Forms.Button()
        Me.btnBoan = New System.Windows.Forms.Button()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.txtTen = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 24
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(252, 244)
        Me.ListBox1.TabIndex = 0
        '
        'btnThem
        '
        Me.btnThem.BackgroundImage = My.Resources.Resources.bground
        Me.btnThem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnThem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThem.ForeColor = System.Drawing.Color.Blue
        Me.btnThem.Location = New System.Drawing.Point(316, 12)
        Me.btnThem.Name = "btnThem"
        Me.btnThem.Size = New System.Drawing.Size(164, 37)
        Me.btnThem.TabIndex = 1
        Me.btnThem.Text = "Thêm cơ sở dữ liệu cho quầy thuốc mới"
        Me.btnThem.UseVisualStyleBackColor = True
        '
        'btnAn
        '
        Me.btnAn.BackgroundImage = My.Resources.Resources.bground
        Me.btnAn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAn.ForeColor = System.Drawing.Color.Fuchsia
        Me.btnAn.Location = New System.Drawing.Point(316, 162)
        Me.btnAn.Name = "btnAn"
        Me.btnAn.Size = New System.Drawing.Size(164, 37)
        Me.btnAn.TabIndex = 3
        Me.btnAn.Text = "Ẩn cơ sở dữ liệu cho quầy thuốc được chọn"
        Me.btnAn.UseVisualStyleBackColor = True
        '
        'btnBoan
        '
        Me.btnBoan.BackgroundImage = My.Resources.Resources.bground
        Me.btnBoan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBoan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBoan.ForeColor = System.Drawing.Color.Indigo
        Me.btnBoan.Location = New System.Drawing.Point(316, 219)
        Me.btnBoan.Name = "btnBoan"
        Me.btnBoan.Size = New System.Drawing.Size(164, 37)
        Me.btnBoan.TabIndex = 4
        Me.btnBoan.Text = "Bỏ ẩn sở dữ liệu cho quầy thuốc được chọn"
        Me.btnBoan.UseVisualStyleBackColor = True
        '
        'btnRename
        '
        Me.btnRename.BackgroundImage = My.Resources.Resources.bground
        Me.btnRename.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRename.ForeColor = System.Drawing.Color.Blue
        Me.btnRename.Location = New System.Drawing.Point(12, 40)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(164, 37)
        Me.btnRename.TabIndex = 2
        Me.btnRename.Text = "Đổi tên cơ sở dữ liệu cho quầy thuốc được chọn"
        Me.btnRename.UseVisualStyleBackColor = True
        '
        'txtTen
        '
        Me.txtTen.Location = New System.Drawing.Point(11, 14)
        Me.txtTen.Name = "txtTen"
        Me.txtTen.Size = New System.Drawing.Size(164, 20)
        Me.txtTen.TabIndex = 5
        Me.txtTen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTen.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTen)
        Me.GroupBox1.Controls.Add(Me.btnRename)
        Me.GroupBox1.Location = New System.Drawing.Point(306, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(185, 81)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'SelectDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(508, 268)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnBoan)
        Me.Controls.Add(Me.btnAn)
        Me.Controls.Add(Me.btnThem)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SelectDB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thêm/Ẩn các quầy thuốc"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents btnThem As System.Windows.Forms.Button
    Friend WithEvents btnAn As System.Windows.Forms.Button
    Friend WithEvents btnBoan As System.Windows.Forms.Button
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents txtTen As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
