<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuNhom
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cmdXacNhan = New System.Windows.Forms.Button()
        Me.cmdHuyBo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(9, 9)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(202, 20)
        Me.TextBox1.TabIndex = 0
        '
        'cmdXacNhan
        '
        Me.cmdXacNhan.Location = New System.Drawing.Point(213, 8)
        Me.cmdXacNhan.Name = "cmdXacNhan"
        Me.cmdXacNhan.Size = New System.Drawing.Size(61, 22)
        Me.cmdXacNhan.TabIndex = 2
        Me.cmdXacNhan.Text = "Xác nhận"
        Me.cmdXacNhan.UseVisualStyleBackColor = True
        '
        'cmdHuyBo
        '
        Me.cmdHuyBo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdHuyBo.Location = New System.Drawing.Point(277, 8)
        Me.cmdHuyBo.Name = "cmdHuyBo"
        Me.cmdHuyBo.Size = New System.Drawing.Size(61, 22)
        Me.cmdHuyBo.TabIndex = 1
        Me.cmdHuyBo.Text = "Hủy bỏ"
        Me.cmdHuyBo.UseVisualStyleBackColor = True
        '
        'frmMenuNhom
        '
        Me.AcceptButton = Me.cmdXacNhan
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.cmdHuyBo
        Me.ClientSize = New System.Drawing.Size(344, 38)
        Me.Controls.Add(Me.cmdHuyBo)
        Me.Controls.Add(Me.cmdXacNhan)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenuNhom"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdXacNhan As System.Windows.Forms.Button
    Friend WithEvents cmdHuyBo As System.Windows.Forms.Button
End Class
