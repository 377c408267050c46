<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XemTheoDonLS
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
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupByGridx1 = New Global.Fenvaza.GroupByGridxx()
        Me.stt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ngayban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hoadonID = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.mathuoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ten_hluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.slban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.solo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.donvi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dongia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.thanhtien_thuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ghichu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nguoiban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.GroupByGridx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupByGridx1
        '
        Me.GroupByGridx1.AllowUserToAddRows = False
        Me.GroupByGridx1.AllowUserToDeleteRows = False
        Me.GroupByGridx1.AllowUserToResizeRows = False
        Me.GroupByGridx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GroupByGridx1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stt, Me.ngayban, Me.hoadonID, Me.mathuoc, Me.ten_hluong, Me.slban, Me.solo, Me.donvi, Me.soluong, Me.dongia, Me.thanhtien_thuc, Me.ghichu, Me.nguoiban})
        Me.GroupByGridx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupByGridx1.Location = New System.Drawing.Point(0, 0)
        Me.GroupByGridx1.Name = "GroupByGridx1"
        Me.GroupByGridx1.ReadOnly = True
        Me.GroupByGridx1.RowHeadersVisible = False
        Me.GroupByGridx1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GroupByGridx1.Size = New System.Drawing.Size(922, 327)
        Me.GroupByGridx1.TabIndex = 0
        '
        'stt
        '
        Me.stt.HeaderText = "stt"
        Me.stt.Name = "stt"
        Me.stt.ReadOnly = True
        Me.stt.Visible = False
        '
        'ngayban
        '
        DataGridViewCellStyle16.Format = "dd/MM/yyyy"
        Me.ngayban.DefaultCellStyle = DataGridViewCellStyle16
        Me.ngayban.HeaderText = "Ngày bán"
        Me.ngayban.Name = "ngayban"
        Me.ngayban.ReadOnly = True
        Me.ngayban.Width = 80
        '
        'hoadonID
        '
        Me.hoadonID.HeaderText = "Mã đơn"
        Me.hoadonID.Name = "hoadonID"
        Me.hoadonID.ReadOnly = True
        Me.hoadonID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.hoadonID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.hoadonID.VisitedLinkColor = System.Drawing.Color.Blue
        Me.hoadonID.Width = 70
        '
        'mathuoc
        '
        Me.mathuoc.HeaderText = "Mã thuốc"
        Me.mathuoc.Name = "mathuoc"
        Me.mathuoc.ReadOnly = True
        Me.mathuoc.Width = 80
        '
        'ten_hluong
        '
        Me.ten_hluong.HeaderText = "Tên/Hàm lượng"
        Me.ten_hluong.Name = "ten_hluong"
        Me.ten_hluong.ReadOnly = True
        Me.ten_hluong.Width = 120
        '
        'slban
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Format = "N0"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.slban.DefaultCellStyle = DataGridViewCellStyle21
        Me.slban.HeaderText = "S Lượng"
        Me.slban.Name = "slban"
        Me.slban.ReadOnly = True
        Me.slban.Width = 75
        '
        'solo
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.solo.DefaultCellStyle = DataGridViewCellStyle17
        Me.solo.HeaderText = "Lô"
        Me.solo.Name = "solo"
        Me.solo.ReadOnly = True
        Me.solo.Width = 50
        '
        'donvi
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.donvi.DefaultCellStyle = DataGridViewCellStyle18
        Me.donvi.HeaderText = "ĐV"
        Me.donvi.Name = "donvi"
        Me.donvi.ReadOnly = True
        Me.donvi.Width = 45
        '
        'soluong
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Format = "N0"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.soluong.DefaultCellStyle = DataGridViewCellStyle19
        Me.soluong.HeaderText = "Tồn kho"
        Me.soluong.Name = "soluong"
        Me.soluong.ReadOnly = True
        Me.soluong.Width = 75
        '
        'dongia
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N0"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.dongia.DefaultCellStyle = DataGridViewCellStyle20
        Me.dongia.HeaderText = "Đơn giá"
        Me.dongia.Name = "dongia"
        Me.dongia.ReadOnly = True
        Me.dongia.Width = 75
        '
        'thanhtien_thuc
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N0"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.thanhtien_thuc.DefaultCellStyle = DataGridViewCellStyle15
        Me.thanhtien_thuc.HeaderText = "Thành tiền"
        Me.thanhtien_thuc.Name = "thanhtien_thuc"
        Me.thanhtien_thuc.ReadOnly = True
        Me.thanhtien_thuc.Width = 85
        '
        'ghichu
        '
        Me.ghichu.HeaderText = "Ghi chú"
        Me.ghichu.Name = "ghichu"
        Me.ghichu.ReadOnly = True
        Me.ghichu.Width = 75
        '
        'nguoiban
        '
        Me.nguoiban.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.nguoiban.DefaultCellStyle = DataGridViewCellStyle14
        Me.nguoiban.HeaderText = "Người bán"
        Me.nguoiban.Name = "nguoiban"
        Me.nguoiban.ReadOnly = True
        '
        'XemTheoDonLS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(922, 327)
        Me.Controls.Add(Me.GroupByGridx1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "XemTheoDonLS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Danh sách bán theo từng đơn"
        Me.TopMost = True
        CType(Me.GroupByGridx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupByGridx1 As Global.Fenvaza.GroupByGridxx
    Friend WithEvents stt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ngayban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hoadonID As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents mathuoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ten_hluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents slban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donvi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dongia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thanhtien_thuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ghichu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nguoiban As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
