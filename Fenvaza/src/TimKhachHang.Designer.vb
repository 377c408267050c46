<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimKhachHang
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
        Me.changeKhach = New System.Windows.Forms.TextBox()
        Me.changeList = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'changeKhach
        '
        Me.changeKhach.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.changeKhach.Location = New System.Drawing.Point(0, 4)
        Me.changeKhach.Name = "changeKhach"
        Me.changeKhach.Size = New System.Drawing.Size(236, 23)
        Me.changeKhach.TabIndex = 2
        '
        'changeList
        '
        Me.changeList.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.changeList.FormattingEnabled = True
        Me.changeList.ItemHeight = 16
        Me.changeList.Location = New System.Drawing.Point(0, 30)
        Me.changeList.Margin = New System.Windows.Forms.Padding(4)
        Me.changeList.Name = "changeList"
        Me.changeList.Size = New System.Drawing.Size(236, 164)
        Me.changeList.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(81, 201)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Chọn"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TimKhachHang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(237, 229)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.changeKhach)
        Me.Controls.Add(Me.changeList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "TimKhachHang"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Tìm khách hàng cũ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents changeKhach As System.Windows.Forms.TextBox
    Friend WithEvents changeList As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
