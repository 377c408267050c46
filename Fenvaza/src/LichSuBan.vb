' Shows the rows of the dsthuoc_ban table whose done flag is 1, joined to dsthuoc_kho for item
' details and filtered by a date range and a nguoiban value, and lets the user filter them, edit
' thanhtien_thuc, delete checked rows and export the grid. Start-up is a chain of one-shot timers:
' Load enables Timer0, which runs load_fix_ghichu through Loading, then Timer1 fills the user
' list, then Timer2 does the first ShowHistory and may start TimerX. Each Loading run reports
' failure through Loading.runErr and ErrManagement.Err, which catchException turns into an error
' box and a closed form. Rows live in the shared tableLSBan behind the shared dtview. On MySQL,
' TimerX keeps them current by reading dsthuoc_ban_key entries newer than underLim from a
' background thread that hands the work to the UI thread under _onlyOneConnect.
Imports MySql.Data.MySqlClient
Imports System.Threading
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Public Class LichSuBan

    ''' <summary>
    ''' LIKE pattern for nguoiban in the load query; "%" matches every user and is also how
    ''' btnRefresh tells that the all-users entry was chosen.
    ''' </summary>
    Private Shared u As String
    ''' <summary>
    ''' Inclusive date range for the load query; only the date part of ngayban is compared against
    ''' it.
    ''' </summary>
    Private Shared frd, tod As Date
    ''' <summary>
    ''' Staging list filled by commissionLoadUserList; Timer1 and btnRefresh copy its items into
    ''' cmbUser.
    ''' </summary>
    Private Shared cmbUserx As New ComboBox
    ''' <summary>
    ''' Shared, so its rows outlive a form instance until FormClosing clears them, and its columns
    ''' are built only on the first Load.
    ''' </summary>
    Friend Shared tableLSBan As New DataTable("tblLSBan")
    Friend Shared dtview As New DataView
    ''' <summary>
    ''' Late-bound so one variable can hold either a MySqlDataAdapter or an OleDbDataAdapter.
    ''' </summary>
    Private adapterx As Object
    ''' <summary>
    ''' Set after the two txtThanhtien bindings are added, so later ShowHistory calls don't add them
    ''' again.
    ''' </summary>
    Private bind_dtv As Boolean = False
    ''' <summary>
    ''' Number of hoadonID changes counted by commissionLoadLichSu, shown in Label9.
    ''' </summary>
    Private Shared countHd As Integer
    ''' <summary>
    ''' True from the moment TimerX starts a refresh thread until ApplyRefresh or GetRefresh's catch
    ''' clears it.
    ''' </summary>
    Private tstop As Boolean

    ''' <summary>
    ''' Highest dsthuoc_ban_key id already applied; ApplyRefresh asks only for entries above it.
    ''' </summary>
    Private Shared underLim As Long
    ''' <summary>
    ''' autoRefresh is True when reading dsthuoc_ban_key worked; check_autoRefresh is set once that
    ''' read fails, so it is not tried again.
    ''' </summary>
    Private Shared autoRefresh, check_autoRefresh As Boolean
    ''' <summary>
    ''' False after Deactivate paused TimerX, so Activated knows to restart it.
    ''' </summary>
    Private tactive As Boolean = True

    Private AppRefresh As Thread

    Private Sub LichSuBan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Column order must match the 14 columns of the load query, because commissionLoadLichSu
        ' copies by index 0 to 13. stt is the primary key that Rows.Find uses in cmdSua and
        ' ApplyRefresh.
        If tableLSBan.Columns.Count = 0 Then
            Dim nCol As New DataColumn("stt", Type.GetType("System.Decimal"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("mathuoc", Type.GetType("System.String"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("ten_hluong", Type.GetType("System.String"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("solo", Type.GetType("System.String"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("slban", Type.GetType("System.Decimal"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("donvi", Type.GetType("System.String"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("soluong", Type.GetType("System.Decimal"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("dongia", Type.GetType("System.Decimal"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("tienvon", Type.GetType("System.Decimal"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("thanhtien_thuc", Type.GetType("System.Decimal"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("ghichu", Type.GetType("System.String"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("nguoiban", Type.GetType("System.String"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("ngayban", Type.GetType("System.DateTime"))
            tableLSBan.Columns.Add(nCol)
            nCol = New DataColumn("hoadonID", Type.GetType("System.String"))
            tableLSBan.Columns.Add(nCol)
            tableLSBan.PrimaryKey = New DataColumn() {tableLSBan.Columns("stt")}
        End If
        dtview.Table = tableLSBan
        ' Newest first; within one ngayban the higher stt comes first.
        dtview.Sort = "ngayban DESC, stt DESC"

        ' Only the columns mapped below are bound; dongia and hoadonID stay in the table without a
        ' grid column here.
        DGV.AutoGenerateColumns = False

        DGV.Columns("stt").DataPropertyName = "stt"
        DGV.Columns("mathuoc").DataPropertyName = "mathuoc"
        DGV.Columns("ten_hluong").DataPropertyName = "ten_hluong"
        DGV.Columns("solo").DataPropertyName = "solo"
        DGV.Columns("slban").DataPropertyName = "slban"
        DGV.Columns("donvi").DataPropertyName = "donvi"
        DGV.Columns("soluong").DataPropertyName = "soluong"
        DGV.Columns("tienvon").DataPropertyName = "tienvon"
        DGV.Columns("thanhtien_thuc").DataPropertyName = "thanhtien_thuc"
        DGV.Columns("ghichu").DataPropertyName = "ghichu"
        DGV.Columns("nguoiban").DataPropertyName = "nguoiban"
        DGV.Columns("ngayban").DataPropertyName = "ngayban"

        ' Defaults are all users and today only; the first load is left to the timer chain instead
        ' of being done here.
        u = "%"
        frd = Now.Date
        tod = Now.Date

        Timer0.Enabled = True
    End Sub

    Private Sub cmbUser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUser.SelectedIndexChanged
        ' Selections made by code in Timer1 and btnRefresh happen while the combo isn't focused,
        ' so they don't trigger a second load.
        If Not cmbUser.Focused Then Return
        If cmbUser.SelectedIndex = -1 Then Return
        ' Index 0 is the all-users entry that commissionLoadUserList always puts first.
        If cmbUser.SelectedIndex = 0 Then
            u = "%"
        Else
            u = cmbUser.Text
        End If
        ShowHistory()
        If DGV.RowCount > 0 Then DGV.FirstDisplayedScrollingRowIndex = 0
    End Sub

    Private Sub dpickerFrom_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpickerFrom.CloseUp
        SetCustomDate1()
    End Sub

    Private Sub dpickerFrom_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dpickerFrom.KeyDown
        If e.KeyCode = Keys.Enter Then
            SetCustomDate1()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub SetCustomDate1()
        ' Keeps from not after to by moving the other picker; e.g. from set to the 10th while to
        ' is the 5th makes both the 10th. SetCustomDate2 handles the mirror case.
        If dpickerFrom.Value > dpickerTo.Value Then dpickerTo.Value = dpickerFrom.Value
        frd = dpickerFrom.Value
        tod = dpickerTo.Value
        ShowHistory()
    End Sub

    Private Sub SetCustomDate2()
        If dpickerTo.Value < dpickerFrom.Value Then dpickerFrom.Value = dpickerTo.Value
        frd = dpickerFrom.Value
        tod = dpickerTo.Value
        ShowHistory()
        If DGV.RowCount > 0 Then DGV.FirstDisplayedScrollingRowIndex = 0
    End Sub

    Private Sub dpickerTo_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpickerTo.CloseUp
        SetCustomDate2()
    End Sub

    Private Sub dpickerTo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dpickerTo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SetCustomDate2()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub ShowHistory()
        ' The grid is unbound while Loading runs, so it doesn't track tableLSBan as it is cleared
        ' and refilled; if loading fails, catchException has already closed the form and the grid
        ' stays unbound.
        XemTheoDonLS.Close()
        DGV.DataSource = Nothing
        Dim a As New Loading
        a.Command = "load_lich_su"
        a.RunLoadModal()
        If catchException() = True Then Exit Sub

        DGV.DataSource = dtview

        Label9.Text = "(Có " & countHd & " đơn bán) "
        If bind_dtv = True Then Exit Sub
        ' Text shows the current row's thanhtien_thuc formatted N0 and Tag keeps the raw value;
        ' both follow dtview's current row and never write back, and cmdSua compares them to find
        ' the edit. Adding the same property binding twice would throw, hence bind_dtv.
        txtThanhtien.DataBindings.Add("Text", dtview, "thanhtien_thuc", True, DataSourceUpdateMode.Never, 0, "N0")
        txtThanhtien.DataBindings.Add("Tag", dtview, "thanhtien_thuc", True, DataSourceUpdateMode.Never, 0)
        bind_dtv = True
    End Sub

    Friend Sub commissionLoadUserList()
        Try
            ' GROUP BY yields each distinct nguoiban once, sorted; empty names are skipped, so the
            ' all-users entry stays alone at index 0.
            cmd.CommandText = "SELECT nguoiban FROM " & dsthuoc_ban & " GROUP BY nguoiban ORDER BY nguoiban"
            dtreader = cmd.ExecuteReader
            cmbUserx.Items.Clear()
            cmbUserx.Items.Add("[Tất cả]")
            Do While dtreader.Read
                If dtreader(0).ToString = "" Then Continue Do
                cmbUserx.Items.Add(dtreader(0))
            Loop
            dtreader.Close()
        Catch ex As Exception
            Loading.runErr = True
            dtreader.Close()
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    Friend Sub commissionLoadLichSu()
        ' Starts from an empty table and count, so a failed query leaves the grid empty.
        tableLSBan.Clear()
        countHd = 0
        Try
            ' The two branches differ only in SQL dialect: MySQL date() with quoted dates, OLE DB
            ' datevalue() with # delimiters. The RIGHT JOIN keeps dsthuoc_ban rows that have no
            ' dsthuoc_kho match, with null item columns. Doubling single quotes keeps a name
            ' containing an apostrophe inside the literal.
            If db.typeDB = "mysql" Then
                adapterx = New MySqlDataAdapter
                cmd.CommandText = "SELECT " & dsthuoc_ban & ".stt, " & _
                dsthuoc_ban & ".mathuoc, " & dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".solo, " & _
                dsthuoc_ban & ".slban, " & dsthuoc_kho & ".donvi, " & dsthuoc_kho & ".soluong, " & dsthuoc_kho & ".dongia, " & _
                dsthuoc_ban & ".tienvon, " & dsthuoc_ban & ".thanhtien_thuc, " & dsthuoc_ban & ".ghichu, " & dsthuoc_ban & "." & _
                "nguoiban, " & dsthuoc_ban & ".ngayban, " & dsthuoc_ban & ".hoadonID FROM " & dsthuoc_kho & " RIGHT JOIN " & dsthuoc_ban & _
                " ON " & dsthuoc_kho & _
                ".mathuoc = " & dsthuoc_ban & ".mathuoc WHERE (date(" & dsthuoc_ban & ".ngayban) Between '" & Format(frd, "yyyy-MM-dd") & "' " & _
                "And '" & Format(tod, "yyyy-MM-dd") & "') AND (" & dsthuoc_ban & ".done=1) AND (" & dsthuoc_ban & ".nguoiban Like '" & u.Replace("'", "''") & "') ORDER BY " & _
                dsthuoc_ban & ".ngayban, " & dsthuoc_ban & ".stt;"
            ElseIf db.typeDB = "oledb" Then
                cmd.CommandText = "SELECT " & dsthuoc_ban & ".stt, " & _
                dsthuoc_ban & ".mathuoc, " & dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".solo, " & _
                dsthuoc_ban & ".slban, " & dsthuoc_kho & ".donvi, " & dsthuoc_kho & ".soluong, " & dsthuoc_kho & ".dongia, " & _
                dsthuoc_ban & ".tienvon, " & dsthuoc_ban & ".thanhtien_thuc, " & dsthuoc_ban & ".ghichu, " & dsthuoc_ban & "." & _
                "nguoiban, " & dsthuoc_ban & ".ngayban, " & dsthuoc_ban & ".hoadonID FROM " & dsthuoc_kho & " RIGHT JOIN " & dsthuoc_ban & _
                " ON " & dsthuoc_kho & _
                ".mathuoc = " & dsthuoc_ban & ".mathuoc WHERE (datevalue(" & dsthuoc_ban & ".ngayban) Between #" & Format(frd, "yyyy-MM-dd") & "# " & _
                "And #" & Format(tod, "yyyy-MM-dd") & "#) AND (" & dsthuoc_ban & ".done=1) AND (" & dsthuoc_ban & ".nguoiban Like '" & u.Replace("'", "''") & "') ORDER BY " & _
                dsthuoc_ban & ".ngayban, " & dsthuoc_ban & ".stt;"
                adapterx = New OleDbDataAdapter
            End If
            adapterx.SelectCommand = cmd
            If dtSet.Tables("LichSuBan") IsNot Nothing Then dtSet.Tables("LichSuBan").Clear()
            adapterx.Fill(dtSet, "LichSuBan")
            adapterx.Dispose()
            ' On MySQL, reading the newest dsthuoc_ban_key id both tests that the table can be
            ' read and sets the refresh baseline. Each full reload therefore moves underLim to the
            ' latest id, and TimerX applies only later changes; a failure turns auto refresh off
            ' for the rest of the run.
            If db.typeDB = "mysql" Then
                If check_autoRefresh = False Then
                    cmd.CommandText = "Select id From " & dsthuoc_ban_key & " order by id desc limit 1"
                    Try
                        underLim = cmd.ExecuteScalar
                        autoRefresh = True
                    Catch ex As Exception
                        autoRefresh = False
                        check_autoRefresh = True
                    End Try
                End If
            End If

            If dtSet.Tables("LichSuBan").Rows.Count = 0 Then Exit Sub

            Dim c As DataRow
            Dim stt_hoadon As String = ""
            ' Rows arrive ordered by ngayban then stt, and countHd counts each change of hoadonID
            ' from the previous row: the sequence A, A, B, A gives 3, not the 2 distinct ids.
            For Each r As DataRow In dtSet.Tables("LichSuBan").Rows
                c = tableLSBan.NewRow
                For t = 0 To 13
                    c(t) = r(t)
                Next
                If c("hoadonID").ToString <> stt_hoadon Then
                    countHd += 1
                    stt_hoadon = c("hoadonID").ToString
                End If
                tableLSBan.Rows.Add(c)
            Next
            ' The staging table is emptied after copying; only tableLSBan keeps the rows.
            dtSet.Tables("LichSuBan").Clear()
        Catch ex As Exception
            ErrManagement.Err = ex.Message
            Loading.runErr = True
        End Try
    End Sub

    Friend Sub commissionFixGhichu()
        ' db.fix_ghichu, stored in config.bin, skips the check once the ghichu column is known to
        ' be wide enough.
        If db.fix_ghichu = True Then Exit Sub
        Dim a As Boolean
        If db.typeDB = "mysql" Then
            ' A current length above 100 counts as already widened; otherwise the column becomes
            ' VARCHAR(120), the same limit cmdSua cuts notes to.
            cmd.CommandText = "SELECT CHARACTER_MAXIMUM_LENGTH FROM(information_schema.columns) WHERE table_schema=DATABASE() and table_name = '" & dsthuoc_ban & "' and column_name='ghichu'"
            Dim ggg As Integer = cmd.ExecuteScalar
            If ggg > 100 Then
                a = True
                db.fix_ghichu = True
            Else
                cmd.CommandText = "ALTER TABLE " & dsthuoc_ban & " CHANGE COLUMN `ghichu` `ghichu` VARCHAR(120) NOT NULL COMMENT ''"
                cmd.ExecuteNonQuery()
                a = True
            End If
        ElseIf db.typeDB = "oledb" Then
            ' On OLE DB the column is altered to TEXT(120) and the flag set without a length
            ' check.
            cmd.CommandText = "ALTER TABLE " & dsthuoc_ban & " ALTER COLUMN `ghichu` TEXT(120)"
            cmd.ExecuteNonQuery()
            a = True
            db.fix_ghichu = True
        End If
        ' The whole db object is written with BinaryFormatter; FileMode.Create replaces any
        ' existing config.bin.
        If a = True Then
            'save to config.bin
            Dim stream As New IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
            Dim formater As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            formater.Serialize(stream, db)
            stream.Close()
        End If
    End Sub

    Private Sub Timer0_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer0.Tick
        ' Each timer disables itself first so its step runs once; the next step starts only if the
        ' previous Loading run reported no error.
        Timer0.Enabled = False
        Dim aImVisible As New Loading
        aImVisible.Command = "load_fix_ghichu"
        aImVisible.RunLoadModal()
        If catchException() = True Then Exit Sub
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Dim InnerLoading As New Loading
        InnerLoading.Command = "load_lich_user"
        InnerLoading.RunLoadModal()
        If catchException() = True Then Exit Sub
        Dim i As Integer
        ' Items are copied from cmbUserx; selecting index 0 here picks all users while the combo
        ' isn't focused, so no extra load runs.
        For i = 0 To cmbUserx.Items.Count - 1
            cmbUser.Items.Add(cmbUserx.Items(i))
        Next
        cmbUser.SelectedIndex = 0

        Timer2.Enabled = True
    End Sub

    Private Function catchException() As Boolean
        ' Loops until Loading.doneRun is set with no error; an error at any point shows
        ' ErrManagement.Err, closes the form and returns True so callers stop.
        Do Until Loading.doneRun = True And Loading.runErr = False
            If Loading.runErr = True Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            End If
        Loop
        Return False
    End Function

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        ShowHistory()
        If DGV.RowCount > 0 Then DGV.FirstDisplayedScrollingRowIndex = 0
        ' Polling needs MySQL and a readable dsthuoc_ban_key; without them the manual refresh
        ' button is shown instead.
        If db.typeDB = "mysql" And autoRefresh = True Then TimerX.Enabled = True
        If autoRefresh = True Then
            btnRefresh.Visible = False
        Else
            btnRefresh.Visible = True
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim InnerLoading As New Loading
        InnerLoading.Command = "load_lich_user"
        InnerLoading.RunLoadModal()
        If catchException() = True Then Exit Sub
        ' Rebuilds the user list, then restores the previous choice: "%" goes back to index 0, any
        ' other name is selected by value.
        cmbUser.Items.Clear()
        Dim i As Integer
        For i = 0 To cmbUserx.Items.Count - 1
            cmbUser.Items.Add(cmbUserx.Items(i))
        Next
        If u = "%" Then cmbUser.SelectedIndex = 0 Else cmbUser.SelectedItem = u

        ShowHistory()
        If DGV.RowCount > 0 Then DGV.FirstDisplayedScrollingRowIndex = 0
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        ' Refused for the demo account and when Fenvaza.modex is above 1.
        If Fenvaza.userx.ToLower = "demo" Then
            Dim dlg1 As New frmDialog("Tài khoản dùng thử không thể sử dụng chức năng này")
            Exit Sub
        End If
        If Fenvaza.modex > 1 Then
            Dim dlg As New frmDialog("Không thể xóa! Chỉ người quản trị cao nhất mới có thể xóa lịch sử bán")
            Exit Sub
        End If
        Dim i As Integer
        Dim count As Integer
        With DGV
            ' Only rows now in the grid are scanned, so the active RowFilter limits which checked
            ' rows are seen.
            For i = 0 To .Rows.Count - 1
                If .Rows(i).Cells("chon").Value = True Then
                    count += 1
                End If
            Next
            ReDim Deleting.med(count)
        End With
        If count = 0 Then
            Dim zlg As New frmDialog("Hãy tick chọn dòng cần xóa")
            Exit Sub
        End If


        Dim dlg3 As New frmDialog("Xóa lịch sử bán sẽ làm thay đổi doanh số bán. Hãy xác nhận muốn xóa " & count & " dòng dữ liệu đã chọn")
        Dim dlg2 As New frmDialog("Bạn có muốn xóa?", True)
        ' The answer of the yes/no dialog is read from the shared frmDialog.ynValue.
        If frmDialog.ynValue = False Then Exit Sub
        Dim z As Integer = 0
        Dim f As Integer = 0
        With DGV
            For i = 0 To .Rows.Count - 1
                ' Each checked row becomes a MedicineSold at index f in Deleting.med, carrying
                ' stt, mathuoc, slban, ten_hluong, solo and the current user.
                If .Rows(i).Cells("chon").Value = True Then
                    z += 1
                    ReDim Preserve Deleting.med(z)
                    Deleting.med(f) = New MedicineSold
                    Deleting.med(f).stt = .Rows(i).Cells("stt").Value
                    Deleting.med(f).mathuoc = .Rows(i).Cells("mathuoc").Value
                    Deleting.med(f).slban = .Rows(i).Cells("slban").Value
                    Deleting.med(f).ten_hluong = .Rows(i).Cells("ten_hluong").Value
                    Deleting.med(f).solo = .Rows(i).Cells("solo").Value
                    Deleting.med(f).user = Fenvaza.userx
                    f += 1
                End If
            Next
        End With
        ' The result of doSaving only decides whether the error dialog appears; the table is
        ' reloaded either way.
        Dim dl As New Deleting
        If dl.doSaving = False Then
            Dim er As New frmDialog("Lỗi kết nối, dữ liệu chưa xóa được")
        End If
        ShowHistory()

    End Sub

    Private Sub btnXemtheodon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXemtheodon.Click
        XemTheoDonLS.Show()
    End Sub

    Private Sub bntExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntExcel.Click
        ' An empty grid exports nothing; the Exporting result only decides whether an error dialog
        ' appears.
        If DGV.RowCount = 0 Then Exit Sub
        Dim d As New Exporting(DGV, "LishSuBan", 1)
        If d.doSaving = False Then
            Dim dd As New frmDialog("Lỗi xuất file Excel!")
        End If
    End Sub

    Private Sub cmdSua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSua.Click
        If DGV.RowCount = 0 Then Exit Sub
        ' Tag holds the stored amount and Text the typed one, and no change means no update. For
        ' example, Tag 50000 and Text 45000 give dif -5000, so the note gets Sửa:-5000 followed by
        ' the user in parentheses, appended after " | " when ghichu already has text.
        If IsNumeric(txtThanhtien.Text) = False Then Exit Sub
        Dim Tag As Long = txtThanhtien.Tag
        Dim Value As Long = txtThanhtien.Text
        If Tag = Value Then Exit Sub
        Dim msg As String = ""
        Dim dif As Long = Value - Tag
        Dim difx As String
        If dif > 0 Then difx = "+" & dif.ToString Else difx = dif.ToString
        Dim ggg As DataRow = tableLSBan.Rows.Find(DGV.SelectedRows(0).Cells(0).Value)
        Dim a As String = ggg("ghichu").ToString
        If a.Trim = "" Then
            msg = "Sửa:" & difx & " (" & Fenvaza.userx & ")"
        Else
            msg = a & " | Sửa:" & difx & " (" & Fenvaza.userx & ")"
        End If
        ' Cut to 120 characters to fit the column width that commissionFixGhichu sets.
        If msg.Length > 120 Then
            msg = msg.Substring(0, 120)
        End If
        ' The WHERE also matches the thanhtien_thuc and ghichu shown in the grid. If another user
        ' changed the row since the last load, no row is updated and commissionSuaLS reports
        ' noupdate.
        cmd.CommandText = "Update " & dsthuoc_ban & " set thanhtien_thuc=" & CLng(txtThanhtien.Text) & ", ghichu='" & msg.Replace("'", "''") & "'" & " where stt=" & DGV.SelectedRows(0).Cells(0).Value & " and thanhtien_thuc=" & DGV.SelectedRows(0).Cells("thanhtien_thuc").Value & " and ghichu='" & Convert.ToString(DGV.SelectedRows(0).Cells("ghichu").Value).Replace("'", "''") & "'"
        Dim bbb As New Loading
        bbb.Command = "load_sua_lichsu"
        bbb.RunLoadModal()
        If catchException() = True Then Exit Sub
        ' On conflict the table is reloaded and the previous selection and scroll position are
        ' restored, clamped to the new row count; e.g. selected index 7 with 5 rows left becomes
        ' 4.
        If Loading.agr = "noupdate" Then
            Dim nlg As New frmDialog("Dữ liệu chưa sửa được do có người dùng khác sửa cùng lúc với bạn")
            Dim o As Integer = DGV.SelectedRows(0).Index
            Dim l As Integer = DGV.FirstDisplayedScrollingRowIndex
            ShowHistory()
            If DGV.RowCount = 0 Then Exit Sub
            If o > DGV.RowCount - 1 Then o = DGV.RowCount - 1
            If l > DGV.RowCount - 1 Then l = DGV.RowCount - 1
            DGV.FirstDisplayedScrollingRowIndex = l
            Me.BindingContext(dtview).Position = o
            DGV.Rows(o).Selected = True
        Else
            ' On success the local row is updated in place instead of reloading everything.
            ggg("thanhtien_thuc") = CLng(txtThanhtien.Text)
            ggg("ghichu") = msg
        End If
    End Sub

    Friend Sub commissionSuaLS()
        Try
            ' The affected-row count from ExecuteNonQuery separates a conflict (0) from a
            ' successful update through Loading.agr.
            Dim a As Integer = cmd.ExecuteNonQuery()
            If a = 0 Then Loading.agr = "noupdate" Else Loading.agr = ""
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    Private Sub txtThanhtien_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtThanhtien.Validating
        ExExcel.ValidateText(txtThanhtien)
    End Sub

    Private Sub locMa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles locMa.Enter
        ' Entering one filter box clears the other two, so RowFilter reflects only one of them at
        ' a time.
        locTen.Text = ""
        locGhichu.Text = ""
    End Sub

    Private Sub locTen_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles locTen.Enter
        locMa.Text = ""
        locGhichu.Text = ""
    End Sub

    Private Sub locGhichu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles locGhichu.Enter
        locTen.Text = ""
        locMa.Text = ""
    End Sub

    Private Sub locMa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles locMa.TextChanged
        ' Each box replaces the whole RowFilter with a LIKE test on its own column, with * on both
        ' sides for a contains match.
        dtview.RowFilter = "mathuoc like '*" & ExExcel.TextFilter(locMa) & "*'"
    End Sub

    Private Sub locTen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles locTen.TextChanged
        dtview.RowFilter = "ten_hluong like '*" & ExExcel.TextFilter(locTen) & "*'"
    End Sub

    Private Sub locGhichu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles locGhichu.TextChanged
        dtview.RowFilter = "ghichu like '*" & ExExcel.TextFilter(locGhichu) & "*'"
    End Sub

    Private Sub LichSuBan_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The shared table would otherwise keep its rows for the next time the form opens.
        tableLSBan.Clear()
        XemTheoDonLS.Close()
    End Sub

    Private Sub Panel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' Keeps Label1 centered in Panel1.
        Label1.Left = CInt((Panel1.Width / 2) - (Label1.Width / 2))
    End Sub

    Private Sub TimerX_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerX.Tick
        ' No refresh starts while Loading.meOn or Deleting.meOn is set.
        If Loading.meOn = True Or Deleting.meOn = True Then Exit Sub
        ' tstop is set here and cleared at the end of ApplyRefresh, so a tick that arrives while a
        ' refresh thread is still running starts no second one.
        If tstop = True Then Exit Sub
        If tstop = False Then tstop = True
        AppRefresh = New Thread(AddressOf GetRefresh)
        AppRefresh.IsBackground = True
        AppRefresh.Start()
    End Sub

    Private Sub GetRefresh()
        ' Waits until no other work holds the shared cmd and dtreader, then takes them by setting
        ' _onlyOneConnect to 1. It is released to 0 at the end of ApplyRefresh, which runs on the
        ' UI thread because it reads the filter controls and changes the grid-bound table.
        Do Until _onlyOneConnect = 0
        Loop
        _onlyOneConnect = 1
        Try
            ' Invoke blocks this thread until ApplyRefresh finishes on the UI thread; if Invoke
            ' throws, ApplyRefresh never ran, so the flags are released here.
            Me.Invoke(New MethodInvoker(AddressOf ApplyRefresh))
        Catch ex As Exception
            tstop = False
            _onlyOneConnect = 0
        End Try
    End Sub

    Private Sub ApplyRefresh()
        ' The key table drives both LEFT JOINs, so an entry whose dsthuoc_ban row is gone still
        ' comes back, with null sale columns.
        cmd.CommandText = "SELECT " & dsthuoc_ban_key & ".id, " & dsthuoc_ban_key & ".act, " & dsthuoc_ban_key & ".stt_key, " & dsthuoc_ban & ".mathuoc, " & _
                          dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".solo, " & dsthuoc_ban & ".slban, " & dsthuoc_kho & ".donvi, " & _
                          dsthuoc_kho & ".soluong, " & _
                          dsthuoc_kho & ".dongia, " & _
                          dsthuoc_ban & ".tienvon, " & dsthuoc_ban & ".thanhtien_thuc, " & dsthuoc_ban & ".ghichu, " & _
                          dsthuoc_ban & ".nguoiban, " & _
                          dsthuoc_ban & ".ngayban, " & dsthuoc_ban & ".hoadonID FROM (" & dsthuoc_ban_key & " LEFT JOIN " & dsthuoc_ban & " ON " & dsthuoc_ban_key & ".stt_key = " & _
                          dsthuoc_ban & ".stt) LEFT JOIN " & dsthuoc_kho & " ON " & dsthuoc_ban & ".mathuoc = " & dsthuoc_kho & ".mathuoc " & _
                          "WHERE " & dsthuoc_ban_key & ".id > " & underLim
        Try
            dtreader = cmd.ExecuteReader
            Dim act As String
            Do While dtreader.Read
                ' underLim rises to each id read, so the next poll asks only for newer entries;
                ' e.g. underLim 120 with entries 121 ADD and 122 DEL leaves it at 122.
                If underLim < CLng(dtreader("id")) Then underLim = CLng(dtreader("id"))
                act = dtreader("act").ToString
                If act = "ADD" Then
                    ' ADD entries pass the same kinds of filters as a full load, using the live
                    ' combo and pickers: a present ngayban, the selected user unless index 0 is
                    ' chosen, the date range by date part, and a known mathuoc.
                    If dtreader("ngayban") Is DBNull.Value Then Continue Do
                    If cmbUser.SelectedIndex > 0 Then
                        If dtreader("nguoiban").ToString <> cmbUser.Text Then
                            Continue Do
                        End If
                    End If
                    If CDate(dtreader("ngayban")).Date < dpickerFrom.Value.Date Or CDate(dtreader("ngayban")).Date > dpickerTo.Value.Date Then
                        Continue Do
                    End If
                    If dtreader("mathuoc") Is DBNull.Value Then Continue Do
                    Dim r As DataRow
                    r = tableLSBan.NewRow
                    r("stt") = dtreader("stt_key")
                    r("mathuoc") = dtreader("mathuoc")
                    r("ten_hluong") = dtreader("ten_hluong")
                    r("solo") = dtreader("solo")
                    r("slban") = dtreader("slban")
                    r("donvi") = dtreader("donvi")
                    r("soluong") = dtreader("soluong")
                    r("dongia") = dtreader("dongia")
                    r("tienvon") = dtreader("tienvon")
                    r("thanhtien_thuc") = dtreader("thanhtien_thuc")
                    r("ghichu") = dtreader("ghichu")
                    r("nguoiban") = dtreader("nguoiban")
                    r("ngayban") = dtreader("ngayban")
                    r("hoadonID") = dtreader("hoadonID")
                    tableLSBan.Rows.Add(r)
                ElseIf act = "UPD" Then
                    If dtreader("ngayban") Is DBNull.Value Then Continue Do
                    If cmbUser.SelectedIndex > 0 Then
                        If dtreader("nguoiban").ToString <> cmbUser.Text Then
                            Continue Do
                        End If
                    End If
                    If CDate(dtreader("ngayban")).Date < dpickerFrom.Value.Date Or CDate(dtreader("ngayban")).Date > dpickerTo.Value.Date Then
                        Continue Do
                    End If
                    If dtreader("mathuoc") Is DBNull.Value Then Continue Do
                    Dim r As DataRow
                    ' UPD changes only thanhtien_thuc and ghichu of a row already in the table;
                    ' entries for rows not shown are ignored.
                    r = tableLSBan.Rows.Find(CInt(dtreader("stt_key")))
                    If r Is Nothing Then Continue Do
                    r("thanhtien_thuc") = dtreader("thanhtien_thuc")
                    r("ghichu") = dtreader("ghichu")
                ElseIf act = "DEL" Then
                    ' DEL removes by stt without the user or date filters; a row absent from the
                    ' table is simply skipped.
                    Dim r As DataRow
                    r = tableLSBan.Rows.Find(CInt(dtreader("stt_key")))
                    If r Is Nothing Then Continue Do
                    tableLSBan.Rows.RemoveAt(tableLSBan.Rows.IndexOf(r))
                End If
            Loop
        Catch ex As Exception
        End Try
        ' Runs after an error too, so the reader is closed and tstop and _onlyOneConnect are
        ' released for the next tick; an error ends the batch, with underLim left at the last id
        ' read.
        If dtreader Is Nothing = False Then dtreader.Close()
        tstop = False
        _onlyOneConnect = 0
    End Sub

    Private Sub LichSuBan_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Only the MySQL path polls, so on OLE DB there is nothing to pause.
        If db.typeDB = "oledb" Then Exit Sub

        ' Polling stops while the form is inactive, and tactive records that it was paused.
        If TimerX.Enabled = True And autoRefresh = True Then
            TimerX.Enabled = False
            tactive = False
        End If
    End Sub

    Private Sub LichSuBan_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If db.typeDB = "oledb" Then Exit Sub
        ' Restarts polling only if Deactivate paused it.
        If tactive = False And autoRefresh = True Then TimerX.Enabled = True
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Sets chon on every grid row, which means only the rows the current filter shows.
        If DGV.RowCount = 0 Then Exit Sub
        For i As Integer = 0 To DGV.RowCount - 1
            DGV.Rows(i).Cells("chon").Value = CheckBox1.Checked
        Next
    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        ' Handling DataError keeps the grid from showing its default error dialog. The selection
        ' moves to row c-2, e.g. index 8 of 10 rows, and nothing happens with fewer than two rows.
        Dim c As Integer = DGV.Rows.Count
        If c - 1 > 0 Then DGV.Rows(c - 2).Selected = True
    End Sub
End Class
