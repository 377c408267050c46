' Shows warehouse intake statistics for a chosen date range in two grids: newly entered stock
' (DGV1, from tableTKNhap) and quantities added later (DGV2, from tableTKThem). Each button resets
' its panel's shared totals, runs a Loading form with a command name, and then polls Loading's
' flags through catchException before binding the filled table to a DataView. commissionTKNhap and
' commissionTKThem query by the shared frd/tod range, parse fixed character positions of the
' thongtin field, and add quantity times cost or sale price into the shared totals. CongTong then
' adds the two panels' text boxes into the grand totals.
Imports System.Data.OleDb

Public Class ThongKeNhapKho

    ''' <summary>
    ''' Shared, so both tables outlive a single form instance; columns are added once in the Load
    ''' handler, and the loader methods clear and refill the rows.
    ''' </summary>
    Friend Shared tableTKNhap As New DataTable("tblTKNhap")
    Friend Shared tableTKThem As New DataTable("tblTKThem")

    ''' <summary>
    ''' Date range used by both loaders. The picker handlers and the Load handler keep it equal to
    ''' the pickers' dates with the time part dropped.
    ''' </summary>
    Private Shared frd As Date, tod As Date
    ''' <summary>
    ''' Running totals for panel 1: tiengoc1 sums quantity times cost, tienban1 sums quantity times
    ''' sale price. Panel 2 uses tiengoc2 and tienban2 the same way.
    ''' </summary>
    Private Shared tiengoc1 As Long, tienban1 As Long
    Private Shared tiengoc2 As Long, tienban2 As Long

    ''' <summary>
    ''' Wired to KeyUp despite its name, so typing a date keeps the range ordered just as picking
    ''' from the calendar does.
    ''' </summary>
    Private Sub dpickerFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dpickerFrom.KeyUp
        SetCustomDate1()
    End Sub

    Private Sub dpickerFrom_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpickerFrom.CloseUp
        SetCustomDate1()
    End Sub
    Private Sub dpickerTo_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpickerTo.CloseUp
        SetCustomDate2()
    End Sub
    Private Sub dpickerTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dpickerTo.KeyUp
        SetCustomDate2()
    End Sub

    ''' <summary>
    ''' Keeps From no later than To by moving To forward. Example: From 10th, To 5th gives To = 10th
    ''' and a one-day range.
    ''' </summary>
    Private Sub SetCustomDate1()
        If dpickerFrom.Value > dpickerTo.Value Then
            dpickerTo.Value = dpickerFrom.Value
        End If
        frd = dpickerFrom.Value.Date
        tod = dpickerTo.Value.Date
    End Sub
    ''' <summary>
    ''' Mirror of SetCustomDate1 for edits to To: From is moved back to To, so frd is never later
    ''' than tod.
    ''' </summary>
    Private Sub SetCustomDate2()
        If dpickerTo.Value < dpickerFrom.Value Then
            dpickerFrom.Value = dpickerTo.Value
        End If
        frd = dpickerFrom.Value.Date
        tod = dpickerTo.Value.Date
    End Sub
    ''' <summary>
    ''' Recomputes the grand totals from the panel text boxes, not from the shared fields, so it
    ''' must run after those boxes are written. An empty box counts as 0. Example: cost boxes
    ''' "1,000" and "2,500" give "3,500", since N0 formats a grouped integer with no decimals.
    ''' </summary>
    Private Sub CongTong()
        Dim b1 As Long, b2 As Long
        Dim t1 As Long, t2 As Long
        If txtTiengoc1.Text = "" Then
            t1 = 0
        Else
            t1 = ExExcel.XoaDau(txtTiengoc1.Text)
        End If
        If txtTienban1.Text = "" Then
            b1 = 0
        Else
            b1 = ExExcel.XoaDau(txtTienban1.Text)
        End If
        If txtTiengoc2.Text = "" Then
            t2 = 0
        Else
            t2 = ExExcel.XoaDau(txtTiengoc2.Text)
        End If
        If txtTienban2.Text = "" Then
            b2 = 0
        Else
            b2 = ExExcel.XoaDau(txtTienban2.Text)
        End If
        txtTiengoc.Text = Format(t1 + t2, "N0")
        txtTienban.Text = Format(b1 + b2, "N0")
    End Sub

    Private Sub btnMoiNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoiNhap.Click
        ' Unbind first so the grid does not show stale rows while the shared table is being
        ' cleared and refilled.
        DGV1.DataSource = Nothing
        tiengoc1 = 0
        tienban1 = 0
        Dim frmLoad As New Loading()
        frmLoad.Command = "load_TKNhap"
        frmLoad.RunLoadModal()
        ' catchException closes the form when loading failed, so nothing below may touch the
        ' controls in that case.
        If catchException() Then
            Exit Sub
        End If

        ' Index 0 is the "all orders" entry, which cmbMadon_SelectedIndexChanged treats as an
        ' empty filter; the order codes from lstMadon follow it.
        cmbMadon.Items.Clear()
        cmbMadon.Items.Add("<Toàn bộ>")
        Dim row As DataRow
        For Each row In dtSet.Tables("lstMadon").Rows
            cmbMadon.Items.Add(row.Item(0))
        Next
        lbMadon.Visible = True : cmbMadon.Visible = True : cmbMadon.SelectedIndex = 0

        ' The view is only rebuilt when rows exist, so an empty result leaves the grid unbound.
        If tableTKNhap.Rows.Count > 0 Then
            dtv = New DataView(tableTKNhap)
            DGV1.AutoGenerateColumns = False
            DGV1.DataSource = dtv
        End If
        ' tiengoc1 and tienban1 were summed row by row inside commissionTKNhap during the load.
        txtTiengoc1.Text = Format(tiengoc1, "N0")
        txtTienban1.Text = Format(tienban1, "N0")
        Call CongTong()
    End Sub

    ''' <summary>
    ''' Fills lstMadon with the distinct order codes in the range, then reads every stock row in the
    ''' range into tableTKNhap. On any exception it sets Loading.runErr and ErrManagement.Err, which
    ''' catchException shows.
    ''' </summary>
    Friend Sub commissionTKNhap()
        Try
            Dim dg As Object
            If db.typeDB = "mysql" Then
                ' The order code is everything from character 46 of thongtin, but only when its
                ' length is 46 to 97. Null, shorter or longer values all fall into the '_Bị trống
                ' mã đơn' group. Example: a 60-character value gives characters 46–60.
                cmd.CommandText = "SELECT distinct if(`thongtin` Is Null,'_Bị trống mã đơn',if(Length(`thongtin`)<98 and Length(`thongtin`)>45,Mid(`thongtin`,46),'_Bị trống mã đơn')) as donx " _
                    & "FROM Dsthuoc_kho Where (ngaynhap Between '" & Format(frd, "yyyy-MM-dd") & "' And '" & Format(tod, "yyyy-MM-dd") & "')"
                dg = New MySql.Data.MySqlClient.MySqlDataAdapter
                dg.SelectCommand = cmd
                ' Clearing before Fill keeps codes from a previous range out of the list, because
                ' Fill adds to an existing table.
                If dtSet.Tables("lstMadon") IsNot Nothing Then
                    dtSet.Tables("lstMadon").Clear()
                End If
                dg.Fill(dtSet, "lstMadon")

                ' The quantity is characters 26–44 of thongtin and the person is characters 1–24.
                ' When thongtin is null, the quantity falls back to the soluong column and the
                ' person is empty.
                cmd.CommandText = "SELECT ngaynhap, mathuoc, ten_hluong, solo, donvi, giagoc, dongia, handung, If(`thongtin` Is Null,`soluong`,Mid(`thongtin`,26,19)) AS slnhap, If(`thongtin` Is Null,'',Mid(`thongtin`,1,24)) AS nguoinhap, " _
                    & "if(`thongtin` Is Null,'_Bị trống mã đơn',if(Length(`thongtin`)<98 and Length(`thongtin`)>45,Mid(`thongtin`,46),'_Bị trống mã đơn')) As donx, thongtin " _
                    & "FROM " & dsthuoc_kho & " WHERE ngaynhap Between '" & Format(frd, "yyyy-MM-dd") & "' And '" & Format(tod, "yyyy-MM-dd") & "' ORDER BY ngaynhap"
            ElseIf db.typeDB = "oledb" Then
                ' Same as the MySQL branch, in Access syntax: IIf and Len instead of If and
                ' Length, and dates wrapped in # instead of quotes.
                cmd.CommandText = "SELECT distinct Iif(`thongtin` Is Null,'_Bị trống mã đơn',Iif(Len(`thongtin`)<98 and Len(`thongtin`)>45,Mid(`thongtin`,46),'_Bị trống mã đơn')) as donx " _
                   & "FROM Dsthuoc_kho WHERE (ngaynhap Between #" & Format(frd, "yyyy-MM-dd") & "# And #" & Format(tod, "yyyy-MM-dd") & "#)"
                dg = New OleDbDataAdapter
                dg.SelectCommand = cmd
                If dtSet.Tables("lstMadon") IsNot Nothing Then
                    dtSet.Tables("lstMadon").Clear()
                End If
                dg.Fill(dtSet, "lstMadon")

                cmd.CommandText = "SELECT ngaynhap, mathuoc, ten_hluong, solo, donvi, giagoc, dongia, handung, IIf(`thongtin` Is Null,`soluong`,Mid(`thongtin`,26,19)) AS slnhap, IIf(`thongtin` Is Null,'',Mid(`thongtin`,1,24)) AS nguoinhap, " _
                    & "Iif(`thongtin` Is Null,'_Bị trống mã đơn',Iif(Len(`thongtin`)<98 and Len(`thongtin`)>45,Mid(`thongtin`,46),'_Bị trống mã đơn')) as donx, thongtin " _
                    & "FROM " & dsthuoc_kho & " WHERE ngaynhap Between #" & Format(frd, "yyyy-MM-dd") & "# And #" & Format(tod, "yyyy-MM-dd") & "# ORDER BY ngaynhap"
            End If
            ' One reader serves both database types because cmd holds whichever query the branch
            ' above set.
            dtreader = cmd.ExecuteReader
            tableTKNhap.Clear()
            Dim newrow As DataRow
            While dtreader.Read
                newrow = tableTKNhap.NewRow
                Dim x As String
                ' Columns are copied by position, so the SELECT order must match the 12 columns
                ' created in the Load handler, with slnhap at 8 and nguoinhap at 9.
                For i = 0 To 11
                    ' Because the loop runs upward, giagoc (5) and dongia (6) are already set when
                    ' the quantity at 8 is handled. Example: quantity 10 and cost 5,000 add 50,000
                    ' to tiengoc1.
                    If i = 8 Then
                        ' Tilde characters are stripped before the quantity is converted, and an
                        ' empty result counts as 0.
                        x = dtreader(i).ToString.Replace("~", "")
                        If x = "" Then
                            newrow.Item(i) = 0
                        Else
                            newrow.Item(i) = ExExcel.XoaDau(x)
                        End If
                        ' Null prices are stored as 0 so the multiplication works and the grid
                        ' shows 0.
                        If newrow.Item("giagoc") Is DBNull.Value Then newrow.Item("giagoc") = 0
                        tiengoc1 += newrow.Item(i) * newrow.Item("giagoc")
                        If newrow.Item("dongia") Is DBNull.Value Then newrow.Item("dongia") = 0
                        tienban1 += newrow.Item(i) * newrow.Item("dongia")
                    ElseIf i = 9 Then
                        newrow.Item(i) = dtreader(i).ToString.Replace("~", "")
                    Else
                        newrow.Item(i) = dtreader(i)
                    End If
                Next
                tableTKNhap.Rows.Add(newrow)
            End While
            dtreader.Close()

        Catch ex As Exception
            ' dtreader.Close also runs here, so a failure during reading does not leave the shared
            ' reader open.
            Loading.runErr = True
            dtreader.Close()
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    Private Sub ThongKeNhapKho_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On screens narrower than 1080 pixels the form can be maximized.
        Dim mon As Rectangle = Screen.PrimaryScreen.WorkingArea
        If mon.Width < 1080 Then SmallSolution()

        frd = dpickerFrom.Value.Date : tod = dpickerTo.Value.Date

        ' The tables are Shared, so this guard stops a reopened form from adding the same columns
        ' again, which would throw.
        If tableTKNhap.Columns.Count = 0 Then
            Dim column As DataColumn
            ' The column order here is the positional contract that the copy loops in both loaders
            ' rely on.
            column = New DataColumn("ngaynhap", System.Type.GetType("System.DateTime"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("mathuoc", System.Type.GetType("System.String"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("ten_hluong", System.Type.GetType("System.String"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("solo", System.Type.GetType("System.String"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("donvi", System.Type.GetType("System.String"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("giagoc", System.Type.GetType("System.Decimal"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("dongia", System.Type.GetType("System.Decimal"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("handung", System.Type.GetType("System.DateTime"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("slnhap", System.Type.GetType("System.Decimal"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("nguoinhap", System.Type.GetType("System.String"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("donx", System.Type.GetType("System.String"))
            tableTKNhap.Columns.Add(column)
            column = New DataColumn("thongtin", System.Type.GetType("System.String"))
            tableTKNhap.Columns.Add(column)
        End If

        If tableTKThem.Columns.Count = 0 Then
            Dim column As DataColumn
            column = New DataColumn("ngaythem", System.Type.GetType("System.DateTime"))
            tableTKThem.Columns.Add(column)
            column = New DataColumn("mathuoc", System.Type.GetType("System.String"))
            tableTKThem.Columns.Add(column)
            column = New DataColumn("ten_hluong", System.Type.GetType("System.String"))
            tableTKThem.Columns.Add(column)
            column = New DataColumn("solo", System.Type.GetType("System.String"))
            tableTKThem.Columns.Add(column)
            column = New DataColumn("donvi", System.Type.GetType("System.String"))
            tableTKThem.Columns.Add(column)
            column = New DataColumn("giagoc", System.Type.GetType("System.Decimal"))
            tableTKThem.Columns.Add(column)
            column = New DataColumn("dongia", System.Type.GetType("System.Decimal"))
            tableTKThem.Columns.Add(column)
            column = New DataColumn("handung", System.Type.GetType("System.DateTime"))
            tableTKThem.Columns.Add(column)
            column = New DataColumn("slthem", System.Type.GetType("System.Decimal"))
            tableTKThem.Columns.Add(column)
            column = New DataColumn("nguoithem", System.Type.GetType("System.String"))
            tableTKThem.Columns.Add(column)
        End If

    End Sub

    ''' <summary>
    ''' Spins without yielding until Loading reports done or error, and does not return if neither
    ''' flag is ever set. On error it shows the message, closes this form and returns True, so the
    ''' caller must stop at once.
    ''' </summary>
    Private Function catchException() As Boolean
        Do While True
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close() : Return True
            End If
            If Loading.doneRun And Not Loading.runErr Then Exit Do
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Same flow as btnMoiNhap_Click for the added-quantity panel, followed by a check for negative
    ''' quantities.
    ''' </summary>
    Private Sub btnThemSL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThemSL.Click
        DGV2.DataSource = Nothing
        tiengoc2 = 0 : tienban2 = 0
        Dim frmLoad As New Loading() : frmLoad.Command = "load_TKThem" : frmLoad.RunLoadModal()
        If catchException() Then Exit Sub

        If tableTKThem.Rows.Count > 0 Then
            ' An empty RowFilter starts the view unfiltered, matching the unchecked state that
            ' checkSLthem sets.
            dtv2 = New DataView(tableTKThem) : dtv2.RowFilter = ""
            DGV2.AutoGenerateColumns = False
            DGV2.DataSource = dtv2
        End If
        txtTiengoc2.Text = Format(tiengoc2, "N0")
        txtTienban2.Text = Format(tienban2, "N0")

        If tableTKThem.Rows.Count > 0 Then
            checkSLthem()
        End If
        Call CongTong()
    End Sub

    ''' <summary>
    ''' Stops at the first negative slthem. It then shows the option to hide quantity reductions and
    ''' resets it to unchecked.
    ''' </summary>
    Private Sub checkSLthem()
        For i = 0 To tableTKThem.Rows.Count - 1
            If tableTKThem.Rows(i).Item("slthem") < 0 Then
                lbGiamsoluong.Visible = True : chkGiamsoluong.Checked = False : chkGiamsoluong.Visible = True
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Collects added quantities in two passes into tableTKThem: pass 1 reads entries encoded in
    ''' thongtin, pass 2 reads WriteLog rows with method 3 for this group.
    ''' </summary>
    Friend Sub commissionTKThem()
        ' The group code is whatever follows the first 11 characters of dsnhomthuoc. An empty
        ' remainder becomes "0" so the WHERE clause stays valid SQL.
        Dim ten_code As String = dsnhomthuoc.Substring(11)
        If ten_code = "" Then ten_code = "0"
        Dim i As Integer = 1
        Try
            If db.typeDB = "mysql" Then
                ' Only thongtin values longer than 98 characters carry an addition. The date is at
                ' 46–55, the person at 57–80 and the quantity at 82–100. Filtering and sorting
                ' repeat the date expression because its alias cannot be used in WHERE.
                cmd.CommandText = "SELECT If(`thongtin` Is Null,Null,If(Length(`thongtin`)>98,Mid(`thongtin`,46,10),Null)) AS ngaythem, mathuoc, ten_hluong, solo, donvi, giagoc, dongia, handung, If(`thongtin` Is Null,'',Mid(`thongtin`,82,19)) AS slthem, If(`thongtin` Is Null,'',Mid(`thongtin`,57,24)) AS nguoithem " _
                    & "FROM " & dsthuoc_kho & " WHERE If(`thongtin` Is Null,Null,If(Length(`thongtin`)>98,Mid(`thongtin`,46,10),Null)) Between '" & Format(frd, "yyyy-MM-dd") & "' And '" & Format(tod, "yyyy-MM-dd") & "' " _
                    & "ORDER BY If(`thongtin` Is Null,Null,If(Length(`thongtin`)>98,Mid(`thongtin`,46,10),Null))"
            ElseIf db.typeDB = "oledb" Then
                cmd.CommandText = "SELECT IIf(`thongtin` Is Null,Null,IIf(Len(`thongtin`)>98,CDate(Mid(`thongtin`,46,10)),Null)) AS ngaythem, mathuoc, ten_hluong, solo, donvi, giagoc, dongia, handung, IIf(`thongtin` Is Null,'',Mid(`thongtin`,82,19)) AS slthem, IIf(`thongtin` Is Null,'',Mid(`thongtin`,57,24)) AS nguoithem " _
                    & "FROM " & dsthuoc_kho & " WHERE IIf(`thongtin` Is Null,Null,IIf(Len(`thongtin`)>98,CDate(Mid(`thongtin`,46,10)),Null)) Between #" & Format(frd, "yyyy-MM-dd") & "# And #" & Format(tod, "yyyy-MM-dd") & "# " _
                    & "ORDER BY IIf(`thongtin` Is Null,Null,IIf(Len(`thongtin`)>98,CDate(Mid(`thongtin`,46,10)),Null))"
            End If
            ' The pass counter i starts at 1. Pass 1 uses the query set above, and pass 2 replaces
            ' it with the WriteLog query.
            Do
                If i <> 1 Then
                    If db.typeDB = "oledb" Then
                        ' Cost comes from WriteLog.old_value when numeric, otherwise 0. Sale price
                        ' comes from WriteLog.field_name when numeric, otherwise from the stock
                        ' table's dongia. Unit and expiry come from the join on the item code.
                        cmd.CommandText = "SELECT WriteLog.date_change as ngaythem, WriteLog.code as mathuoc, WriteLog.name as ten_hluong, WriteLog.lot as solo, " _
                            & dsthuoc_kho & ".donvi, Iif(isNumeric(WriteLog.old_value),CLng(WriteLog.old_value),0) as giagoc, Iif(isNumeric(WriteLog.field_name),clng(WriteLog.field_name)," _
                            & dsthuoc_kho & ".dongia) as dongia, " _
                            & dsthuoc_kho & ".handung, WriteLog.new_value as slthem, WriteLog.user_do as nguoithem " _
                            & "FROM WriteLog LEFT JOIN Dsthuoc_kho ON WriteLog.code = " & dsthuoc_kho & ".mathuoc " _
                            & "WHERE WriteLog.method=3 AND WriteLog.db=" & ten_code & " and DateValue(WriteLog.date_change) between #" _
                            & Format(frd, "yyyy-MM-dd") & "# And #" & Format(tod, "yyyy-MM-dd") & "# " _
                            & "ORDER BY WriteLog.date_change;"
                    ElseIf db.typeDB = "mysql" Then
                        ' MySQL form of the same query: a field_name that casts to 0 falls back to
                        ' the stock table's dongia, and old_value is cast to an integer for
                        ' giagoc.
                        cmd.CommandText = "SELECT WriteLog.date_change as ngaythem, WriteLog.code as mathuoc, WriteLog.name as ten_hluong, WriteLog.lot as solo, " _
                            & dsthuoc_kho & ".donvi, cast(WriteLog.old_value as signed) as giagoc, If(Cast(WriteLog.field_name as signed)=0," _
                            & dsthuoc_kho & ".dongia, Cast(WriteLog.field_name as signed)) as dongia, " _
                            & dsthuoc_kho & ".handung, WriteLog.new_value as slthem, WriteLog.user_do as nguoithem " _
                            & "FROM WriteLog LEFT JOIN " & dsthuoc_kho & " ON WriteLog.code = " & dsthuoc_kho & ".mathuoc " _
                            & "WHERE WriteLog.method=3 AND WriteLog.db=" & ten_code & " and Date(WriteLog.date_change) between '" _
                            & Format(frd, "yyyy-MM-dd") & "' And '" & Format(tod, "yyyy-MM-dd") & "' " _
                            & "ORDER BY WriteLog.date_change;"
                    End If
                End If
                dtreader = cmd.ExecuteReader
                ' The table is cleared only on pass 1, so the WriteLog rows of pass 2 are added
                ' after the thongtin rows.
                If i = 1 Then tableTKThem.Clear()
                Dim newrow As DataRow
                While dtreader.Read
                    newrow = tableTKThem.NewRow
                    Dim x As String
                    ' Same positional copy as in commissionTKNhap, over the 10 columns of
                    ' tableTKThem, with the quantity at 8 and the person at 9.
                    For k = 0 To 9
                        If k = 8 Then
                            x = dtreader(k).ToString.Replace("~", "")
                            If x = "" Then
                                newrow.Item(k) = 0
                            Else
                                newrow.Item(k) = ExExcel.XoaDau(x)
                            End If
                            If newrow.Item("giagoc") Is DBNull.Value Then newrow.Item("giagoc") = 0
                            tiengoc2 += newrow.Item(k) * newrow.Item("giagoc")
                            If newrow.Item("dongia") Is DBNull.Value Then newrow.Item("dongia") = 0
                            tienban2 += newrow.Item(k) * newrow.Item("dongia")

                        ElseIf k = 9 Then
                            newrow.Item(k) = dtreader(k).ToString.Replace("~", "")
                        Else
                            newrow.Item(k) = dtreader(k)
                        End If
                    Next
                    tableTKThem.Rows.Add(newrow)
                End While
                dtreader.Close()
                ' After pass 1, i is 2 and the loop repeats for a known database type. After pass
                ' 2, i is 3 and the loop ends.
                i = i + 1
            Loop While i = 2 And (db.typeDB = "oledb" Or db.typeDB = "mysql")

        Catch ex As Exception
            Loading.runErr = True
            dtreader.Close()
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Exports only when the grid has rows. The dialog object is created when saving fails.
    ''' </summary>
    Private Sub Exl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exl1.Click
        If DGV1.RowCount = 0 Then
        Else
            Dim exl As New Exporting(DGV1, "ThongKeNhapHangMoi", 0)
            If Not exl.doSaving Then
                Dim frmD As New frmDialog("Lỗi xuất file Excel!")
            End If
        End If
    End Sub

    Private Sub Exl2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exl2.Click
        If DGV2.RowCount = 0 Then
        Else
            Dim exl As New Exporting(DGV2, "ThongKeThemSoLuong", 0)
            If Not exl.doSaving Then
                Dim frmD As New frmDialog("Lỗi xuất file Excel!")
            End If
        End If
    End Sub

    Private Sub SmallSolution()
        Me.MaximizeBox = True
    End Sub

    ''' <summary>
    ''' A new date makes the shown results stale, so both grids are unbound and the order filter is
    ''' hidden until the next load.
    ''' </summary>
    Private Sub dpickerFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpickerFrom.ValueChanged
        DGV2.DataSource = Nothing : DGV1.DataSource = Nothing
        lbMadon.Visible = False : cmbMadon.Visible = False
    End Sub
    Private Sub dpickerTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpickerTo.ValueChanged
        DGV2.DataSource = Nothing : DGV1.DataSource = Nothing
        lbMadon.Visible = False : cmbMadon.Visible = False
    End Sub

    Dim dtv As DataView
    ''' <summary>
    ''' Acts only on a user choice, since the combo must have focus. The index set by
    ''' btnMoiNhap_Click therefore does not run this. It filters by order code and then resums panel
    ''' 1 from the rows left visible.
    ''' </summary>
    Private Sub cmbMadon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMadon.SelectedIndexChanged
        If cmbMadon.Focused = False Or cmbMadon.SelectedIndex = -1 Then Exit Sub
        tiengoc1 = 0 : tienban1 = 0
        If cmbMadon.SelectedIndex = 0 Then dtv.RowFilter = ""
        If cmbMadon.SelectedIndex > 0 Then dtv.RowFilter = "donx = '" & cmbMadon.Text & "'"
        ' Sums over DGV1 rows, which follow the filtered view, using the grid's own column names
        ' such as giaban, not the table's dongia. A cost or sale price that is not numeric counts
        ' as 0.
        For i = 0 To DGV1.RowCount - 1
            Dim gia As Long, giab As Long
            If Not IsNumeric(DGV1.Rows(i).Cells("giagoc").Value) Then gia = 0 Else gia = ExExcel.XoaDau(CStr(DGV1.Rows(i).Cells("giagoc").Value))
            tiengoc1 += ExExcel.XoaDau(CStr(DGV1.Rows(i).Cells("slnhap").Value)) * gia
            If Not IsNumeric(DGV1.Rows(i).Cells("giaban").Value) Then giab = 0 Else giab = ExExcel.XoaDau(CStr(DGV1.Rows(i).Cells("giaban").Value))
            tienban1 += ExExcel.XoaDau(CStr(DGV1.Rows(i).Cells("slnhap").Value)) * giab
        Next
        txtTiengoc1.Text = Format(tiengoc1, "N0")
        txtTienban1.Text = Format(tienban1, "N0")
        Call CongTong()
    End Sub

    ''' <summary>
    ''' The same resummation over DGV1 without touching the filter, declared Friend so code outside
    ''' this form can refresh the totals.
    ''' </summary>
    Friend Sub ReCongTong()
        tiengoc1 = 0 : tienban1 = 0
        For i = 0 To DGV1.RowCount - 1
            Dim gia As Long, giab As Long
            If Not IsNumeric(DGV1.Rows(i).Cells("giagoc").Value) Then gia = 0 Else gia = ExExcel.XoaDau(CStr(DGV1.Rows(i).Cells("giagoc").Value))
            tiengoc1 += ExExcel.XoaDau(CStr(DGV1.Rows(i).Cells("slnhap").Value)) * gia
            If Not IsNumeric(DGV1.Rows(i).Cells("giaban").Value) Then giab = 0 Else giab = ExExcel.XoaDau(CStr(DGV1.Rows(i).Cells("giaban").Value))
            tienban1 += ExExcel.XoaDau(CStr(DGV1.Rows(i).Cells("slnhap").Value)) * giab
        Next
        txtTiengoc1.Text = Format(tiengoc1, "N0")
        txtTienban1.Text = Format(tienban1, "N0")
        Call CongTong()
    End Sub

    Private Sub DGV1_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV1.CellMouseDown
        ' A right-click on a quantity cell hands that grid row and its index to ChangeSLN.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim col As String = DGV1.Columns(e.ColumnIndex).Name
            If col = "slnhap" Then
                Dim frm As New ChangeSLN(DGV1.Rows(e.RowIndex), e.RowIndex)
            End If
        End If
    End Sub


    Dim dtv2 As DataView
    ''' <summary>
    ''' When checked, rows with negative slthem are hidden. Panel 2 is then resummed from the
    ''' visible rows of DGV2, using the grid's column names.
    ''' </summary>
    Private Sub chkGiamsoluong_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGiamsoluong.CheckedChanged
        If chkGiamsoluong.Checked Then
            dtv2.RowFilter = "slthem >= 0"
        Else
            dtv2.RowFilter = ""
        End If
        tiengoc2 = 0 : tienban2 = 0
        For i = 0 To DGV2.RowCount - 1
            ' Null price cells are written back as 0 in the grid so the multiplication below
            ' works.
            If DGV2.Rows(i).Cells("giagocthem").Value Is DBNull.Value Then DGV2.Rows(i).Cells("giagocthem").Value = 0
            tiengoc2 += DGV2.Rows(i).Cells("soluongthem").Value * DGV2.Rows(i).Cells("giagocthem").Value
            If DGV2.Rows(i).Cells("giabanthem").Value Is DBNull.Value Then DGV2.Rows(i).Cells("giabanthem").Value = 0
            tienban2 += DGV2.Rows(i).Cells("soluongthem").Value * DGV2.Rows(i).Cells("giabanthem").Value
        Next
        txtTiengoc2.Text = Format(tiengoc2, "N0")
        txtTienban2.Text = Format(tienban2, "N0")
        Call CongTong()
    End Sub


End Class
