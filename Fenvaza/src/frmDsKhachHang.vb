''' <summary>
''' Dropdown of customer names (nguoimua) from dtSet's DsKhachHang table, shown as a child of
''' Fenvaza next to FBanLe.txtNguoimua. Typing in changeThuoc refilters the list to names containing
''' the text, and losing focus closes the form.
''' </summary>
Public Class frmDsKhachHang
    Private dtv As DataView
    Private Sub changeThuoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changeThuoc.TextChanged
        dtv.RowFilter = "nguoimua like '*" & TextFilter(changeThuoc) & "*'"
    End Sub

    Private Sub changeThuoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles changeThuoc.KeyDown

    End Sub

    Private Sub changeList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles changeList.Click
    End Sub

    
    Private Sub frmDsKhachHang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtv = New DataView(dtSet.Tables("DsKhachHang"))
        changeList.DataSource = dtv
        dtv.RowFilter = "nguoimua like '*" & TextFilter(changeThuoc) & "*' "
        changeList.DisplayMember = "nguoimua"
        changeList.ValueMember = "nguoimua"
        Me.MdiParent = Fenvaza
        ' Places the popup above the text box: with FBanLe.Top 100, txtNguoimua.Top 200 and a
        ' height of 150, Top is 100 + 200 - 150 + 49 = 199.
        Me.Top = Fenvaza.FBanLe.Top + Fenvaza.FBanLe.txtNguoimua.Top - Me.Height + 49
        Me.Left = Fenvaza.FBanLe.Left + Fenvaza.FBanLe.txtNguoimua.Left
    End Sub

    '--đóng form khi mất focus--
    Private Sub frmDsKhachHang_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.Close()
    End Sub
End Class
