<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KiemKho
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KiemKho))
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ckHet = New System.Windows.Forms.CheckBox
        Me.ckCB = New System.Windows.Forms.CheckBox
        Me.ckSL = New System.Windows.Forms.CheckBox
        Me.btnKiem1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDonvi = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chkExpD = New System.Windows.Forms.CheckBox
        Me.btnKiem2 = New System.Windows.Forms.Button
        Me.lb22 = New System.Windows.Forms.Label
        Me.lb2 = New System.Windows.Forms.Label
        Me.txtNgay2 = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.btnKiem3 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtNgay3 = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnKiem4 = New System.Windows.Forms.Button
        Me.DV = New Global.Fenvaza.SafeDataDridView
        Me.tennhom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mathuoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ten_hluong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.solo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.soluong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.donvi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.handung = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bntExcel = New System.Windows.Forms.Button
        Me.lbTitle = New System.Windows.Forms.Label
        Me.lbTotal = New System.Windows.Forms.Label
        Me.noExp = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.DV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(17, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 36)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "KIỂM KHO"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.check_invent
        Me.PictureBox1.Location = New System.Drawing.Point(23, 58)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(171, 126)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(217, 58)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(277, 126)
        Me.TabControl1.TabIndex = 2
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.Controls.Add(Me.ckHet)
        Me.TabPage1.Controls.Add(Me.ckCB)
        Me.TabPage1.Controls.Add(Me.ckSL)
        Me.TabPage1.Controls.Add(Me.btnKiem1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtDonvi)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(269, 100)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Kiểm số lượng"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ckHet
        '
        Me.ckHet.AutoSize = True
        Me.ckHet.ForeColor = System.Drawing.Color.Red
        Me.ckHet.Location = New System.Drawing.Point(161, 28)
        Me.ckHet.Name = "ckHet"
        Me.ckHet.Size = New System.Drawing.Size(102, 17)
        Me.ckHet.TabIndex = 7
        Me.ckHet.Text = "Số lượng đã hết"
        Me.ckHet.UseVisualStyleBackColor = True
        '
        'ckCB
        '
        Me.ckCB.AutoSize = True
        Me.ckCB.ForeColor = System.Drawing.Color.Fuchsia
        Me.ckCB.Location = New System.Drawing.Point(8, 28)
        Me.ckCB.Name = "ckCB"
        Me.ckCB.Size = New System.Drawing.Size(116, 17)
        Me.ckCB.TabIndex = 6
        Me.ckCB.Text = "Số lượng cảnh báo"
        Me.ckCB.UseVisualStyleBackColor = True
        '
        'ckSL
        '
        Me.ckSL.AutoSize = True
        Me.ckSL.ForeColor = System.Drawing.Color.Blue
        Me.ckSL.Location = New System.Drawing.Point(8, 7)
        Me.ckSL.Name = "ckSL"
        Me.ckSL.Size = New System.Drawing.Size(174, 17)
        Me.ckSL.TabIndex = 5
        Me.ckSL.Text = "Số lượng còn ít hơn hoặc bằng"
        Me.ckSL.UseVisualStyleBackColor = True
        '
        'btnKiem1
        '
        Me.btnKiem1.BackgroundImage = My.Resources.Resources.bground
        Me.btnKiem1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnKiem1.Location = New System.Drawing.Point(100, 54)
        Me.btnKiem1.Name = "btnKiem1"
        Me.btnKiem1.Size = New System.Drawing.Size(75, 23)
        Me.btnKiem1.TabIndex = 1
        Me.btnKiem1.Text = "Kiểm"
        Me.btnKiem1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(226, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "đơn vị"
        '
        'txtDonvi
        '
        Me.txtDonvi.Location = New System.Drawing.Point(181, 5)
        Me.txtDonvi.Name = "txtDonvi"
        Me.txtDonvi.Size = New System.Drawing.Size(38, 20)
        Me.txtDonvi.TabIndex = 0
        Me.txtDonvi.Text = "1"
        Me.txtDonvi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.noExp)
        Me.TabPage2.Controls.Add(Me.chkExpD)
        Me.TabPage2.Controls.Add(Me.btnKiem2)
        Me.TabPage2.Controls.Add(Me.lb22)
        Me.TabPage2.Controls.Add(Me.lb2)
        Me.TabPage2.Controls.Add(Me.txtNgay2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(269, 100)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Hạn dùng"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkExpD
        '
        Me.chkExpD.AutoSize = True
        Me.chkExpD.ForeColor = System.Drawing.Color.Red
        Me.chkExpD.Location = New System.Drawing.Point(96, 35)
        Me.chkExpD.Name = "chkExpD"
        Me.chkExpD.Size = New System.Drawing.Size(79, 17)
        Me.chkExpD.TabIndex = 4
        Me.chkExpD.Text = "Đã hết hạn"
        Me.chkExpD.UseVisualStyleBackColor = True
        '
        'btnKiem2
        '
        Me.btnKiem2.BackgroundImage = My.Resources.Resources.bground
        Me.btnKiem2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnKiem2.Location = New System.Drawing.Point(100, 54)
        Me.btnKiem2.Name = "btnKiem2"
        Me.btnKiem2.Size = New System.Drawing.Size(75, 23)
        Me.btnKiem2.TabIndex = 5
        Me.btnKiem2.Text = "Kiểm"
        Me.btnKiem2.UseVisualStyleBackColor = True
        '
        'lb22
        '
        Me.lb22.AutoSize = True
        Me.lb22.Location = New System.Drawing.Point(168, 13)
        Me.lb22.Name = "lb22"
        Me.lb22.Size = New System.Drawing.Size(30, 13)
        Me.lb22.TabIndex = 6
        Me.lb22.Text = "ngày"
        '
        'lb2
        '
        Me.lb2.AutoSize = True
        Me.lb2.Location = New System.Drawing.Point(41, 13)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(62, 13)
        Me.lb2.TabIndex = 4
        Me.lb2.Text = "Trong vòng"
        '
        'txtNgay2
        '
        Me.txtNgay2.Location = New System.Drawing.Point(109, 9)
        Me.txtNgay2.Name = "txtNgay2"
        Me.txtNgay2.Size = New System.Drawing.Size(56, 20)
        Me.txtNgay2.TabIndex = 3
        Me.txtNgay2.Text = "30"
        Me.txtNgay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage3.Controls.Add(Me.btnKiem3)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.txtNgay3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(269, 100)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Chưa bán được"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnKiem3
        '
        Me.btnKiem3.BackgroundImage = My.Resources.Resources.bground
        Me.btnKiem3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnKiem3.Location = New System.Drawing.Point(100, 54)
        Me.btnKiem3.Name = "btnKiem3"
        Me.btnKiem3.Size = New System.Drawing.Size(75, 23)
        Me.btnKiem3.TabIndex = 7
        Me.btnKiem3.Text = "Kiểm"
        Me.btnKiem3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(168, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "ngày"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(41, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Trong vòng"
        '
        'txtNgay3
        '
        Me.txtNgay3.Location = New System.Drawing.Point(109, 9)
        Me.txtNgay3.Name = "txtNgay3"
        Me.txtNgay3.Size = New System.Drawing.Size(56, 20)
        Me.txtNgay3.TabIndex = 6
        Me.txtNgay3.Text = "90"
        Me.txtNgay3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage4
        '
        Me.TabPage4.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.btnKiem4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(269, 100)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Kiểm lỗi"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(72, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 39)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Kiểm lỗi nhập liệu:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Giá bán nhỏ hơn giá mua" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Giá bán" & _
            " bằng 0"
        '
        'btnKiem4
        '
        Me.btnKiem4.BackgroundImage = My.Resources.Resources.bground
        Me.btnKiem4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnKiem4.Location = New System.Drawing.Point(100, 54)
        Me.btnKiem4.Name = "btnKiem4"
        Me.btnKiem4.Size = New System.Drawing.Size(75, 23)
        Me.btnKiem4.TabIndex = 8
        Me.btnKiem4.Text = "Kiểm"
        Me.btnKiem4.UseVisualStyleBackColor = True
        '
        'DV
        '
        Me.DV.AllowUserToAddRows = False
        Me.DV.AllowUserToDeleteRows = False
        Me.DV.AllowUserToResizeRows = False
        Me.DV.BackgroundColor = System.Drawing.Color.White
        Me.DV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tennhom, Me.mathuoc, Me.ten_hluong, Me.solo, Me.soluong, Me.donvi, Me.handung})
        Me.DV.Location = New System.Drawing.Point(23, 221)
        Me.DV.MultiSelect = False
        Me.DV.Name = "DV"
        Me.DV.ReadOnly = True
        Me.DV.RowHeadersVisible = False
        Me.DV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DV.Size = New System.Drawing.Size(630, 240)
        Me.DV.TabIndex = 3
        '
        'tennhom
        '
        Me.tennhom.HeaderText = "Thuộc nhóm"
        Me.tennhom.Name = "tennhom"
        Me.tennhom.ReadOnly = True
        Me.tennhom.Width = 125
        '
        'mathuoc
        '
        Me.mathuoc.HeaderText = "Mã VT"
        Me.mathuoc.Name = "mathuoc"
        Me.mathuoc.ReadOnly = True
        Me.mathuoc.Width = 75
        '
        'ten_hluong
        '
        Me.ten_hluong.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ten_hluong.HeaderText = "Tên/Hàm lượng"
        Me.ten_hluong.Name = "ten_hluong"
        Me.ten_hluong.ReadOnly = True
        '
        'solo
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.solo.DefaultCellStyle = DataGridViewCellStyle9
        Me.solo.HeaderText = "Số lô"
        Me.solo.Name = "solo"
        Me.solo.ReadOnly = True
        Me.solo.Width = 65
        '
        'soluong
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = "N0"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.soluong.DefaultCellStyle = DataGridViewCellStyle10
        Me.soluong.HeaderText = "Số lượng"
        Me.soluong.Name = "soluong"
        Me.soluong.ReadOnly = True
        Me.soluong.Width = 75
        '
        'donvi
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.donvi.DefaultCellStyle = DataGridViewCellStyle11
        Me.donvi.HeaderText = "ĐV"
        Me.donvi.Name = "donvi"
        Me.donvi.ReadOnly = True
        Me.donvi.Width = 45
        '
        'handung
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "dd/MM/yyyy"
        Me.handung.DefaultCellStyle = DataGridViewCellStyle12
        Me.handung.HeaderText = "Hạn dùng"
        Me.handung.Name = "handung"
        Me.handung.ReadOnly = True
        Me.handung.Width = 80
        '
        'bntExcel
        '
        Me.bntExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bntExcel.Image = My.Resources.Resources.Excel
        Me.bntExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.bntExcel.Location = New System.Drawing.Point(588, 102)
        Me.bntExcel.Name = "bntExcel"
        Me.bntExcel.Size = New System.Drawing.Size(65, 61)
        Me.bntExcel.TabIndex = 22
        Me.bntExcel.TabStop = False
        Me.bntExcel.Text = "Xuất Excel"
        Me.bntExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.bntExcel.UseVisualStyleBackColor = True
        '
        'lbTitle
        '
        Me.lbTitle.AutoSize = True
        Me.lbTitle.BackColor = System.Drawing.Color.Transparent
        Me.lbTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitle.ForeColor = System.Drawing.Color.Blue
        Me.lbTitle.Location = New System.Drawing.Point(23, 198)
        Me.lbTitle.Name = "lbTitle"
        Me.lbTitle.Size = New System.Drawing.Size(109, 17)
        Me.lbTitle.TabIndex = 23
        Me.lbTitle.Text = "Danh sách kiểm"
        '
        'lbTotal
        '
        Me.lbTotal.AutoSize = True
        Me.lbTotal.BackColor = System.Drawing.Color.Transparent
        Me.lbTotal.Location = New System.Drawing.Point(23, 464)
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(34, 13)
        Me.lbTotal.TabIndex = 24
        Me.lbTotal.Text = "Total:"
        '
        'noExp
        '
        Me.noExp.AutoSize = True
        Me.noExp.Checked = True
        Me.noExp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.noExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.noExp.Location = New System.Drawing.Point(71, 78)
        Me.noExp.Name = "noExp"
        Me.noExp.Size = New System.Drawing.Size(127, 17)
        Me.noExp.TabIndex = 7
        Me.noExp.Text = "Không tính mã đã hết"
        Me.noExp.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(61, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "("
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(192, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = ")"
        '
        'KiemKho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(680, 488)
        Me.Controls.Add(Me.lbTotal)
        Me.Controls.Add(Me.lbTitle)
        Me.Controls.Add(Me.bntExcel)
        Me.Controls.Add(Me.DV)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "KiemKho"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Kiểm kho"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.DV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnKiem1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDonvi As System.Windows.Forms.TextBox
    Friend WithEvents btnKiem2 As System.Windows.Forms.Button
    Friend WithEvents lb22 As System.Windows.Forms.Label
    Friend WithEvents lb2 As System.Windows.Forms.Label
    Friend WithEvents txtNgay2 As System.Windows.Forms.TextBox
    Friend WithEvents chkExpD As System.Windows.Forms.CheckBox
    Friend WithEvents btnKiem3 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNgay3 As System.Windows.Forms.TextBox
    Friend WithEvents bntExcel As System.Windows.Forms.Button
    Friend WithEvents lbTitle As System.Windows.Forms.Label
    Friend WithEvents lbTotal As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnKiem4 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tennhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mathuoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ten_hluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents solo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soluong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents donvi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents handung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ckSL As System.Windows.Forms.CheckBox
    Friend WithEvents ckHet As System.Windows.Forms.CheckBox
    Friend WithEvents ckCB As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents noExp As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DV As Global.Fenvaza.SafeDataDridView
End Class
