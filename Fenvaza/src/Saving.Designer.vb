<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Saving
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
        Me.boder = New System.Windows.Forms.Panel
        Me.lbThuoc = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tientrinhBar = New System.Windows.Forms.ProgressBar
        Me.boder.SuspendLayout()
        Me.SuspendLayout()
        '
        'boder
        '
        Me.boder.BackColor = System.Drawing.Color.Transparent
        Me.boder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boder.Controls.Add(Me.lbThuoc)
        Me.boder.Controls.Add(Me.Label1)
        Me.boder.Controls.Add(Me.tientrinhBar)
        Me.boder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boder.Location = New System.Drawing.Point(0, 0)
        Me.boder.Name = "boder"
        Me.boder.Size = New System.Drawing.Size(299, 50)
        Me.boder.TabIndex = 2
        '
        'lbThuoc
        '
        Me.lbThuoc.AutoSize = True
        Me.lbThuoc.Location = New System.Drawing.Point(125, 33)
        Me.lbThuoc.Name = "lbThuoc"
        Me.lbThuoc.Size = New System.Drawing.Size(47, 13)
        Me.lbThuoc.TabIndex = 2
        Me.lbThuoc.Text = "medic48"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(102, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Đang lưu dữ liệu..."
        '
        'tientrinhBar
        '
        Me.tientrinhBar.Location = New System.Drawing.Point(20, 18)
        Me.tientrinhBar.Name = "tientrinhBar"
        Me.tientrinhBar.Size = New System.Drawing.Size(257, 12)
        Me.tientrinhBar.TabIndex = 0
        '
        'Saving
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(299, 50)
        Me.ControlBox = False
        Me.Controls.Add(Me.boder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Saving"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loading..."
        Me.TopMost = True
        Me.boder.ResumeLayout(False)
        Me.boder.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents boder As System.Windows.Forms.Panel
    Friend WithEvents tientrinhBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbThuoc As System.Windows.Forms.Label
End Class
