<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XemTheoDon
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupByGrid1 = New Global.Fenvaza.GroupByGridxx()
        Me.hoadonID = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ten_hluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.slban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.donvi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.solo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dongia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.thanhtien_thuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ghichu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.GroupByGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupByGrid1
        '
        Me.GroupByGrid1.AllowUserToAddRows = False
        Me.GroupByGrid1.AllowUserToDeleteRows = False
        Me.GroupByGrid1.AllowUserToResizeRows = False
        Me.GroupByGrid1.BackgroundColor = System.Drawing.Color.White
        Me.GroupByGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GroupByGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.hoadonID, Me.ten_hluong, Me.slban, Me.donvi, Me.solo, Me.soluong, Me.dongia, Me.thanhtien_thuc, Me.ghichu})
        Me.GroupByGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupByGrid1.Location = New System.Drawing.Point(0, 0)
        Me.GroupByGrid1.Name = "GroupByGrid1"
        Me.GroupByGrid1.ReadOnly = True
        Me.GroupByGrid1.RowHeadersVisible = False
        Me.GroupByGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GroupByGrid1.Size = New System.Drawing.Size(800, 327)
        Me.GroupByGrid1.TabIndex = 0
        '
        'hoadonID
        '
        Me.hoadonID.HeaderText = "Mã Đơn"
        Me.hoadonID.Name = "hoadonID"
        Me.hoadonID.ReadOnly = True
        Me.hoadonID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.hoadonID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.hoadonID.VisitedLinkColor = System.Drawing.Color.Blue
        Me.hoadonID.Width = 120
        '
        'ten_hluong
        '
        Me.ten_hluong.HeaderText = "Tên thuốc/Vật tư"
        Me.ten_hluong.Name = "ten_hluong"
        Me.ten_hluong.ReadOnly = True
        Me.ten_hluong.Width = 160
        '
        'slban
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.slban.DefaultCellStyle = DataGridViewCellStyle1
        Me.slban.HeaderText = "Số lượng"
        Me.slban.Name = "slban"
        Me.slban.ReadOnly = True
        Me.slban.Width = 60
        '
        'donvi
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.donvi.DefaultCellStyle = DataGridViewCellStyle2
        Me.donvi.HeaderText = "Đơn vị"
        Me.donvi.Name = "donvi"
        Me.donvi.ReadOnly = True
        Me.donvi.Width = 60
        '
        'solo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.solo.DefaultCellStyle = DataGridViewCellStyle3
        Me.solo.HeaderText = "Số lô"
        Me.solo.Name = "solo"
        Me.solo.ReadOnly = True
        Me.solo.Width = 70
        '
        'soluong
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.soluong.DefaultCellStyle = DataGridViewCellStyle4
        Me.soluong.HeaderText = "Tồn kho"
        Me.soluong.Name = "soluong"
        Me.soluong.ReadOnly = True
        Me.soluong.Width = 70
        '
        'dongia
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = "0"
        Me.dongia.DefaultCellStyle = DataGridViewCellStyle5
        Me.dongia.HeaderText = "Đơn giá"
        Me.dongia.Name = "dongia"
        Me.dongia.ReadOnly = True
        Me.dongia.Width = 70
        '
        'thanhtien_thuc
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = "0"
        Me.thanhtien_thuc.DefaultCellStyle = DataGridViewCellStyle6
        Me.thanhtien_thuc.HeaderText = "Thành Tiền"
        Me.thanhtien_thuc.Name = "thanhtien_thuc"
        Me.thanhtien_thuc.ReadOnly = True
        Me.thanhtien_thuc.Width = 70
        '
        'ghichu
        '
        Me.ghichu.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ghichu.HeaderText = "Ghi chú"
        Me.ghichu.Name = "ghichu"
        Me.ghichu.ReadOnly = True
        '
        'XemTheoDon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 327)
        Me.Controls.Add(Me.GroupByGrid1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "XemTheoDon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Danh sách bán theo từng đơn"
        Me.TopMost = True
        CType(Me.GroupByGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupByGrid1 As Global.Fenvaza.GroupByGridxx
    Friend WithEvents hoadonID As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents ten_hluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents slban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donvi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dongia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thanhtien_thuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ghichu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
