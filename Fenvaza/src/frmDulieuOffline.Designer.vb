<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDulieuOffline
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDulieuOffline))
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.lbRight = New System.Windows.Forms.Label()
        Me.lbWrong = New System.Windows.Forms.Label()
        Me.btnUse = New System.Windows.Forms.Button()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.txtNewPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPathData = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnChangeFile = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnNhap = New System.Windows.Forms.Button()
        Me.lbRightI = New System.Windows.Forms.Label()
        Me.lbWrongI = New System.Windows.Forms.Label()
        Me.btnCheckMDE = New System.Windows.Forms.Button()
        Me.txtPathOldVersion = New System.Windows.Forms.TextBox()
        Me.bntOldVersion = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNote
        '
        Me.txtNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNote.Location = New System.Drawing.Point(41, 147)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.Size = New System.Drawing.Size(387, 46)
        Me.txtNote.TabIndex = 9
        Me.txtNote.TabStop = False
        Me.txtNote.Text = resources.GetString("txtNote.Text")
        Me.txtNote.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNote.Visible = False
        '
        'lbRight
        '
        Me.lbRight.AutoSize = True
        Me.lbRight.BackColor = System.Drawing.Color.Transparent
        Me.lbRight.ForeColor = System.Drawing.Color.Blue
        Me.lbRight.Location = New System.Drawing.Point(147, 117)
        Me.lbRight.Name = "lbRight"
        Me.lbRight.Size = New System.Drawing.Size(169, 13)
        Me.lbRight.TabIndex = 8
        Me.lbRight.Text = "File dữ liệu hợp lệ, có thể sử dụng!"
        Me.lbRight.Visible = False
        '
        'lbWrong
        '
        Me.lbWrong.AutoSize = True
        Me.lbWrong.BackColor = System.Drawing.Color.Transparent
        Me.lbWrong.ForeColor = System.Drawing.Color.Red
        Me.lbWrong.Location = New System.Drawing.Point(124, 117)
        Me.lbWrong.Name = "lbWrong"
        Me.lbWrong.Size = New System.Drawing.Size(220, 13)
        Me.lbWrong.TabIndex = 7
        Me.lbWrong.Text = "File dữ liệu không hợp lệ, không thể sử dụng!"
        Me.lbWrong.Visible = False
        '
        'btnUse
        '
        Me.btnUse.Enabled = False
        Me.btnUse.ForeColor = System.Drawing.Color.Red
        Me.btnUse.Location = New System.Drawing.Point(328, 81)
        Me.btnUse.Name = "btnUse"
        Me.btnUse.Size = New System.Drawing.Size(56, 23)
        Me.btnUse.TabIndex = 6
        Me.btnUse.Text = "Sử dụng"
        Me.btnUse.UseVisualStyleBackColor = True
        '
        'btnCheck
        '
        Me.btnCheck.Enabled = False
        Me.btnCheck.ForeColor = System.Drawing.Color.Blue
        Me.btnCheck.Location = New System.Drawing.Point(82, 81)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(56, 23)
        Me.btnCheck.TabIndex = 5
        Me.btnCheck.Text = "Kiểm tra"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'txtNewPath
        '
        Me.txtNewPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNewPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewPath.ForeColor = System.Drawing.Color.Blue
        Me.txtNewPath.Location = New System.Drawing.Point(28, 43)
        Me.txtNewPath.Name = "txtNewPath"
        Me.txtNewPath.ReadOnly = True
        Me.txtNewPath.Size = New System.Drawing.Size(412, 23)
        Me.txtNewPath.TabIndex = 2
        Me.txtNewPath.Tag = ""
        Me.txtNewPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(152, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(196, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Đường dẫn file dữ liệu hiện tại"
        '
        'txtPathData
        '
        Me.txtPathData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPathData.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPathData.Location = New System.Drawing.Point(83, 42)
        Me.txtPathData.Name = "txtPathData"
        Me.txtPathData.ReadOnly = True
        Me.txtPathData.Size = New System.Drawing.Size(373, 23)
        Me.txtPathData.TabIndex = 0
        Me.txtPathData.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.data_ico
        Me.PictureBox1.Location = New System.Drawing.Point(44, 38)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(37, 31)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.bground
        Me.Button1.Location = New System.Drawing.Point(369, 71)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 22)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Đến vị trí file"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnChangeFile
        '
        Me.btnChangeFile.BackgroundImage = My.Resources.Resources.bground
        Me.btnChangeFile.ForeColor = System.Drawing.Color.Blue
        Me.btnChangeFile.Location = New System.Drawing.Point(28, 15)
        Me.btnChangeFile.Name = "btnChangeFile"
        Me.btnChangeFile.Size = New System.Drawing.Size(135, 22)
        Me.btnChangeFile.TabIndex = 13
        Me.btnChangeFile.Text = "Thay đổi file dữ liệu"
        Me.btnChangeFile.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 99)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(477, 235)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage1.Controls.Add(Me.btnNhap)
        Me.TabPage1.Controls.Add(Me.lbRightI)
        Me.TabPage1.Controls.Add(Me.lbWrongI)
        Me.TabPage1.Controls.Add(Me.btnCheckMDE)
        Me.TabPage1.Controls.Add(Me.txtPathOldVersion)
        Me.TabPage1.Controls.Add(Me.bntOldVersion)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(469, 209)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Nhập dữ liệu từ phiên bản cũ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnNhap
        '
        Me.btnNhap.Enabled = False
        Me.btnNhap.ForeColor = System.Drawing.Color.Red
        Me.btnNhap.Location = New System.Drawing.Point(309, 81)
        Me.btnNhap.Name = "btnNhap"
        Me.btnNhap.Size = New System.Drawing.Size(75, 23)
        Me.btnNhap.TabIndex = 19
        Me.btnNhap.Text = "Nhập dữ liệu"
        Me.btnNhap.UseVisualStyleBackColor = True
        '
        'lbRightI
        '
        Me.lbRightI.AutoSize = True
        Me.lbRightI.BackColor = System.Drawing.Color.Transparent
        Me.lbRightI.ForeColor = System.Drawing.Color.Blue
        Me.lbRightI.Location = New System.Drawing.Point(174, 142)
        Me.lbRightI.Name = "lbRightI"
        Me.lbRightI.Size = New System.Drawing.Size(121, 13)
        Me.lbRightI.TabIndex = 18
        Me.lbRightI.Text = "File hợp lệ, có thể nhập!"
        Me.lbRightI.Visible = False
        '
        'lbWrongI
        '
        Me.lbWrongI.AutoSize = True
        Me.lbWrongI.BackColor = System.Drawing.Color.Transparent
        Me.lbWrongI.ForeColor = System.Drawing.Color.Red
        Me.lbWrongI.Location = New System.Drawing.Point(145, 142)
        Me.lbWrongI.Name = "lbWrongI"
        Me.lbWrongI.Size = New System.Drawing.Size(179, 13)
        Me.lbWrongI.TabIndex = 17
        Me.lbWrongI.Text = "File không phù hợp, không thể nhập"
        Me.lbWrongI.Visible = False
        '
        'btnCheckMDE
        '
        Me.btnCheckMDE.Enabled = False
        Me.btnCheckMDE.ForeColor = System.Drawing.Color.Blue
        Me.btnCheckMDE.Location = New System.Drawing.Point(82, 81)
        Me.btnCheckMDE.Name = "btnCheckMDE"
        Me.btnCheckMDE.Size = New System.Drawing.Size(56, 23)
        Me.btnCheckMDE.TabIndex = 16
        Me.btnCheckMDE.Text = "Kiểm tra"
        Me.btnCheckMDE.UseVisualStyleBackColor = True
        '
        'txtPathOldVersion
        '
        Me.txtPathOldVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPathOldVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPathOldVersion.ForeColor = System.Drawing.Color.Blue
        Me.txtPathOldVersion.Location = New System.Drawing.Point(28, 43)
        Me.txtPathOldVersion.Name = "txtPathOldVersion"
        Me.txtPathOldVersion.ReadOnly = True
        Me.txtPathOldVersion.Size = New System.Drawing.Size(412, 23)
        Me.txtPathOldVersion.TabIndex = 14
        Me.txtPathOldVersion.Tag = ""
        Me.txtPathOldVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bntOldVersion
        '
        Me.bntOldVersion.BackgroundImage = My.Resources.Resources.bground
        Me.bntOldVersion.ForeColor = System.Drawing.Color.Blue
        Me.bntOldVersion.Location = New System.Drawing.Point(28, 15)
        Me.bntOldVersion.Name = "bntOldVersion"
        Me.bntOldVersion.Size = New System.Drawing.Size(135, 22)
        Me.bntOldVersion.TabIndex = 15
        Me.bntOldVersion.Text = "Tìm đến phiên bản cũ"
        Me.bntOldVersion.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = My.Resources.Resources.bground
        Me.TabPage2.Controls.Add(Me.txtNewPath)
        Me.TabPage2.Controls.Add(Me.btnChangeFile)
        Me.TabPage2.Controls.Add(Me.btnCheck)
        Me.TabPage2.Controls.Add(Me.txtNote)
        Me.TabPage2.Controls.Add(Me.lbRight)
        Me.TabPage2.Controls.Add(Me.btnUse)
        Me.TabPage2.Controls.Add(Me.lbWrong)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(469, 209)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Đổi dữ liệu"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'frmDulieuOffline
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.ClientSize = New System.Drawing.Size(501, 341)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPathData)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDulieuOffline"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dữ liệu offline"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPathData As System.Windows.Forms.TextBox
    Friend WithEvents btnUse As System.Windows.Forms.Button
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents txtNewPath As System.Windows.Forms.TextBox
    Friend WithEvents lbRight As System.Windows.Forms.Label
    Friend WithEvents lbWrong As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnChangeFile As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtPathOldVersion As System.Windows.Forms.TextBox
    Friend WithEvents bntOldVersion As System.Windows.Forms.Button
    Friend WithEvents btnCheckMDE As System.Windows.Forms.Button
    Friend WithEvents btnNhap As System.Windows.Forms.Button
    Friend WithEvents lbRightI As System.Windows.Forms.Label
    Friend WithEvents lbWrongI As System.Windows.Forms.Label
End Class
