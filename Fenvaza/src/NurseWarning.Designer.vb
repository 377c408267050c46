<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NurseWarning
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtGanhethan = New System.Windows.Forms.TextBox()
        Me.txtDahethan = New System.Windows.Forms.TextBox()
        Me.txtDahetSL = New System.Windows.Forms.TextBox()
        Me.txtGanhetSL = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ckNowarning = New System.Windows.Forms.CheckBox()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.Label1.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label1.Location = New System.Drawing.Point(191, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cảnh báo số lượng,hạn dùng"
        '
        'txtGanhethan
        '
        Me.txtGanhethan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.txtGanhethan.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtGanhethan.ForeColor = System.Drawing.Color.Blue
        Me.txtGanhethan.Location = New System.Drawing.Point(175, 49)
        Me.txtGanhethan.Name = "txtGanhethan"
        Me.txtGanhethan.ReadOnly = True
        Me.txtGanhethan.Size = New System.Drawing.Size(151, 13)
        Me.txtGanhethan.TabIndex = 3
        Me.txtGanhethan.TabStop = False
        Me.txtGanhethan.Tag = "+ Gần hết hạn: "
        Me.txtGanhethan.Text = "+ Gần hết hạn: "
        '
        'txtDahethan
        '
        Me.txtDahethan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.txtDahethan.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDahethan.ForeColor = System.Drawing.Color.Red
        Me.txtDahethan.Location = New System.Drawing.Point(175, 65)
        Me.txtDahethan.Name = "txtDahethan"
        Me.txtDahethan.ReadOnly = True
        Me.txtDahethan.Size = New System.Drawing.Size(151, 13)
        Me.txtDahethan.TabIndex = 4
        Me.txtDahethan.TabStop = False
        Me.txtDahethan.Tag = "** Đã hết hạn: "
        Me.txtDahethan.Text = "** Đã hết hạn: "
        '
        'txtDahetSL
        '
        Me.txtDahetSL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.txtDahetSL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDahetSL.ForeColor = System.Drawing.Color.Red
        Me.txtDahetSL.Location = New System.Drawing.Point(175, 97)
        Me.txtDahetSL.Name = "txtDahetSL"
        Me.txtDahetSL.ReadOnly = True
        Me.txtDahetSL.Size = New System.Drawing.Size(151, 13)
        Me.txtDahetSL.TabIndex = 6
        Me.txtDahetSL.TabStop = False
        Me.txtDahetSL.Tag = "** Số lượng đã hết: "
        Me.txtDahetSL.Text = "** Số lượng đã hết: "
        '
        'txtGanhetSL
        '
        Me.txtGanhetSL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.txtGanhetSL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtGanhetSL.ForeColor = System.Drawing.Color.Teal
        Me.txtGanhetSL.Location = New System.Drawing.Point(175, 81)
        Me.txtGanhetSL.Name = "txtGanhetSL"
        Me.txtGanhetSL.ReadOnly = True
        Me.txtGanhetSL.Size = New System.Drawing.Size(151, 13)
        Me.txtGanhetSL.TabIndex = 5
        Me.txtGanhetSL.TabStop = False
        Me.txtGanhetSL.Tag = "+ Số lượng cảnh báo: "
        Me.txtGanhetSL.Text = "+ Số lượng cảnh báo:"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Button1
        '
        Me.Button1.Image = Global.Fenvaza.My.Resources.Resources.Del
        Me.Button1.Location = New System.Drawing.Point(305, 119)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 27)
        Me.Button1.TabIndex = 7
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.PictureBox2.Image = Global.Fenvaza.My.Resources.Resources.red_bell
        Me.PictureBox2.Location = New System.Drawing.Point(161, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(31, 28)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = Global.Fenvaza.My.Resources.Resources.warning1
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(337, 257)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Timer2
        '
        '
        'ckNowarning
        '
        Me.ckNowarning.AutoSize = True
        Me.ckNowarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckNowarning.Location = New System.Drawing.Point(209, 240)
        Me.ckNowarning.Name = "ckNowarning"
        Me.ckNowarning.Size = New System.Drawing.Size(125, 16)
        Me.ckNowarning.TabIndex = 8
        Me.ckNowarning.Text = "Không hiện cảnh báo nữa"
        Me.ckNowarning.UseVisualStyleBackColor = True
        '
        'NurseWarning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(338, 257)
        Me.Controls.Add(Me.ckNowarning)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtDahetSL)
        Me.Controls.Add(Me.txtGanhetSL)
        Me.Controls.Add(Me.txtDahethan)
        Me.Controls.Add(Me.txtGanhethan)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "NurseWarning"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "NurseWarning"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(188, Byte), Integer))
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGanhethan As System.Windows.Forms.TextBox
    Friend WithEvents txtDahethan As System.Windows.Forms.TextBox
    Friend WithEvents txtDahetSL As System.Windows.Forms.TextBox
    Friend WithEvents txtGanhetSL As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ckNowarning As System.Windows.Forms.CheckBox
End Class
