<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeDrug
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
        Me.changeList = New System.Windows.Forms.ListBox
        Me.changeThuoc = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'changeList
        '
        Me.changeList.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.changeList.FormattingEnabled = True
        Me.changeList.ItemHeight = 16
        Me.changeList.Location = New System.Drawing.Point(3, 36)
        Me.changeList.Margin = New System.Windows.Forms.Padding(4)
        Me.changeList.Name = "changeList"
        Me.changeList.Size = New System.Drawing.Size(200, 196)
        Me.changeList.TabIndex = 0
        '
        'changeThuoc
        '
        Me.changeThuoc.Location = New System.Drawing.Point(3, 6)
        Me.changeThuoc.Name = "changeThuoc"
        Me.changeThuoc.Size = New System.Drawing.Size(200, 23)
        Me.changeThuoc.TabIndex = 0
        '
        'frmChangeDrug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleTurquoise
        Me.ClientSize = New System.Drawing.Size(209, 239)
        Me.ControlBox = False
        Me.Controls.Add(Me.changeThuoc)
        Me.Controls.Add(Me.changeList)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChangeDrug"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents changeList As System.Windows.Forms.ListBox
    Friend WithEvents changeThuoc As System.Windows.Forms.TextBox
End Class
