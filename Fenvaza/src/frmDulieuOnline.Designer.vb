<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDulieuOnline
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDulieuOnline))
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.lbRight = New System.Windows.Forms.Label()
        Me.lbWrong = New System.Windows.Forms.Label()
        Me.btnUse = New System.Windows.Forms.Button()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNewCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtNote
        '
        Me.txtNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNote.Location = New System.Drawing.Point(54, 204)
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
        Me.lbRight.Location = New System.Drawing.Point(176, 172)
        Me.lbRight.Name = "lbRight"
        Me.lbRight.Size = New System.Drawing.Size(148, 13)
        Me.lbRight.TabIndex = 8
        Me.lbRight.Text = "Mã số hợp lệ, có thể sử dụng!"
        Me.lbRight.Visible = False
        '
        'lbWrong
        '
        Me.lbWrong.AutoSize = True
        Me.lbWrong.BackColor = System.Drawing.Color.Transparent
        Me.lbWrong.ForeColor = System.Drawing.Color.Red
        Me.lbWrong.Location = New System.Drawing.Point(200, 172)
        Me.lbWrong.Name = "lbWrong"
        Me.lbWrong.Size = New System.Drawing.Size(101, 13)
        Me.lbWrong.TabIndex = 7
        Me.lbWrong.Text = "Mã số không hợp lệ"
        Me.lbWrong.Visible = False
        '
        'btnUse
        '
        Me.btnUse.Enabled = False
        Me.btnUse.ForeColor = System.Drawing.Color.Red
        Me.btnUse.Location = New System.Drawing.Point(320, 136)
        Me.btnUse.Name = "btnUse"
        Me.btnUse.Size = New System.Drawing.Size(56, 23)
        Me.btnUse.TabIndex = 6
        Me.btnUse.Text = "Sử dụng"
        Me.btnUse.UseVisualStyleBackColor = True
        '
        'btnCheck
        '
        Me.btnCheck.ForeColor = System.Drawing.Color.Blue
        Me.btnCheck.Location = New System.Drawing.Point(222, 136)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(56, 23)
        Me.btnCheck.TabIndex = 5
        Me.btnCheck.Text = "Kiểm tra"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'btnPaste
        '
        Me.btnPaste.Location = New System.Drawing.Point(128, 136)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(44, 23)
        Me.btnPaste.TabIndex = 4
        Me.btnPaste.Text = "Paste"
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(187, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Mã số sử dụng mới"
        '
        'txtNewCode
        '
        Me.txtNewCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewCode.ForeColor = System.Drawing.Color.Blue
        Me.txtNewCode.Location = New System.Drawing.Point(44, 107)
        Me.txtNewCode.Name = "txtNewCode"
        Me.txtNewCode.Size = New System.Drawing.Size(412, 23)
        Me.txtNewCode.TabIndex = 2
        Me.txtNewCode.Tag = ""
        Me.txtNewCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(175, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Mã số sử dụng hiện tại"
        '
        'txtCode
        '
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.Location = New System.Drawing.Point(44, 42)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.ReadOnly = True
        Me.txtCode.Size = New System.Drawing.Size(412, 23)
        Me.txtCode.TabIndex = 0
        Me.txtCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.data_online_ico
        Me.PictureBox1.Location = New System.Drawing.Point(44, 67)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(37, 37)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'frmDulieuOnline
        '
        Me.AcceptButton = Me.btnCheck
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bground
        Me.ClientSize = New System.Drawing.Size(501, 274)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.lbRight)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbWrong)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.btnUse)
        Me.Controls.Add(Me.txtNewCode)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnPaste)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDulieuOnline"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dữ liệu online"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents btnUse As System.Windows.Forms.Button
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents btnPaste As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNewCode As System.Windows.Forms.TextBox
    Friend WithEvents lbRight As System.Windows.Forms.Label
    Friend WithEvents lbWrong As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
