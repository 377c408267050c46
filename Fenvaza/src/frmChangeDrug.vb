''' <summary>
''' Popup for replacing the drug on one row of the retail table. A DataView over dtSet's ListThuoc
''' table feeds changeList and is refiltered as changeThuoc changes. Enter in the text box or a
''' click in the list hands the row index to FBanLe.DoiThuoc, then closes the popup and returns
''' focus to the sale form. Losing focus closes it without a change.
''' </summary>
Public Class frmChangeDrug
    Private dtv As DataView
    Private Sub frmChangeDrug_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub
    Private Sub changeThuoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changeThuoc.TextChanged
        ' Keeps names containing the typed text with stock above zero and handung after today,
        ' given as yyyy-MM-dd.
        dtv.RowFilter = "ten_hluong like '*" & TextFilter(changeThuoc) & "*' and soluong >0 and handung > '" & Format(Now, "yyyy-MM-dd") & "'"
    End Sub
    Public Sub New()
        'Phương thức này được yêu cầu bởi Windows Form Designer
        InitializeComponent()
    End Sub
    Private ind As Integer
    Public Sub New(ByVal index As Integer)
        Me.New()
        dtv = New DataView(dtSet.Tables("ListThuoc"))
        changeList.DataSource = dtv
        dtv.RowFilter = "ten_hluong like '*" & TextFilter(changeThuoc) & "*' and soluong >0 and handung > '" & Format(Now, "yyyy-MM-dd") & "'"
        changeList.DisplayMember = "ten_hluong"
        changeList.ValueMember = "mathuoc"
        Me.changeList.Text = frmBanLe.tableBanLe.Rows(index).Item("ten_hluong").ToString
        Me.Location = MousePosition
        ind = index

        Me.Show()
    End Sub
    Private Sub changeThuoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles changeThuoc.KeyDown
        If e.KeyCode = Keys.Return Then
            Fenvaza.FBanLe.DoiThuoc(ind)
            Me.close()
            Fenvaza.FBanLe.focus()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
      
    End Sub

    Private Sub changeList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles changeList.Click
        Fenvaza.FBanLe.DoiThuoc(ind)
        Me.Close()
        Fenvaza.FBanLe.focus()
    End Sub
End Class
