' Shows a drug picker as a borderless MDI child of Fenvaza. It filters DsThuoc_thamchieu by the
' text typed in changeThuoc and sends the chosen drug's name and mathuoc to FDonThuoc.AddThuoc.
' The form is placed at the given offsets inside FDonThuoc and closes itself when it loses focus.
Partial Public Class frmChangeDrug2
#Region "Private variables"
    Private dtv As DataView
#End Region

    ''' <summary>
    ''' Holds the last character of the name of the sd control, for example "3" from a name ending
    ''' in 3. It routes the choice to the matching row and focuses "vien" + ind, so only
    ''' one-character suffixes can be told apart.
    ''' </summary>
    Private ind As String

    Private Sub frmChangeDrug_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Closed after this message: under Mono, Deactivate also comes while this MDI child's own Close
        ' runs, and a second Close inside it breaks the MDI parent.
        BeginInvoke(New MethodInvoker(AddressOf Close))
    End Sub

    Private Sub changeThuoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changeThuoc.TextChanged
        dtv.RowFilter = "ten_hluong like '*" + TextFilter(changeThuoc) + "*'"
    End Sub

#Region "Init Form"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal top As Integer, ByVal left As Integer, ByVal ma As String, ByVal sd As Object)
        Me.New()
        dtv = New DataView(dtSet.Tables("DsThuoc_thamchieu"))
        changeList.DataSource = dtv
        dtv.RowFilter = "ten_hluong like '*" + TextFilter(changeThuoc) + "*' "
        changeList.DisplayMember = "ten_hluong"
        changeList.ValueMember = "mathuoc"
        Me.MdiParent = Fenvaza
        Me.Top = Fenvaza.FDonThuoc.Top + top + 15
        Me.Left = Fenvaza.FDonThuoc.Left + left + 3
        ' Preselects the current drug when a code is given, and an empty code leaves the list's
        ' default selection.
        If ma <> "" Then changeList.SelectedValue = ma
        ind = sd.name.ToString.Last
        Me.Show()
    End Sub

    Private Sub changeThuoc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles changeThuoc.KeyDown
        ' Enter adds the highlighted drug but keeps the picker open, while a click also moves
        ' focus and closes it.
        If e.KeyCode = Keys.Enter Then
            Fenvaza.FDonThuoc.AddThuoc(ind, changeList.Text, changeList.SelectedValue)
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub changeList_Click(sender As Object, e As EventArgs) Handles changeList.Click
        Fenvaza.FDonThuoc.AddThuoc(ind, changeList.Text, changeList.SelectedValue)
        Fenvaza.FDonThuoc.Controls.Item("vien" + ind).Focus()
        Me.Close()
    End Sub

#End Region
End Class
