<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvetisForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdvetisForm))
        Me.WebAdv = New System.Windows.Forms.WebBrowser()
        Me.WebCount = New System.Windows.Forms.WebBrowser()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtLike = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picLike = New System.Windows.Forms.PictureBox()
        Me.picFace = New System.Windows.Forms.PictureBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbEXP = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.picLike, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebAdv
        '
        Me.WebAdv.AllowWebBrowserDrop = False
        Me.WebAdv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebAdv.IsWebBrowserContextMenuEnabled = False
        Me.WebAdv.Location = New System.Drawing.Point(0, 0)
        Me.WebAdv.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebAdv.Name = "WebAdv"
        Me.WebAdv.ScrollBarsEnabled = False
        Me.WebAdv.Size = New System.Drawing.Size(1260, 700)
        Me.WebAdv.TabIndex = 0
        Me.WebAdv.TabStop = False
        Me.WebAdv.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebAdv.Visible = False
        Me.WebAdv.WebBrowserShortcutsEnabled = False
        '
        'WebCount
        '
        Me.WebCount.AllowWebBrowserDrop = False
        Me.WebCount.IsWebBrowserContextMenuEnabled = False
        Me.WebCount.Location = New System.Drawing.Point(717, 550)
        Me.WebCount.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebCount.Name = "WebCount"
        Me.WebCount.ScrollBarsEnabled = False
        Me.WebCount.Size = New System.Drawing.Size(83, 50)
        Me.WebCount.TabIndex = 1
        Me.WebCount.TabStop = False
        Me.WebCount.Visible = False
        Me.WebCount.WebBrowserShortcutsEnabled = False
        '
        'Timer1
        '
        '
        'txtLike
        '
        Me.txtLike.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.txtLike.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLike.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLike.ForeColor = System.Drawing.Color.Blue
        Me.txtLike.Location = New System.Drawing.Point(30, 62)
        Me.txtLike.Multiline = True
        Me.txtLike.Name = "txtLike"
        Me.txtLike.ReadOnly = True
        Me.txtLike.Size = New System.Drawing.Size(95, 29)
        Me.txtLike.TabIndex = 10
        Me.txtLike.TabStop = False
        Me.txtLike.Tag = "Có x người like"
        Me.txtLike.Text = "Có x người like"
        Me.txtLike.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtLike.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.picLike)
        Me.Panel1.Controls.Add(Me.txtLike)
        Me.Panel1.Controls.Add(Me.picFace)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(132, 95)
        Me.Panel1.TabIndex = 1
        '
        'picLike
        '
        Me.picLike.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.picLike.Image = My.Resources.Resources._like
        Me.picLike.Location = New System.Drawing.Point(4, 62)
        Me.picLike.Name = "picLike"
        Me.picLike.Size = New System.Drawing.Size(27, 29)
        Me.picLike.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLike.TabIndex = 13
        Me.picLike.TabStop = False
        Me.picLike.Visible = False
        '
        'picFace
        '
        Me.picFace.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picFace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picFace.Image = My.Resources.Resources.img2
        Me.picFace.Location = New System.Drawing.Point(0, 0)
        Me.picFace.Name = "picFace"
        Me.picFace.Size = New System.Drawing.Size(132, 95)
        Me.picFace.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFace.TabIndex = 11
        Me.picFace.TabStop = False
        Me.picFace.Visible = False
        '
        'picHelp
        '
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp.Image = My.Resources.Resources.img4
        Me.picHelp.Location = New System.Drawing.Point(141, 3)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(130, 95)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHelp.TabIndex = 12
        Me.picHelp.TabStop = False
        Me.picHelp.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 138.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 144.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.picHelp, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 36)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(282, 101)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'lbEXP
        '
        Me.lbEXP.AutoSize = True
        Me.lbEXP.BackColor = System.Drawing.Color.White
        Me.lbEXP.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbEXP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbEXP.Location = New System.Drawing.Point(0, 687)
        Me.lbEXP.Name = "lbEXP"
        Me.lbEXP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbEXP.Size = New System.Drawing.Size(0, 13)
        Me.lbEXP.TabIndex = 3
        Me.lbEXP.Tag = "Thời hạn dùng bản online của bạn từ @ đến # (còn $ ngày)"
        Me.lbEXP.Visible = False
        '
        'AdvetisForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(1260, 700)
        Me.Controls.Add(Me.lbEXP)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.WebCount)
        Me.Controls.Add(Me.WebAdv)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AdvetisForm"
        Me.ShowInTaskbar = False
        Me.Text = "Loading..."
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picLike, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebAdv As System.Windows.Forms.WebBrowser
    Friend WithEvents WebCount As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtLike As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents picFace As System.Windows.Forms.PictureBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents picLike As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbEXP As System.Windows.Forms.Label
End Class
