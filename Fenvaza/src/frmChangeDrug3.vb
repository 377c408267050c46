' Shows a prescription picker as an MDI child just below FDonThuoc's cmbDonThuoc. It lists
' DsDonthuoc filtered by the tenbenh typed in changeDon. Choosing an entry by Enter or click
' writes its name into cmbDonThuoc and closes the picker, which also closes when it loses focus.
Partial Public Class frmChangeDrug3
#Region "Private variables"
    Private dtv As DataView
#End Region

    Private Sub frmChangeDrug_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Closed after this message: under Mono, Deactivate also comes while this MDI child's own Close
        ' runs, and a second Close inside it breaks the MDI parent.
        BeginInvoke(New MethodInvoker(AddressOf Close))
    End Sub

#Region "Init Form"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        dtv = New DataView(dtSet.Tables("DsDonthuoc"))
        changeList.DataSource = dtv
        dtv.RowFilter = "tenbenh like '*" + TextFilter(changeDon) + "*' "
        changeList.DisplayMember = "tenbenh"
        ' Although stt is the value member, only the displayed tenbenh text is passed back to
        ' cmbDonThuoc.
        changeList.ValueMember = "stt"
        Me.MdiParent = Fenvaza
        ' The offsets of 47 and 6 place the popup below the combo box inside FDonThuoc's screen
        ' position.
        Me.Top = Fenvaza.FDonThuoc.Top + Fenvaza.FDonThuoc.cmbDonThuoc.Top + 47
        Me.Left = Fenvaza.FDonThuoc.Left + Fenvaza.FDonThuoc.cmbDonThuoc.Left + 6
        Me.Show()
    End Sub

#End Region

    Private Sub changeDon_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles changeDon.KeyDown
        If e.KeyCode = Keys.Enter Then
            Fenvaza.FDonThuoc.cmbDonThuoc.Text = changeList.Text
            Me.Close()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub changeList_Click(sender As Object, e As EventArgs) Handles changeList.Click
        Fenvaza.FDonThuoc.cmbDonThuoc.Text = changeList.Text
        Me.Close()
    End Sub

    Private Sub changeDon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changeDon.TextChanged
        ' Refilters on each keystroke with a "contains" match on tenbenh, so an empty box shows
        ' every prescription.
        dtv.RowFilter = "tenbenh like '*" + TextFilter(changeDon) + "*'"
    End Sub
End Class
