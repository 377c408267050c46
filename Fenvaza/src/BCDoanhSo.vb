Imports MySql.Data.MySqlClient

''' <summary>
''' The sales report: the lines sold (done = 1) from one date to another, as the table tblThuoc of
''' dtsBCDoanhSo, which Loading "load_doanhso" fills (commissionLoadDoanhSo) on "Xem" and on opening.
''' </summary>
Public Class BCDoanhSo
    Inherits Form
    ' Shared: Loading calls commissionLoadDoanhSo on its own thread through the default instance.
    Private Shared frd, tod As Date
    ''' <summary>
    ''' Shared, so the table filled through the default instance on Loading's thread is the same one
    ''' this form binds, whichever instance is on screen; each load clears it first.
    ''' </summary>
    Friend Shared dtsDoanhSo As New dtsBCDoanhSo
    Friend WithEvents dpickerFrom As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(60, 8), .Width = 100}
    Friend WithEvents dpickerTo As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(210, 8), .Width = 100}
    Friend WithEvents btnXem As New Button With {.Text = "Xem", .Location = New Point(330, 7), .Size = New Size(76, 24)}
    Friend WithEvents DGV As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
    ' The range's total, as Tổng kho shows its "Tổng tiền bán ra".
    Friend txtBAN As New TextBox With {.ReadOnly = True, .Location = New Point(545, 8), .Width = 150, .TextAlign = HorizontalAlignment.Right}
    ' Each column's header, as the sales history (LichSuBan) names them.
    Private Shared ReadOnly heads As String(,) = {{"ngayban", "Ngày giờ bán"}, {"hoadonID", "Mã đơn"}, {"ten_hluong", "Tên/Hàm lượng"}, {"solo", "Lô"},
                                                 {"slban", "S Lượng"}, {"donvi", "ĐV"}, {"thanhtien_thuc", "Thành tiền"}, {"nguoiban", "Người bán"}}

    Public Sub New()
        Text = "Báo cáo doanh số"
        ClientSize = New Size(850, 570)
        Dim top As New Panel With {.Dock = DockStyle.Top, .Height = 40}
        top.Controls.AddRange(New Control() {New Label With {.Text = "Từ ngày", .Location = New Point(8, 12), .AutoSize = True}, dpickerFrom,
                                             New Label With {.Text = "đến", .Location = New Point(175, 12), .AutoSize = True}, dpickerTo, btnXem,
                                             New Label With {.Text = "Tổng tiền bán ra", .Location = New Point(440, 12), .AutoSize = True}, txtBAN})
        Controls.Add(DGV)
        Controls.Add(top)
    End Sub

    ''' <summary>
    ''' Runs on first show and on each Xem click; .Date drops the time of day, so a range of 01/03
    ''' to 02/03 takes every sale of both whole days.
    ''' </summary>
    Private Sub BCDoanhSo_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown, btnXem.Click
        frd = dpickerFrom.Value.Date
        tod = dpickerTo.Value.Date
        ' Unbound while the load thread clears and refills the table the grid would otherwise be
        ' reading.
        DGV.DataSource = Nothing
        Dim ld As New Loading
        ld.Command = "load_doanhso"
        ld.RunLoadModal()
        ' On a recorded error the form has already been closed, so nothing is bound and no total
        ' is shown.
        If catchException() Then Exit Sub
        DGV.DataSource = dtsDoanhSo.tblThuoc
        ' stt is selected only as a second sort key and stays hidden.
        DGV.Columns("stt").Visible = False
        ' Every name in heads must be a column returned by the query, or the column lookup fails.
        For i = 0 To heads.GetUpperBound(0)
            DGV.Columns(heads(i, 0)).HeaderText = heads(i, 1)
        Next
        ' Val reads the text amounts, and a value it cannot read as a number adds 0 to the total.
        Dim tong As Double = 0
        For Each r As DataRow In dtsDoanhSo.tblThuoc.Rows
            tong += Val(r("thanhtien_thuc").ToString)
        Next
        ' N0 rounds to whole units with the current culture's grouping, e.g. 1234567.6 shows as
        ' 1,234,568 đ under en-US.
        txtBAN.Text = Format(tong, "N0") & " đ"
    End Sub

    ''' <summary>The table keeps dates and amounts as text: they are shown as the sales history shows them.</summary>
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' Null or empty cells keep their value, since CDate cannot read an empty string.
        If IsDBNull(e.Value) OrElse CStr(e.Value) = "" Then Exit Sub
        Select Case DGV.Columns(e.ColumnIndex).Name
            Case "ngayban" : e.Value = Format(CDate(e.Value), "dd/MM/yyyy HH:mm:ss")
            Case "slban", "thanhtien_thuc" : e.Value = Format(Val(e.Value), "N0")
        End Select
    End Sub

    Friend Sub commissionLoadDoanhSo()
        Try
            Dim adapterx As Object
            ' The adapter is late-bound and made of the same kind as the shared cmd that
            ' Connecting built for the configured database.
            If db.typeDB = "mysql" Then adapterx = New MySqlDataAdapter Else adapterx = New OleDb.OleDbDataAdapter
            ' RIGHT JOIN keeps every sale line even when its mathuoc has no stock row, whose name,
            ' lot and unit then come back null; date or datevalue drops the time so Between
            ' compares whole days on MySQL and Access alike.
            cmd.CommandText = "SELECT " & dsthuoc_ban & ".stt, " & dsthuoc_ban & ".ngayban, " & dsthuoc_ban & ".hoadonID, " & dsthuoc_kho & ".ten_hluong, " &
                dsthuoc_kho & ".solo, " & dsthuoc_ban & ".slban, " & dsthuoc_kho & ".donvi, " & dsthuoc_ban & ".thanhtien_thuc, " & dsthuoc_ban & ".nguoiban FROM " &
                dsthuoc_kho & " RIGHT JOIN " & dsthuoc_ban & " ON " & dsthuoc_kho & ".mathuoc = " & dsthuoc_ban & ".mathuoc WHERE (" &
                If(db.typeDB = "mysql", "date", "datevalue") & "(" & dsthuoc_ban & ".ngayban) Between ? And ?) AND (" & dsthuoc_ban & ".done=1) ORDER BY " &
                dsthuoc_ban & ".ngayban, " & dsthuoc_ban & ".stt"
            ' cmd is shared with other forms, so its parameters are cleared before use, after use
            ' and on the error path.
            cmd.Parameters.Clear()
            ' OleDb binds ? placeholders by position, so frd must be added before tod.
            cmd.Parameters.AddWithValue("@frd", frd)
            cmd.Parameters.AddWithValue("@tod", tod)
            adapterx.SelectCommand = cmd
            ' Cleared first so a repeated Xem replaces the earlier rows instead of adding to them.
            dtsDoanhSo.tblThuoc.Clear()
            adapterx.Fill(dtsDoanhSo.tblThuoc)
            cmd.Parameters.Clear()
            adapterx.Dispose()
        Catch ex As Exception
            cmd.Parameters.Clear()
            ' Errors go into Loading's flags instead of being thrown, because this runs on
            ' Loading's thread.
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    Private Function catchException() As Boolean
        ' Waits until Loading reports done with no error; once an error is recorded it shows the
        ' message, closes the form and returns True so the caller stops.
        Do Until Loading.doneRun = True And Loading.runErr = False
            If Loading.runErr = True Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            End If
        Loop
        Return False
    End Function
End Class
