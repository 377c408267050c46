<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Exporting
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
        Me.boder = New System.Windows.Forms.Panel()
        Me.btnHuy = New System.Windows.Forms.Button()
        Me.txtCells = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tientrinhBar = New System.Windows.Forms.ProgressBar()
        Me.boder.SuspendLayout()
        Me.SuspendLayout()
        '
        'boder
        '
        Me.boder.BackColor = System.Drawing.Color.Transparent
        Me.boder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boder.Controls.Add(Me.btnHuy)
        Me.boder.Controls.Add(Me.txtCells)
        Me.boder.Controls.Add(Me.Label1)
        Me.boder.Controls.Add(Me.tientrinhBar)
        Me.boder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boder.Location = New System.Drawing.Point(0, 0)
        Me.boder.Name = "boder"
        Me.boder.Size = New System.Drawing.Size(299, 58)
        Me.boder.TabIndex = 2
        '
        'btnHuy
        '
        Me.btnHuy.BackgroundImage = My.Resources.Resources.bground
        Me.btnHuy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHuy.ForeColor = System.Drawing.Color.Red
        Me.btnHuy.Location = New System.Drawing.Point(220, 32)
        Me.btnHuy.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHuy.Name = "btnHuy"
        Me.btnHuy.Size = New System.Drawing.Size(77, 22)
        Me.btnHuy.TabIndex = 3
        Me.btnHuy.TabStop = False
        Me.btnHuy.Text = "Hủy tiến trình"
        Me.btnHuy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHuy.UseVisualStyleBackColor = True
        '
        'txtCells
        '
        Me.txtCells.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCells.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCells.Location = New System.Drawing.Point(117, 37)
        Me.txtCells.Name = "txtCells"
        Me.txtCells.ReadOnly = True
        Me.txtCells.Size = New System.Drawing.Size(63, 13)
        Me.txtCells.TabIndex = 2
        Me.txtCells.TabStop = False
        Me.txtCells.Text = "0"
        Me.txtCells.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(51, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(207, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Đang xử lý (mất khoảng 60 phút 60 giây)..."
        '
        'tientrinhBar
        '
        Me.tientrinhBar.Location = New System.Drawing.Point(20, 18)
        Me.tientrinhBar.Name = "tientrinhBar"
        Me.tientrinhBar.Size = New System.Drawing.Size(257, 12)
        Me.tientrinhBar.TabIndex = 0
        '
        'Exporting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(299, 58)
        Me.ControlBox = False
        Me.Controls.Add(Me.boder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Exporting"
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
    Friend WithEvents txtCells As System.Windows.Forms.TextBox
    Friend WithEvents btnHuy As System.Windows.Forms.Button
End Class
