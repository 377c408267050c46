<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Loading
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
        Me.lbXuly = New System.Windows.Forms.Label()
        Me.boder = New System.Windows.Forms.Panel()
        Me.lbKetnoi = New System.Windows.Forms.Label()
        Me.picLoad = New System.Windows.Forms.PictureBox()
        Me.boder.SuspendLayout()
        CType(Me.picLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbXuly
        '
        Me.lbXuly.AutoSize = True
        Me.lbXuly.BackColor = System.Drawing.Color.Transparent
        Me.lbXuly.Location = New System.Drawing.Point(36, 74)
        Me.lbXuly.Name = "lbXuly"
        Me.lbXuly.Size = New System.Drawing.Size(66, 13)
        Me.lbXuly.TabIndex = 1
        Me.lbXuly.Text = "Đang xử lý..."
        '
        'boder
        '
        Me.boder.BackColor = System.Drawing.Color.Transparent
        Me.boder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boder.Controls.Add(Me.lbKetnoi)
        Me.boder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boder.Location = New System.Drawing.Point(0, 0)
        Me.boder.Name = "boder"
        Me.boder.Size = New System.Drawing.Size(115, 91)
        Me.boder.TabIndex = 2
        '
        'lbKetnoi
        '
        Me.lbKetnoi.AutoSize = True
        Me.lbKetnoi.BackColor = System.Drawing.Color.Transparent
        Me.lbKetnoi.Location = New System.Drawing.Point(22, 73)
        Me.lbKetnoi.Name = "lbKetnoi"
        Me.lbKetnoi.Size = New System.Drawing.Size(91, 13)
        Me.lbKetnoi.TabIndex = 3
        Me.lbKetnoi.Text = "Đang tái kết nối..."
        Me.lbKetnoi.Visible = False
        '
        'picLoad
        '
        Me.picLoad.Image = My.Resources.Resources.loading_64
        Me.picLoad.Location = New System.Drawing.Point(33, 2)
        Me.picLoad.Name = "picLoad"
        Me.picLoad.Size = New System.Drawing.Size(69, 69)
        Me.picLoad.TabIndex = 0
        Me.picLoad.TabStop = False
        '
        'Loading
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(115, 91)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbXuly)
        Me.Controls.Add(Me.picLoad)
        Me.Controls.Add(Me.boder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Loading"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loading..."
        Me.TopMost = True
        Me.boder.ResumeLayout(False)
        Me.boder.PerformLayout()
        CType(Me.picLoad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picLoad As System.Windows.Forms.PictureBox
    Friend WithEvents lbXuly As System.Windows.Forms.Label
    Friend WithEvents boder As System.Windows.Forms.Panel
    Friend WithEvents lbKetnoi As System.Windows.Forms.Label
End Class
