<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LichSuEdit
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LichSuEdit))
        Me.DGVe = New Global.Fenvaza.SafeDataDridView()
        Me.date_change = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.solo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.field_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.old_value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.new_value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.user_do = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DGVx = New Global.Fenvaza.SafeDataDridView()
        Me.date_change_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.code_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ten_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.solo_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.user_do_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DGVgroup = New Global.Fenvaza.SafeDataDridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdMoment = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dpickerTo = New System.Windows.Forms.DateTimePicker()
        Me.dpickerFrom = New System.Windows.Forms.DateTimePicker()
        Me.rdAll = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTen = New System.Windows.Forms.TextBox()
        Me.rdTen = New System.Windows.Forms.RadioButton()
        Me.txtMa = New System.Windows.Forms.TextBox()
        Me.rdMa = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmbLoc = New System.Windows.Forms.ComboBox()
        Me.lbLoc = New System.Windows.Forms.Label()
        CType(Me.DGVe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DGVx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DGVgroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGVe
        '
        Me.DGVe.AllowUserToAddRows = False
        Me.DGVe.AllowUserToDeleteRows = False
        Me.DGVe.AllowUserToResizeRows = False
        Me.DGVe.BackgroundColor = System.Drawing.Color.White
        Me.DGVe.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.date_change, Me.code, Me.ten, Me.solo, Me.field_name, Me.old_value, Me.new_value, Me.user_do})
        Me.DGVe.Dock = System.Windows.Forms.DockStyle.Top
        Me.DGVe.Location = New System.Drawing.Point(3, 3)
        Me.DGVe.Name = "DGVe"
        Me.DGVe.ReadOnly = True
        Me.DGVe.RowHeadersVisible = False
        Me.DGVe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVe.ShowCellErrors = False
        Me.DGVe.ShowRowErrors = False
        Me.DGVe.Size = New System.Drawing.Size(889, 377)
        Me.DGVe.TabIndex = 0
        '
        'date_change
        '
        Me.date_change.DataPropertyName = "date_change"
        DataGridViewCellStyle1.Format = "dd/MM/yyyy HH:mm:ss"
        Me.date_change.DefaultCellStyle = DataGridViewCellStyle1
        Me.date_change.HeaderText = "Ngày giờ chỉnh sửa"
        Me.date_change.Name = "date_change"
        Me.date_change.ReadOnly = True
        Me.date_change.Width = 125
        '
        'code
        '
        Me.code.DataPropertyName = "code"
        Me.code.HeaderText = "Mã thuốc"
        Me.code.Name = "code"
        Me.code.ReadOnly = True
        Me.code.Width = 80
        '
        'ten
        '
        Me.ten.DataPropertyName = "name"
        Me.ten.HeaderText = "Tên thuốc, vật tư"
        Me.ten.Name = "ten"
        Me.ten.ReadOnly = True
        Me.ten.Width = 130
        '
        'solo
        '
        Me.solo.DataPropertyName = "lot"
        Me.solo.HeaderText = "Số lô"
        Me.solo.Name = "solo"
        Me.solo.ReadOnly = True
        Me.solo.Width = 80
        '
        'field_name
        '
        Me.field_name.DataPropertyName = "field_name"
        Me.field_name.HeaderText = "Nội dung chỉnh sửa"
        Me.field_name.Name = "field_name"
        Me.field_name.ReadOnly = True
        Me.field_name.Width = 125
        '
        'old_value
        '
        Me.old_value.DataPropertyName = "old_value"
        Me.old_value.HeaderText = "Trước khi sửa"
        Me.old_value.Name = "old_value"
        Me.old_value.ReadOnly = True
        Me.old_value.Width = 125
        '
        'new_value
        '
        Me.new_value.DataPropertyName = "new_value"
        Me.new_value.HeaderText = "Sau khi sửa"
        Me.new_value.Name = "new_value"
        Me.new_value.ReadOnly = True
        Me.new_value.Width = 125
        '
        'user_do
        '
        Me.user_do.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.user_do.DataPropertyName = "user_do"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.user_do.DefaultCellStyle = DataGridViewCellStyle2
        Me.user_do.HeaderText = "Người sửa"
        Me.user_do.Name = "user_do"
        Me.user_do.ReadOnly = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl1.Location = New System.Drawing.Point(0, 120)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(903, 429)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.DGVe)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(895, 403)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Lịch sử sửa thuốc/vật tư"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label1.Location = New System.Drawing.Point(5, 385)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(346, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "* Lưu ý: những sửa đổi về số lượng sẽ được ghi lại ở thống kê nhập kho"
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage2.Controls.Add(Me.DGVx)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(895, 403)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Lịch sử xóa thuốc/vật tư"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DGVx
        '
        Me.DGVx.AllowUserToAddRows = False
        Me.DGVx.AllowUserToDeleteRows = False
        Me.DGVx.AllowUserToResizeRows = False
        Me.DGVx.BackgroundColor = System.Drawing.Color.White
        Me.DGVx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVx.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.date_change_x, Me.code_x, Me.ten_x, Me.solo_x, Me.user_do_x})
        Me.DGVx.Location = New System.Drawing.Point(113, 7)
        Me.DGVx.Name = "DGVx"
        Me.DGVx.ReadOnly = True
        Me.DGVx.RowHeadersVisible = False
        Me.DGVx.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVx.ShowCellErrors = False
        Me.DGVx.ShowRowErrors = False
        Me.DGVx.Size = New System.Drawing.Size(669, 392)
        Me.DGVx.TabIndex = 1
        '
        'date_change_x
        '
        Me.date_change_x.DataPropertyName = "date_change"
        DataGridViewCellStyle3.Format = "dd/MM/yyyy HH:mm:ss"
        Me.date_change_x.DefaultCellStyle = DataGridViewCellStyle3
        Me.date_change_x.HeaderText = "Ngày giờ xóa"
        Me.date_change_x.Name = "date_change_x"
        Me.date_change_x.ReadOnly = True
        Me.date_change_x.Width = 125
        '
        'code_x
        '
        Me.code_x.DataPropertyName = "code"
        Me.code_x.HeaderText = "Mã thuốc"
        Me.code_x.Name = "code_x"
        Me.code_x.ReadOnly = True
        Me.code_x.Width = 80
        '
        'ten_x
        '
        Me.ten_x.DataPropertyName = "name"
        Me.ten_x.HeaderText = "Tên thuốc, vật tư"
        Me.ten_x.Name = "ten_x"
        Me.ten_x.ReadOnly = True
        Me.ten_x.Width = 200
        '
        'solo_x
        '
        Me.solo_x.DataPropertyName = "lot"
        Me.solo_x.HeaderText = "Số lô"
        Me.solo_x.Name = "solo_x"
        Me.solo_x.ReadOnly = True
        '
        'user_do_x
        '
        Me.user_do_x.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.user_do_x.DataPropertyName = "user_do"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.user_do_x.DefaultCellStyle = DataGridViewCellStyle4
        Me.user_do_x.HeaderText = "Người xóa"
        Me.user_do_x.Name = "user_do_x"
        Me.user_do_x.ReadOnly = True
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage3.Controls.Add(Me.DGVgroup)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(895, 403)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Lịch sử sửa/xóa nhóm"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DGVgroup
        '
        Me.DGVgroup.AllowUserToAddRows = False
        Me.DGVgroup.AllowUserToDeleteRows = False
        Me.DGVgroup.AllowUserToResizeRows = False
        Me.DGVgroup.BackgroundColor = System.Drawing.Color.White
        Me.DGVgroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVgroup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.DGVgroup.Location = New System.Drawing.Point(90, 7)
        Me.DGVgroup.Name = "DGVgroup"
        Me.DGVgroup.ReadOnly = True
        Me.DGVgroup.RowHeadersVisible = False
        Me.DGVgroup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVgroup.ShowCellErrors = False
        Me.DGVgroup.ShowRowErrors = False
        Me.DGVgroup.Size = New System.Drawing.Size(736, 392)
        Me.DGVgroup.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "date_change"
        DataGridViewCellStyle5.Format = "dd/MM/yyyy HH:mm:ss"
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ngày giờ chỉnh sửa"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 125
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "name"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Hành động"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "old_value"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Trước khi sửa"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 170
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "new_value"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Sau khi sửa"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 170
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "user_do"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn8.HeaderText = "Người sửa"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.rdMoment)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.dpickerTo)
        Me.GroupBox1.Controls.Add(Me.dpickerFrom)
        Me.GroupBox1.Controls.Add(Me.rdAll)
        Me.GroupBox1.Location = New System.Drawing.Point(159, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(286, 94)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lọc theo thời gian"
        '
        'rdMoment
        '
        Me.rdMoment.AutoSize = True
        Me.rdMoment.Location = New System.Drawing.Point(30, 39)
        Me.rdMoment.Name = "rdMoment"
        Me.rdMoment.Size = New System.Drawing.Size(135, 17)
        Me.rdMoment.TabIndex = 15
        Me.rdMoment.Text = "Trong khoảng thời gian"
        Me.rdMoment.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(144, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Đến"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(26, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Từ"
        '
        'dpickerTo
        '
        Me.dpickerTo.CustomFormat = "dd/MM/yyyy"
        Me.dpickerTo.Enabled = False
        Me.dpickerTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpickerTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpickerTo.Location = New System.Drawing.Point(181, 62)
        Me.dpickerTo.Name = "dpickerTo"
        Me.dpickerTo.Size = New System.Drawing.Size(80, 20)
        Me.dpickerTo.TabIndex = 12
        Me.dpickerTo.TabStop = False
        '
        'dpickerFrom
        '
        Me.dpickerFrom.CustomFormat = "dd/MM/yyyy"
        Me.dpickerFrom.Enabled = False
        Me.dpickerFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpickerFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpickerFrom.Location = New System.Drawing.Point(54, 62)
        Me.dpickerFrom.Name = "dpickerFrom"
        Me.dpickerFrom.Size = New System.Drawing.Size(80, 20)
        Me.dpickerFrom.TabIndex = 11
        Me.dpickerFrom.TabStop = False
        '
        'rdAll
        '
        Me.rdAll.AutoSize = True
        Me.rdAll.Checked = True
        Me.rdAll.Location = New System.Drawing.Point(30, 19)
        Me.rdAll.Name = "rdAll"
        Me.rdAll.Size = New System.Drawing.Size(107, 17)
        Me.rdAll.TabIndex = 0
        Me.rdAll.TabStop = True
        Me.rdAll.Text = "Từ trước đến nay"
        Me.rdAll.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtTen)
        Me.GroupBox2.Controls.Add(Me.rdTen)
        Me.GroupBox2.Controls.Add(Me.txtMa)
        Me.GroupBox2.Controls.Add(Me.rdMa)
        Me.GroupBox2.Location = New System.Drawing.Point(457, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(286, 94)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lọc theo mã/tên"
        '
        'txtTen
        '
        Me.txtTen.Enabled = False
        Me.txtTen.Location = New System.Drawing.Point(119, 62)
        Me.txtTen.Name = "txtTen"
        Me.txtTen.Size = New System.Drawing.Size(129, 20)
        Me.txtTen.TabIndex = 4
        '
        'rdTen
        '
        Me.rdTen.AutoSize = True
        Me.rdTen.Location = New System.Drawing.Point(34, 43)
        Me.rdTen.Name = "rdTen"
        Me.rdTen.Size = New System.Drawing.Size(107, 17)
        Me.rdTen.TabIndex = 3
        Me.rdTen.Text = "Tên thuốc, vật tư"
        Me.rdTen.UseVisualStyleBackColor = True
        '
        'txtMa
        '
        Me.txtMa.Location = New System.Drawing.Point(119, 17)
        Me.txtMa.Name = "txtMa"
        Me.txtMa.Size = New System.Drawing.Size(129, 20)
        Me.txtMa.TabIndex = 2
        '
        'rdMa
        '
        Me.rdMa.AutoSize = True
        Me.rdMa.Checked = True
        Me.rdMa.Location = New System.Drawing.Point(34, 19)
        Me.rdMa.Name = "rdMa"
        Me.rdMa.Size = New System.Drawing.Size(70, 17)
        Me.rdMa.TabIndex = 1
        Me.rdMa.TabStop = True
        Me.rdMa.Text = "Mã thuốc"
        Me.rdMa.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'cmbLoc
        '
        Me.cmbLoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLoc.FormattingEnabled = True
        Me.cmbLoc.Location = New System.Drawing.Point(423, 118)
        Me.cmbLoc.Name = "cmbLoc"
        Me.cmbLoc.Size = New System.Drawing.Size(121, 21)
        Me.cmbLoc.TabIndex = 2
        '
        'lbLoc
        '
        Me.lbLoc.AutoSize = True
        Me.lbLoc.BackColor = System.Drawing.Color.Transparent
        Me.lbLoc.Location = New System.Drawing.Point(546, 122)
        Me.lbLoc.Name = "lbLoc"
        Me.lbLoc.Size = New System.Drawing.Size(124, 13)
        Me.lbLoc.TabIndex = 2
        Me.lbLoc.Text = "(Lọc nội dung chỉnh sửa)"
        '
        'LichSuEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(903, 549)
        Me.Controls.Add(Me.lbLoc)
        Me.Controls.Add(Me.cmbLoc)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "LichSuEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lịch sử sửa đổi"
        CType(Me.DGVe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DGVx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DGVgroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdMoment As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dpickerTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpickerFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMa As System.Windows.Forms.TextBox
    Friend WithEvents rdMa As System.Windows.Forms.RadioButton
    Friend WithEvents txtTen As System.Windows.Forms.TextBox
    Friend WithEvents rdTen As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents date_change As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents field_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents old_value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents new_value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents user_do As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_change_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents code_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ten_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents user_do_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbLoc As System.Windows.Forms.ComboBox
    Friend WithEvents DGVe As Global.Fenvaza.SafeDataDridView
    Friend WithEvents DGVx As Global.Fenvaza.SafeDataDridView
    Friend WithEvents DGVgroup As Global.Fenvaza.SafeDataDridView
    Friend WithEvents lbLoc As System.Windows.Forms.Label
End Class
