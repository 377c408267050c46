''' <summary>
''' Shows the sales-history rows from LichSuBan.dtview in a grid and, when an invoice-ID cell is
''' clicked or hovered, totals that invoice's amounts and shows them in the TongtienHD form. The
''' totals come from a second view over LichSuBan.tableLSBan, so filtering it leaves the grid's rows
''' untouched. Leaving a cell closes the form again.
''' </summary>
Public Class XemTheoDonLS

    Dim dtv As DataView

    Private Sub XemTheoDon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = Me.Top + 50
        ' Without this the grid would add a column for every source field; only the designer
        ' columns show, each bound to the field of the same name.
        GroupByGridx1.AutoGenerateColumns = False
        GroupByGridx1.Columns("stt").DataPropertyName = "stt"
        GroupByGridx1.Columns("ngayban").DataPropertyName = "ngayban"
        GroupByGridx1.Columns("hoadonID").DataPropertyName = "hoadonID"
        GroupByGridx1.Columns("mathuoc").DataPropertyName = "mathuoc"
        GroupByGridx1.Columns("ten_hluong").DataPropertyName = "ten_hluong"
        GroupByGridx1.Columns("slban").DataPropertyName = "slban"
        GroupByGridx1.Columns("donvi").DataPropertyName = "donvi"
        GroupByGridx1.Columns("solo").DataPropertyName = "solo"
        GroupByGridx1.Columns("soluong").DataPropertyName = "soluong"
        GroupByGridx1.Columns("dongia").DataPropertyName = "dongia"
        GroupByGridx1.Columns("thanhtien_thuc").DataPropertyName = "thanhtien_thuc"
        GroupByGridx1.Columns("ghichu").DataPropertyName = "ghichu"
        GroupByGridx1.Columns("nguoiban").DataPropertyName = "nguoiban"

        GroupByGridx1.DataSource = LichSuBan.dtview

        ' Kept apart from the grid's own view, because the handlers below overwrite its RowFilter
        ' for every invoice.
        dtv = New DataView(LichSuBan.tableLSBan)
    End Sub

    Private Sub GroupByGridx1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GroupByGridx1.CellContentClick
        ' A negative row index means the header row, which has no invoice value.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim header As String = GroupByGridx1.Columns(e.ColumnIndex).Name
        If header = "hoadonID" Then
            'chinh filter, tinh tong tien, hien len gia tri
            dtv.RowFilter = "hoadonID = '" & GroupByGridx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "'"

            Dim tinhtong As Long = 0

            ' Adds thanhtien_thuc over every row of the invoice; rows of 120000 and 30000 give
            ' 150000, shown with N0 as "150,000 đ" in a culture that groups digits with commas.
            For i = 0 To dtv.Count - 1
                tinhtong += CLng(dtv(i).Row("thanhtien_thuc"))
            Next

            TongtienHD.TextBox1.Text = CStr(GroupByGridx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            TongtienHD.TextBox3.Text = Format(tinhtong, "N0") & " đ"
            TongtienHD.Show()

        End If


    End Sub

    ''' <summary>
    ''' Repeats the click logic, so hovering alone brings up the total.
    ''' </summary>
    Private Sub GroupByGridx1_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GroupByGridx1.CellMouseMove
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim header As String = GroupByGridx1.Columns(e.ColumnIndex).Name
        If header = "hoadonID" Then
            'chinh filter, tinh tong tien, hien len gia tri
            dtv.RowFilter = "hoadonID = '" & GroupByGridx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "'"

            Dim tinhtong As Long = 0

            For i = 0 To dtv.Count - 1
                tinhtong += CLng(dtv(i).Row("thanhtien_thuc"))
            Next

            TongtienHD.TextBox1.Text = CStr(GroupByGridx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            TongtienHD.TextBox3.Text = Format(tinhtong, "N0") & " đ"
            TongtienHD.Show()

        End If

    End Sub

    Private Sub GroupByGridx1_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GroupByGridx1.CellMouseLeave
        ' Fires on leaving any cell, not only invoice-ID cells.
        TongtienHD.Close()
    End Sub
End Class
