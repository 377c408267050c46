<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Thaydoi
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.ten_hluong_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.solo_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.donvi_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.handung_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tonkho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mathuoc_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giagoc_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dongia_them = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.thongtin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ten_hluong_them, Me.solo_them, Me.donvi_them, Me.handung_them, Me.tonkho, Me.mathuoc_them, Me.giagoc_them, Me.dongia_them, Me.thongtin})
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(0, 0)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(424, 91)
        Me.DGV.TabIndex = 0
        '
        'ten_hluong_them
        '
        Me.ten_hluong_them.DataPropertyName = "ten_hluong"
        Me.ten_hluong_them.HeaderText = "Tên thuốc/vật tư"
        Me.ten_hluong_them.Name = "ten_hluong_them"
        Me.ten_hluong_them.ReadOnly = True
        Me.ten_hluong_them.Width = 120
        '
        'solo_them
        '
        Me.solo_them.DataPropertyName = "solo"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.solo_them.DefaultCellStyle = DataGridViewCellStyle1
        Me.solo_them.HeaderText = "Số lô"
        Me.solo_them.Name = "solo_them"
        Me.solo_them.ReadOnly = True
        Me.solo_them.Width = 65
        '
        'donvi_them
        '
        Me.donvi_them.DataPropertyName = "donvi"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.donvi_them.DefaultCellStyle = DataGridViewCellStyle2
        Me.donvi_them.HeaderText = "Đơn vị"
        Me.donvi_them.Name = "donvi_them"
        Me.donvi_them.ReadOnly = True
        Me.donvi_them.Width = 65
        '
        'handung_them
        '
        Me.handung_them.DataPropertyName = "handung"
        DataGridViewCellStyle3.Format = "yyyy-MM-dd"
        Me.handung_them.DefaultCellStyle = DataGridViewCellStyle3
        Me.handung_them.HeaderText = "Hạn dùng"
        Me.handung_them.Name = "handung_them"
        Me.handung_them.ReadOnly = True
        Me.handung_them.Width = 80
        '
        'tonkho
        '
        Me.tonkho.DataPropertyName = "soluong"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.tonkho.DefaultCellStyle = DataGridViewCellStyle4
        Me.tonkho.HeaderText = "Tồn kho"
        Me.tonkho.Name = "tonkho"
        Me.tonkho.ReadOnly = True
        Me.tonkho.Width = 70
        '
        'mathuoc_them
        '
        Me.mathuoc_them.DataPropertyName = "mathuoc"
        Me.mathuoc_them.HeaderText = "mathuoc"
        Me.mathuoc_them.Name = "mathuoc_them"
        Me.mathuoc_them.ReadOnly = True
        Me.mathuoc_them.Visible = False
        '
        'giagoc_them
        '
        Me.giagoc_them.DataPropertyName = "giagoc"
        Me.giagoc_them.HeaderText = "giagoc_them"
        Me.giagoc_them.Name = "giagoc_them"
        Me.giagoc_them.ReadOnly = True
        Me.giagoc_them.Visible = False
        '
        'dongia_them
        '
        Me.dongia_them.DataPropertyName = "dongia"
        Me.dongia_them.HeaderText = "dongia_them"
        Me.dongia_them.Name = "dongia_them"
        Me.dongia_them.ReadOnly = True
        Me.dongia_them.Visible = False
        '
        'thongtin
        '
        Me.thongtin.DataPropertyName = "thongtin"
        Me.thongtin.HeaderText = "thongtin"
        Me.thongtin.Name = "thongtin"
        Me.thongtin.ReadOnly = True
        Me.thongtin.Visible = False
        '
        'Thaydoi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 91)
        Me.Controls.Add(Me.DGV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Thaydoi"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = " Trùng tên:"
        Me.TopMost = True
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents ten_hluong_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donvi_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents handung_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tonkho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mathuoc_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giagoc_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dongia_them As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thongtin As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
