''' <summary>
''' Opens as an MDI child of Fenvaza with a list of the customer names in DsKhachHang, positioned
''' beside FBanLe's buyer box. Typing narrows the list, and the button copies the chosen name into
''' that box. The window closes whenever it loses focus.
''' </summary>
Public Class TimKhachHang
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = My.Forms.Fenvaza
        Me.Show()
    End Sub

    Private Sub TimKhachHang_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Closed after this message: under Mono, Deactivate also comes while this MDI child's own Close
        ' runs, and a second Close inside it breaks the MDI parent.
        BeginInvoke(New MethodInvoker(AddressOf Close))
    End Sub
    Dim dtv As DataView
    Private Sub changeKhach_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changeKhach.TextChanged
        ' The name is wrapped in * wildcards, so any name containing the typed text matches.
        dtv.RowFilter = "nguoimua like '*" & ExExcel.TextFilter(changeKhach) & "*'"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With nothing selected the buyer box is left unchanged.
        If changeList.SelectedIndex = -1 Then Exit Sub
        My.Forms.Fenvaza.FBanLe.txtNguoimua.Text = changeList.Text
        Me.Close()
    End Sub

    Private Sub TimKhachHang_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtv = New DataView(Connecting.dtSet.Tables("DsKhachHang"))
        changeList.DataSource = dtv
        dtv.RowFilter = "nguoimua like '*" & ExExcel.TextFilter(changeKhach) & "*' "
        changeList.DisplayMember = "nguoimua"
        changeList.ValueMember = "nguoimua"

        ' Puts the window's bottom edge near the buyer box, in the sale window's coordinates, with
        ' a fixed 49-pixel offset.
        Me.Top = My.Forms.Fenvaza.FBanLe.Top + My.Forms.Fenvaza.FBanLe.txtNguoimua.Top - Me.Height + 49
        Me.Left = My.Forms.Fenvaza.FBanLe.Left + My.Forms.Fenvaza.FBanLe.txtNguoimua.Left
    End Sub
End Class
