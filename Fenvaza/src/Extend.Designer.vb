<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Extend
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Extend))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnExtend = New System.Windows.Forms.Button()
        Me.c0 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ct1 = New System.Windows.Forms.Button()
        Me.c2 = New System.Windows.Forms.CheckBox()
        Me.c1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.LightCyan
        Me.TextBox1.Location = New System.Drawing.Point(305, 41)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(172, 174)
        Me.TextBox1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(308, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Chi tiết"
        '
        'btnExtend
        '
        Me.btnExtend.BackgroundImage = My.Resources.Resources.bground
        Me.btnExtend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExtend.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExtend.Image = My.Resources.Resources.cole
        Me.btnExtend.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExtend.Location = New System.Drawing.Point(94, 167)
        Me.btnExtend.Name = "btnExtend"
        Me.btnExtend.Size = New System.Drawing.Size(160, 53)
        Me.btnExtend.TabIndex = 5
        Me.btnExtend.Text = "HOÀN THÀNH"
        Me.btnExtend.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExtend.UseVisualStyleBackColor = True
        '
        'c0
        '
        Me.c0.AutoSize = True
        Me.c0.BackColor = System.Drawing.Color.Transparent
        Me.c0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c0.Location = New System.Drawing.Point(29, 22)
        Me.c0.Name = "c0"
        Me.c0.Size = New System.Drawing.Size(124, 21)
        Me.c0.TabIndex = 6
        Me.c0.Text = "Không mở rộng"
        Me.c0.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ct1)
        Me.GroupBox1.Controls.Add(Me.c2)
        Me.GroupBox1.Controls.Add(Me.c1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(29, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(247, 100)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mở rộng"
        '
        'ct1
        '
        Me.ct1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ct1.Location = New System.Drawing.Point(133, 29)
        Me.ct1.Name = "ct1"
        Me.ct1.Size = New System.Drawing.Size(50, 16)
        Me.ct1.TabIndex = 9
        Me.ct1.Text = "Chi tiết"
        Me.ct1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ct1.UseVisualStyleBackColor = True
        '
        'c2
        '
        Me.c2.AutoSize = True
        Me.c2.BackColor = System.Drawing.Color.Transparent
        Me.c2.Enabled = False
        Me.c2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c2.Location = New System.Drawing.Point(12, 61)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(233, 21)
        Me.c2.TabIndex = 8
        Me.c2.Text = "Mở rộng mức 2 (Đang phát triển)"
        Me.c2.UseVisualStyleBackColor = False
        '
        'c1
        '
        Me.c1.AutoSize = True
        Me.c1.BackColor = System.Drawing.Color.Transparent
        Me.c1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c1.Location = New System.Drawing.Point(12, 27)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(121, 21)
        Me.c1.TabIndex = 7
        Me.c1.Text = "Mở rộng mức 1"
        Me.c1.UseVisualStyleBackColor = False
        '
        'Extend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.ClientSize = New System.Drawing.Size(500, 261)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.c0)
        Me.Controls.Add(Me.btnExtend)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Extend"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mở rộng chức năng"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExtend As System.Windows.Forms.Button
    Friend WithEvents c0 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ct1 As System.Windows.Forms.Button
    Friend WithEvents c2 As System.Windows.Forms.CheckBox
    Friend WithEvents c1 As System.Windows.Forms.CheckBox
End Class
