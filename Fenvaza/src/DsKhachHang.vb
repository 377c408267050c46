' Shows a list of distinct buyer names taken from the sales table, lets the user narrow it by
' typing, and loads every item sold to the chosen buyer into a grid joined with the stock table.
' Each load runs through a modal Loading dialog given a command string, and the two Friend fill
' methods report failure through Loading.runErr and Err, which catchException checks after the
' dialog returns. Results are shared through the dtSet tables "DsKhachHang" and "tblThuocKhach".
' The Shared field khach carries the selected name into the item query, so it must be set before
' that load runs.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Public Class DsKhachHang
    Dim dtview As DataView
    ''' <summary>
    ''' Shared, so every instance of this form sees the same last-selected buyer name.
    ''' </summary>
    Dim Shared khach As String
    ''' <summary>
    ''' Late-bound Object holding either a MySqlDataAdapter or an OleDbDataAdapter, so the same
    ''' SelectCommand, Fill and Dispose calls work for both database types.
    ''' </summary>
    Dim adapterx

    Private Sub DsKhachHang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The customer list is loaded on the first timer tick, after Load has returned, rather
        ' than inside Load itself.
        Timer1.Enabled = True

        ' Gruop grid
        GroupByGrid1.AutoGenerateColumns = False
        GroupByGrid1.Columns("ngayban").DataPropertyName = "ngayban"
        GroupByGrid1.Columns("hoadonID").DataPropertyName = "hoadonID"
        GroupByGrid1.Columns("ten_hluong").DataPropertyName = "ten_hluong"
        GroupByGrid1.Columns("solo").DataPropertyName = "solo"
        GroupByGrid1.Columns("slban").DataPropertyName = "slban"
        GroupByGrid1.Columns("thanhtien_thuc").DataPropertyName = "thanhtien_thuc"
        GroupByGrid1.Columns("ghichu").DataPropertyName = "ghichu"
        GroupByGrid1.Columns("nguoiban").DataPropertyName = "nguoiban"

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled at once so the load runs only on the first tick.
        Timer1.Enabled = False

        Dim loading As New Loading
        loading.Command = "load_ds_khach"
        loading.RunLoadModal()

        ' catchException has already closed the form when it returns True.
        If catchException() Then Exit Sub

        ' Add du lieu vao list
        dtview = New DataView(dtSet.Tables("DsKhachHang"))
        khachList.DataSource = dtview
        khachList.DisplayMember = "nguoimua"
    End Sub

    Friend Sub commissionLoadDsKhach()
        Try
            ' Load du lieu tu bang ban va khach
            If db.typeDB = "mysql" Then
                ' Grouping by nguoimua yields one row per distinct non-empty name, so sales rows
                ' "An", "An" and "" give the single entry "An".
                cmd.CommandText = "Select nguoimua From " & dsthuoc_ban & " Where nguoimua IS NOT NULL and nguoimua <> '' Group by nguoimua Order by nguoimua"
                adapterx = New MySqlDataAdapter
            Else
                cmd.CommandText = "Select nguoimua From " & dsthuoc_ban & " Where nguoimua <> '' and nguoimua IS NOT NULL Group by nguoimua Order by nguoimua"
                adapterx = New OleDbDataAdapter
            End If
            'Fill data
            adapterx.SelectCommand = cmd
            ' Fill appends to an existing table, so the table is cleared first to keep a reload
            ' from duplicating names.
            If Not dtSet.Tables("DsKhachHang") Is Nothing Then dtSet.Tables("DsKhachHang").Clear()
            adapterx.Fill(dtSet, "DsKhachHang")

            adapterx.Dispose()
        Catch ex As Exception
            ' Errors are recorded in the flag and message instead of being thrown; catchException
            ' reports them after the dialog returns.
            Loading.runErr = True
            Err = ex.Message
        End Try
    End Sub

    Private Sub timkiem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timkiem.TextChanged
        ' The * wildcards on both sides match anywhere in the name, so typing "an" keeps every
        ' buyer whose name contains "an".
        dtview.RowFilter = "nguoimua like '*" & TextFilter(timkiem) & "*'"
    End Sub

    Private Sub khachList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles khachList.Click
        viewKhach()
    End Sub

    Friend Sub commissionLoadDsThuoc()
        ' View data
        Try
            ' Single quotes are doubled, turning O'Neil into O''Neil. On MySQL, backslashes are
            ' also doubled because MySQL treats a backslash as an escape inside string literals.
            Dim khachSql As String = Replace(khach, "'", "''")
            If db.typeDB = "mysql" AndAlso khachSql IsNot Nothing Then khachSql = khachSql.Replace("\", "\\")
            ' Sales rows are joined to stock on mathuoc to get the product name and lot number,
            ' then filtered to the chosen buyer and ordered by sale date.
            cmd.CommandText = "SELECT " & dsthuoc_ban & ".ngayban, " & dsthuoc_ban & ".hoadonID, " & dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".solo, " & dsthuoc_ban & ".slban, " & dsthuoc_ban & ".thanhtien_thuc, " & dsthuoc_ban & ".nguoiban, " & dsthuoc_ban & ".ghichu FROM " & dsthuoc_ban & " INNER JOIN " & dsthuoc_kho & " ON " & dsthuoc_ban & ".mathuoc = " & dsthuoc_kho & ".mathuoc WHERE " & dsthuoc_ban & ".nguoimua='" & khachSql & "' ORDER BY " & dsthuoc_ban & ".ngayban"
            If db.typeDB = "mysql" Then
                adapterx = New MySqlDataAdapter
            Else
                adapterx = New OleDbDataAdapter
            End If
            'Fill data
            adapterx.SelectCommand = cmd
            If Not dtSet.Tables("tblThuocKhach") Is Nothing Then dtSet.Tables("tblThuocKhach").Clear()
            adapterx.Fill(dtSet, "tblThuocKhach")

            adapterx.Dispose()
        Catch ex As Exception
            Loading.runErr = True
            Err = ex.Message
        End Try
    End Sub

    Private Function catchException() As Boolean
        ' Polls the Loading flags and exits only when the error flag or the done flag is set, with
        ' the error flag checked first.
        While True
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbNewLine & Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            ElseIf Loading.doneRun And Not Loading.runErr Then
                Exit While
            End If
        End While
        Return False
    End Function

    Private Sub khachList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles khachList.SelectedIndexChanged
        ' Reacting only while the list has focus keeps selection changes made by data binding from
        ' starting a load.
        If khachList.Focused = True Then
            viewKhach()
        End If
    End Sub

    Private Sub viewKhach()
        If khachList.SelectedIndex = -1 Then Exit Sub

        If khachList.Text = "" Then Exit Sub

        khach = khachList.Text

        ' The grid is unbound first so it does not show the previous buyer's rows while the new
        ' load runs.
        GroupByGrid1.DataSource = Nothing


        ' View data
        Dim loading As New Loading
        loading.Command = "load_ds_thuoc_khach_mua"
        loading.RunLoadModal()

        If catchException() Then Exit Sub

        If dtSet.Tables("tblThuocKhach") Is Nothing Then Exit Sub
        ' dtv is a separate view used by the grid's hover and click handlers to total one invoice.
        dtv = New DataView(dtSet.Tables("tblThuocKhach"))

        GroupByGrid1.Refresh()
        GroupByGrid1.AutoGenerateColumns = False
        GroupByGrid1.DataSource = dtSet.Tables("tblThuocKhach")

    End Sub

    Private Sub timkiem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles timkiem.KeyDown
        ' Enter or Down moves focus to the list and loads the buyer currently selected there.
        ' Suppressing the key stops the text box from handling it as well.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            khachList.Focus()
            viewKhach()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Dim dtv As DataView
    Private Sub GroupByGrid1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GroupByGrid1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Dim column_name As String = GroupByGrid1.Columns(e.ColumnIndex).Name
        If column_name = "hoadonID" Then
            ' The view is narrowed to rows with the same invoice ID and their thanhtien_thuc
            ' values are summed, so lines of 12000 and 8500 show as "20,500 đ" with the N0 format.
            ' The filter stays on dtv afterwards.
            dtv.RowFilter = "hoadonID = '" & GroupByGrid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "'"
            Dim tongtien As Int64 = 0
            For i As Integer = 0 To dtv.Count - 1
                tongtien += CType(dtv.Item(i).Row("thanhtien_thuc"), Int64)
            Next
            TongtienHD.TextBox1.Text = CType(GroupByGrid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, String)
            TongtienHD.TextBox3.Text = Format(tongtien, "N0") & " đ"
            TongtienHD.Show()
        End If
    End Sub

    Private Sub GroupByGrid1_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GroupByGrid1.CellMouseLeave
        ' Hides the invoice total popup once the pointer leaves a cell.
        TongtienHD.Close()
    End Sub

    Private Sub GroupByGrid1_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GroupByGrid1.CellMouseMove
        ' Shows the same invoice total as a click does, but on hover.
        If e.RowIndex < 0 Then Exit Sub
        Dim column_name As String = GroupByGrid1.Columns(e.ColumnIndex).Name
        If column_name = "hoadonID" Then
            dtv.RowFilter = "hoadonID = '" & GroupByGrid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "'"
            Dim tongtien As Int64 = 0
            For i As Integer = 0 To dtv.Count - 1
                tongtien += CType(dtv.Item(i).Row("thanhtien_thuc"), Int64)
            Next
            TongtienHD.TextBox1.Text = CType(GroupByGrid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, String)
            TongtienHD.TextBox3.Text = Format(tongtien, "N0") & " đ"
            TongtienHD.Show()
        End If
    End Sub

End Class
