''' <summary>
''' Shows the rows of the shared dataset table QRthuoc_ban in a grid. When the pointer moves over or
''' clicks a hoadonID cell, it sums thanhtien_thuc across every row with that hoadonID and shows the
''' id and total in TongtienHD. Leaving any cell closes that popup. The load handler must run first,
''' because it binds the grid and creates the view the other handlers filter.
''' </summary>
Public Class XemTheoDon
    ''' <summary>
    ''' A second view over the same table as the grid, so setting its RowFilter narrows only the
    ''' summed rows and not the rows shown.
    ''' </summary>
    Dim dtv As DataView
    Private Sub XemTheoDon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = Me.Top + 50
        Me.Left = Me.Left + 100
        ' With autogeneration off, only these named columns, which must already exist, are bound
        ' and shown.
        GroupByGrid1.AutoGenerateColumns = False

        GroupByGrid1.Columns.Item("hoadonID").DataPropertyName = "hoadonID"
        GroupByGrid1.Columns.Item("ten_hluong").DataPropertyName = "ten_hluong"
        GroupByGrid1.Columns.Item("slban").DataPropertyName = "slban"
        GroupByGrid1.Columns.Item("donvi").DataPropertyName = "donvi"
        GroupByGrid1.Columns.Item("solo").DataPropertyName = "solo"
        GroupByGrid1.Columns.Item("soluong").DataPropertyName = "soluong"
        GroupByGrid1.Columns.Item("dongia").DataPropertyName = "dongia"
        GroupByGrid1.Columns.Item("thanhtien_thuc").DataPropertyName = "thanhtien_thuc"
        GroupByGrid1.Columns.Item("ghichu").DataPropertyName = "ghichu"
        GroupByGrid1.DataSource = dtSet.Tables("QRthuoc_ban")
        dtv = New DataView(dtSet.Tables("QRthuoc_ban"))
    End Sub
    Private Sub GroupByGrid1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GroupByGrid1.CellContentClick

        ' The header row reports index -1 and holds no invoice.
        If e.RowIndex < 0 Then Return

        Dim ColHeader As String = GroupByGrid1.Columns(e.ColumnIndex).Name


        If ColHeader = "hoadonID" Then

            ' The id is compared as a quoted literal. For example, an id of 15 matching rows of
            ' 20000 and 35000 gives tongtien 55000, formatted by N0 with the culture's group
            ' separator.
            dtv.RowFilter = "hoadonID = '" & GroupByGrid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "'"
            Dim tongtien As Long = 0
            For i As Integer = 0 To dtv.Count - 1
                tongtien += dtv(i).Row("thanhtien_thuc")
            Next
            TongtienHD.TextBox1.Text = GroupByGrid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            TongtienHD.TextBox3.Text = Format(tongtien, "N0") & " đ"
            TongtienHD.Show()
        End If
    End Sub

    Private Sub GroupByGrid1_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GroupByGrid1.CellMouseMove
        ' This repeats the click handler's summing on every mouse move within a hoadonID cell.
        If e.RowIndex < 0 Then Return


        Dim ColHeader As String = GroupByGrid1.Columns(e.ColumnIndex).Name

        If ColHeader = "hoadonID" Then

            dtv.RowFilter = "hoadonID = '" & GroupByGrid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "'"
            Dim tongtien As Long = 0
            For i As Integer = 0 To dtv.Count - 1
                tongtien += dtv(i).Row("thanhtien_thuc")
            Next
            TongtienHD.TextBox1.Text = GroupByGrid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            TongtienHD.TextBox3.Text = Format(tongtien, "N0") & " đ"
            TongtienHD.Show()
        End If
    End Sub

    Private Sub GroupByGrid1_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GroupByGrid1.CellMouseLeave
        TongtienHD.Close()
    End Sub

End Class
