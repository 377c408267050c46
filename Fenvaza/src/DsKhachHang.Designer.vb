<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DsKhachHang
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DsKhachHang))
        Me.timkiem = New System.Windows.Forms.TextBox()
        Me.khachList = New System.Windows.Forms.ListBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupByGrid1 = New Global.Fenvaza.GroupByGridxx()
        Me.ngayban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hoadonID = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ten_hluong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.solo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.slban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.thanhtien_thuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nguoiban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ghichu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.GroupByGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'timkiem
        '
        Me.timkiem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.timkiem.Location = New System.Drawing.Point(3, 3)
        Me.timkiem.Name = "timkiem"
        Me.timkiem.Size = New System.Drawing.Size(168, 20)
        Me.timkiem.TabIndex = 0
        '
        'khachList
        '
        Me.khachList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.khachList.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.khachList.FormattingEnabled = True
        Me.khachList.ItemHeight = 16
        Me.khachList.Location = New System.Drawing.Point(4, 30)
        Me.khachList.Margin = New System.Windows.Forms.Padding(4)
        Me.khachList.Name = "khachList"
        Me.khachList.Size = New System.Drawing.Size(166, 308)
        Me.khachList.TabIndex = 1
        '
        'GroupByGrid1
        '
        Me.GroupByGrid1.AllowUserToAddRows = False
        Me.GroupByGrid1.AllowUserToDeleteRows = False
        Me.GroupByGrid1.BackgroundColor = System.Drawing.Color.White
        Me.GroupByGrid1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GroupByGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GroupByGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ngayban, Me.hoadonID, Me.ten_hluong, Me.solo, Me.slban, Me.thanhtien_thuc, Me.nguoiban, Me.ghichu})
        Me.GroupByGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupByGrid1.Location = New System.Drawing.Point(0, 0)
        Me.GroupByGrid1.Name = "GroupByGrid1"
        Me.GroupByGrid1.ReadOnly = True
        Me.GroupByGrid1.RowHeadersVisible = False
        Me.GroupByGrid1.Size = New System.Drawing.Size(606, 352)
        Me.GroupByGrid1.TabIndex = 2
        '
        'ngayban
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "dd/MM/yyyy"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ngayban.DefaultCellStyle = DataGridViewCellStyle1
        Me.ngayban.HeaderText = "Ngày mua"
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
        Me.hoadonID.Width = 90
        '
        'ten_hluong
        '
        Me.ten_hluong.HeaderText = "Tên thuốc/ Vật tư"
        Me.ten_hluong.Name = "ten_hluong"
        Me.ten_hluong.ReadOnly = True
        Me.ten_hluong.Width = 150
        '
        'solo
        '
        Me.solo.HeaderText = "Số lô"
        Me.solo.Name = "solo"
        Me.solo.ReadOnly = True
        Me.solo.Width = 80
        '
        'slban
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.slban.DefaultCellStyle = DataGridViewCellStyle2
        Me.slban.HeaderText = "Số lượng"
        Me.slban.Name = "slban"
        Me.slban.ReadOnly = True
        Me.slban.Width = 75
        '
        'thanhtien_thuc
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = "0"
        Me.thanhtien_thuc.DefaultCellStyle = DataGridViewCellStyle3
        Me.thanhtien_thuc.HeaderText = "Thành tiền"
        Me.thanhtien_thuc.Name = "thanhtien_thuc"
        Me.thanhtien_thuc.ReadOnly = True
        Me.thanhtien_thuc.Width = 90
        '
        'nguoiban
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.nguoiban.DefaultCellStyle = DataGridViewCellStyle4
        Me.nguoiban.HeaderText = "Người bán"
        Me.nguoiban.Name = "nguoiban"
        Me.nguoiban.ReadOnly = True
        Me.nguoiban.Width = 80
        '
        'ghichu
        '
        Me.ghichu.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ghichu.HeaderText = "Ghi chú"
        Me.ghichu.Name = "ghichu"
        Me.ghichu.ReadOnly = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackgroundImage = My.Resources.Resources.bground
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupByGrid1)
        Me.SplitContainer1.Size = New System.Drawing.Size(784, 352)
        Me.SplitContainer1.SplitterDistance = 174
        Me.SplitContainer1.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackgroundImage = My.Resources.Resources.bground
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.timkiem, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.khachList, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(174, 352)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'DsKhachHang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(784, 352)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DsKhachHang"
        Me.Text = "Danh sách khách hàng"
        CType(Me.GroupByGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents timkiem As System.Windows.Forms.TextBox
    Friend WithEvents khachList As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupByGrid1 As Global.Fenvaza.GroupByGridxx
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ngayban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hoadonID As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents ten_hluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents slban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents thanhtien_thuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nguoiban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ghichu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
