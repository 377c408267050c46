' Shows three grids of WriteLog rows for one db value: rows with method 1 on the first tab, method
' 0 on the second and method 2 on the third. Each Show method writes its SELECT into the shared
' cmd and starts a modal Loading run named by a command string. It then polls Loading's flags
' through catchException and binds the filled dtSet table to a DataView. The Friend commissionLoad
' methods fill those dtSet tables from cmd. The shared sql fragment holds an optional date range
' and is appended to every query, while txtMa, txtTen and cmbLoc narrow the loaded rows through
' RowFilter without querying again.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Public Class LichSuEdit
    ''' <summary>
    ''' Typed as Object so one late-bound variable can hold either a MySqlDataAdapter or an
    ''' OleDbDataAdapter; the SelectCommand, Fill and Dispose calls are resolved at run time.
    ''' </summary>
    Dim adapterx As Object
    ''' <summary>
    ''' The db value every query filters on, set in Load from dsnhomthuoc; it is concatenated into
    ''' the SQL unquoted.
    ''' </summary>
    Private Shared d As String
    ''' <summary>
    ''' The tables are placeholder sources shown before any load; the DataViews are later pointed at
    ''' the dtSet tables, so their RowFilter is what the text and combo filters change.
    ''' </summary>
    Dim dtviewE As New DataView, _
    dtviewX As New DataView, _
    dtviewG As New DataView, _
    tableE As New DataTable("tblE"), _
    tableX As New DataTable("tblX"), _
    tableG As New DataTable("tblG"), _
    loc As String
    ''' <summary>
    ''' The extra WHERE fragment with the date range, or empty for no date limit; it must end in a
    ''' space because "ORDER BY" is appended straight after it.
    ''' </summary>
    Private Shared sql As String

    Private Sub LichSuEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns are added only when a table has none, so a second Load on the same instance does
        ' not add duplicate columns.
        If tableE.Columns.Count = 0 Then
            Dim column As DataColumn

            column = New DataColumn("date_change", Type.GetType("System.String"))
            tableE.Columns.Add(column)
            column = New DataColumn("code", Type.GetType("System.String"))
            tableE.Columns.Add(column)
            column = New DataColumn("name", Type.GetType("System.String"))
            tableE.Columns.Add(column)
            column = New DataColumn("lot", Type.GetType("System.String"))
            tableE.Columns.Add(column)
            column = New DataColumn("field_name", Type.GetType("System.String"))
            tableE.Columns.Add(column)
            column = New DataColumn("old_value", Type.GetType("System.String"))
            tableE.Columns.Add(column)
            column = New DataColumn("new_value", Type.GetType("System.String"))
            tableE.Columns.Add(column)
            column = New DataColumn("user_do", Type.GetType("System.String"))
            tableE.Columns.Add(column)
        End If
        If tableX.Columns.Count = 0 Then
            Dim column As DataColumn
            column = New DataColumn("date_change", Type.GetType("System.String"))
            tableX.Columns.Add(column)
            column = New DataColumn("code", Type.GetType("System.String"))
            tableX.Columns.Add(column)
            column = New DataColumn("name", Type.GetType("System.String"))
            tableX.Columns.Add(column)
            column = New DataColumn("lot", Type.GetType("System.String"))
            tableX.Columns.Add(column)
            column = New DataColumn("user_do", Type.GetType("System.String"))
            tableX.Columns.Add(column)
        End If
        If tableG.Columns.Count = 0 Then
            Dim column As DataColumn
            column = New DataColumn("date_change", Type.GetType("System.String"))
            tableG.Columns.Add(column)
            column = New DataColumn("name", Type.GetType("System.String"))
            tableG.Columns.Add(column)
            column = New DataColumn("old_value", Type.GetType("System.String"))
            tableG.Columns.Add(column)
            column = New DataColumn("new_value", Type.GetType("System.String"))
            tableG.Columns.Add(column)
            column = New DataColumn("user_do", Type.GetType("System.String"))
            tableG.Columns.Add(column)
        End If

        ' Adds 20 rows whose cells are blank so each disabled grid shows empty lines until real
        ' data is bound.
        Dim i As Integer = 0
        While i < 20
            Dim rowE As DataRow = tableE.NewRow(), _
            rowX As DataRow = tableX.NewRow(), _
            rowG As DataRow = tableG.NewRow()
            rowE("date_change") = ""
            rowX("date_change") = ""
            rowG("date_change") = ""
            tableE.Rows.Add(rowE)
            tableX.Rows.Add(rowX)
            tableG.Rows.Add(rowG)
            i += 1
        End While

        DGVe.AutoGenerateColumns = False
        DGVe.DataSource = tableE
        DGVe.Enabled = False
        DGVx.AutoGenerateColumns = False
        DGVx.DataSource = tableX
        DGVx.Enabled = False
        DGVgroup.AutoGenerateColumns = False
        DGVgroup.DataSource = tableG
        DGVgroup.Enabled = False

        ' Takes everything after the first 11 characters, so dsnhomthuoc must be at least 11
        ' characters long or Substring throws; an empty remainder becomes "0" so the SQL "db=" is
        ' never left without a value.
        d = dsnhomthuoc.Substring(11)
        If d = "" Then d = "0"
        ' Starts with no date limit, clearing any range a previous instance left in this shared
        ' field.
        sql = ""
        ' The first load runs from the timer tick, after Load has returned, rather than inside
        ' Load.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first so the first tab loads only once.
        Timer1.Enabled = False
        Me.ShowE()
    End Sub

    ''' <summary>
    ''' Used when the From picker changes: if From is after To, To is moved up to From, so the range
    ''' collapses to that single day instead of matching nothing.
    ''' </summary>
    Private Sub SetCustomDate1()
        If Me.dpickerFrom.Value > Me.dpickerTo.Value Then
            Me.dpickerTo.Value = Me.dpickerFrom.Value
        End If
        ' MySQL compares date() of the column against quoted yyyy-MM-dd strings; the OLE DB branch
        ' uses datevalue() and #-delimited literals; any other typeDB leaves sql unchanged.
        If db.typeDB = "mysql" Then
            LichSuEdit.sql = "and (date(date_change) between '" & Format(Me.dpickerFrom.Value, "yyyy-MM-dd") & _
             "' and '" & Format(Me.dpickerTo.Value, "yyyy-MM-dd") & "') "
        ElseIf db.typeDB = "oledb" Then
            LichSuEdit.sql = "and (datevalue(date_change) between #" & Format(Me.dpickerFrom.Value, "yyyy-MM-dd") & _
             "# and #" & Format(Me.dpickerTo.Value, "yyyy-MM-dd") & "#) "
        End If
    End Sub

    ''' <summary>
    ''' The mirror of SetCustomDate1 for the To picker: a To earlier than From pulls From back down
    ''' to To.
    ''' </summary>
    Private Sub SetCustomDate2()
        If Me.dpickerTo.Value < Me.dpickerFrom.Value Then
            Me.dpickerFrom.Value = Me.dpickerTo.Value
        End If
        If db.typeDB = "mysql" Then
            LichSuEdit.sql = "and (date(date_change) between '" & Format(Me.dpickerFrom.Value, "yyyy-MM-dd") & _
             "' and '" & Format(Me.dpickerTo.Value, "yyyy-MM-dd") & "') "
        ElseIf db.typeDB = "oledb" Then
            LichSuEdit.sql = "and (datevalue(date_change) between #" & Format(Me.dpickerFrom.Value, "yyyy-MM-dd") & _
             "# and #" & Format(Me.dpickerTo.Value, "yyyy-MM-dd") & "#) "
        End If
    End Sub

    Private Sub dpickerFrom_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpickerFrom.CloseUp
        SetCustomDate1()
        ' Only the first two tabs are reloaded on a date change; the third tab picks up the new
        ' range the next time it is shown.
        If Me.TabControl1.SelectedIndex = 0 Then
            ShowE()
        ElseIf Me.TabControl1.SelectedIndex = 1 Then
            ShowX()
        End If
    End Sub

    Private Sub dpickerTo_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpickerTo.CloseUp
        SetCustomDate2()
        If Me.TabControl1.SelectedIndex = 0 Then
            ShowE()
        ElseIf Me.TabControl1.SelectedIndex = 1 Then
            ShowX()
        End If
    End Sub

    Private Sub dpickerFrom_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dpickerFrom.KeyDown
        If e.KeyCode = Keys.Enter Then
            SetCustomDate1()
            If Me.TabControl1.SelectedIndex = 0 Then
                ShowE()
            ElseIf Me.TabControl1.SelectedIndex = 1 Then
                ShowX()
            End If
            ' Marks Enter as consumed so it is not processed further after the reload.
            e.Handled = True : e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub dpickerTo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dpickerTo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SetCustomDate2()
            If Me.TabControl1.SelectedIndex = 0 Then
                ShowE()
            ElseIf Me.TabControl1.SelectedIndex = 1 Then
                ShowX()
            End If
            e.Handled = True : e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Fills "LichSuEdit" from the query ShowE put in cmd, then reuses cmd for the distinct
    ''' field_name list that feeds cmbLoc. The second query keeps the same method, db and date
    ''' conditions, so the list holds only the names present in the loaded rows.
    ''' </summary>
    Friend Sub commissionLoadLichSuE()
        If db.typeDB = "mysql" Then
            adapterx = New MySqlDataAdapter
        ElseIf db.typeDB = "oledb" Then
            adapterx = New OleDbDataAdapter
        End If
        Try
            adapterx.SelectCommand = cmd
            ' Existing tables are cleared before Fill so rows from the previous range are not kept
            ' alongside the new ones.
            If dtSet.Tables("LichSuEdit") IsNot Nothing Then
                dtSet.Tables("LichSuEdit").Clear()
            End If
            adapterx.Fill(dtSet, "LichSuEdit")
            cmd.CommandText = "SELECT distinct field_name FROM WriteLog WHERE method=1 and db=" & LichSuEdit.d & " " & sql
            adapterx.SelectCommand = cmd
            If dtSet.Tables("locLsEdit") IsNot Nothing Then
                dtSet.Tables("locLsEdit").Clear()
            End If
            adapterx.Fill(dtSet, "locLsEdit")
            ' A "---" row is inserted at index 0 of the field list; the filter handlers treat
            ' index 0 as no field filter.
            Dim r As DataRow = dtSet.Tables("locLsEdit").NewRow
            r.Item(0) = "---"
            dtSet.Tables("locLsEdit").Rows.InsertAt(r, 0)
            adapterx.Dispose()
        Catch ex As Exception
            ErrManagement.Err = ex.Message
            Loading.runErr = True
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as commissionLoadLichSuE but fills only "LichSuDel", with no field list.
    ''' </summary>
    Friend Sub commissionLoadLichSuX()
        If db.typeDB = "mysql" Then
            adapterx = New MySqlDataAdapter
        ElseIf db.typeDB = "oledb" Then
            adapterx = New OleDbDataAdapter
        End If
        Try
            adapterx.SelectCommand = cmd
            If dtSet.Tables("LichSuDel") IsNot Nothing Then
                dtSet.Tables("LichSuDel").Clear()
            End If
            adapterx.Fill(dtSet, "LichSuDel")
            adapterx.Dispose()
        Catch ex As Exception
            ErrManagement.Err = ex.Message
            Loading.runErr = True
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern again, filling "LichSuNhom" from the query ShowG set.
    ''' </summary>
    Friend Sub commissionLoadLichSuG()
        If db.typeDB = "mysql" Then
            adapterx = New MySqlDataAdapter
        ElseIf db.typeDB = "oledb" Then
            adapterx = New OleDbDataAdapter
        End If
        Try
            adapterx.SelectCommand = cmd
            If dtSet.Tables("LichSuNhom") IsNot Nothing Then
                dtSet.Tables("LichSuNhom").Clear()
            End If
            adapterx.Fill(dtSet, "LichSuNhom")
            adapterx.Dispose()
        Catch ex As Exception
            ErrManagement.Err = ex.Message
            Loading.runErr = True
        End Try
    End Sub

    ''' <summary>
    ''' Spins without waiting until Loading reports either runErr or doneRun, so one of these flags
    ''' must already be set, or be set by another thread, when it is called. On error it shows the
    ''' message, closes the form and returns True so the caller stops before touching the dataset.
    ''' </summary>
    Private Function catchException() As Boolean
        Do
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            ElseIf Loading.doneRun = True And Loading.runErr = False Then
                Exit Do
            End If
        Loop
        Return False
    End Function

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Clearing the text boxes fires their TextChanged handlers, and the edit view filter is
        ' then reset, so no text filter carries over to the new tab.
        txtTen.Text = ""
        txtMa.Text = ""
        Me.dtviewE.RowFilter = ""
        If Me.TabControl1.SelectedIndex = 0 Then
            GroupBox2.Visible = True
            cmbLoc.Visible = True
            lbLoc.Visible = True
            ShowE()
        ElseIf Me.TabControl1.SelectedIndex = 1 Then
            GroupBox2.Visible = True
            cmbLoc.Visible = False
            lbLoc.Visible = False
            ShowX()
        ElseIf Me.TabControl1.SelectedIndex = 2 Then
            ' The third tab hides the search group box because its filters only act on the first
            ' two views.
            GroupBox2.Visible = False
            cmbLoc.Visible = False
            lbLoc.Visible = False
            ShowG()
        End If
    End Sub

    Private Sub ShowE()
        Dim _load As Loading
        ' The query text is put into the shared cmd before the Loading run, and a commission load
        ' method reads it from there.
        cmd.CommandText = "SELECT date_change, code, name, lot, field_name, old_value, new_value, user_do FROM WriteLog WHERE method=1 and db=" & d & " " & sql & "ORDER BY date_change DESC"
        ' Unbinding first keeps the grid off the table while Fill clears and refills it.
        DGVe.DataSource = Nothing
        _load = New Loading
        _load.Command = ("load_lich_su_edit")
        _load.RunLoadModal()
        If catchException() Then Return
        ' With no rows the grid is left unbound and the combo is not rebound, so the previous
        ' field list stays in cmbLoc.
        If dtSet.Tables("LichSuEdit").Rows.Count = 0 Then
            Exit Sub
        End If
        dtviewE.Table = dtSet.Tables("LichSuEdit")
        DGVe.DataSource = dtviewE
        DGVe.Enabled = True

        ' The combo is bound only after data arrives, and SelectedIndex 0 selects the "---" row.
        ' Because the combo is not focused here, cmbLoc_SelectedIndexChanged returns at once and
        ' the filter is cleared directly.
        Me.cmbLoc.DataSource = dtSet.Tables("LocLsEdit")
        Me.cmbLoc.DisplayMember = "field_name"
        Me.cmbLoc.ValueMember = "field_name"
        Me.cmbLoc.SelectedIndex = 0
        Me.dtviewE.RowFilter = ""
    End Sub

    Private Sub DGVe_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVe.DataError
        ' Cancels the operation that raised a grid data error.
        e.Cancel = True
    End Sub

    Private Sub ShowX()
        Dim _load As Loading
        ' The second tab lists rows with method 0 and has no field_name column, so cmbLoc is
        ' hidden for it.
        cmd.CommandText = "SELECT date_change, code, name, lot, user_do FROM WriteLog WHERE method=0 and db=" & d & " " & sql & "ORDER BY date_change DESC"
        DGVx.DataSource = Nothing
        _load = New Loading
        _load.Command = ("load_lich_su_del")
        _load.RunLoadModal()
        If catchException() Then Return
        If dtSet.Tables("LichSuDel").Rows.Count = 0 Then
            Exit Sub
        End If
        dtviewX.Table = dtSet.Tables("LichSuDel")
        DGVx.DataSource = dtviewX
        DGVx.Enabled = True
    End Sub

    Private Sub ShowG()
        Dim _load As Loading
        ' The third tab lists rows with method 2, with name, lot, old_value and new_value but no
        ' code column.
        cmd.CommandText = "SELECT date_change, name, lot, old_value, new_value, user_do FROM WriteLog WHERE method=2 and db=" & d & " " & sql & "ORDER BY date_change DESC"
        DGVgroup.DataSource = Nothing
        _load = New Loading
        _load.Command = ("load_lich_su_nhom")
        _load.RunLoadModal()
        If catchException() Then Return
        If dtSet.Tables("LichSuNhom").Rows.Count = 0 Then
            Exit Sub
        End If
        dtviewG.Table = dtSet.Tables("LichSuNhom")
        DGVgroup.DataSource = dtviewG
        DGVgroup.Enabled = True
    End Sub

    Private Sub DGVx_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVx.DataError
        e.Cancel = True
    End Sub

    Private Sub txtMa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa.TextChanged
        ' The field clause is kept only when the current filter already has one and a real field,
        ' index above 0, is selected. For example, typing "12" with a field chosen gives code like
        ' '*12*' and field_name='<selected text>'.
        If dtviewE.RowFilter.IndexOf("field_name") > -1 And Me.cmbLoc.SelectedIndex > 0 Then
            dtviewE.RowFilter = "code like '*" & ExExcel.TextFilter(txtMa) & "*' and field_name='" & Me.cmbLoc.Text & "'"
        Else
            dtviewE.RowFilter = "code like '*" & ExExcel.TextFilter(txtMa) & "*'"
        End If
        ' The view for the second tab gets the same code filter with no field clause.
        dtviewX.RowFilter = "code like '*" & ExExcel.TextFilter(txtMa) & "*'"
    End Sub

    ''' <summary>
    ''' Switching between name and code search enables only the matching text box and rebuilds both
    ''' filters from that box's current text.
    ''' </summary>
    Private Sub rdTen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdTen.CheckedChanged
        If rdTen.Checked = True Then
            txtMa.Enabled = False
            txtTen.Enabled = True
            txtTen.Focus()
            ' Unlike the TextChanged handlers, this check accepts any index from 0 upward.
            If dtviewE.RowFilter.IndexOf("field_name") > -1 And Me.cmbLoc.SelectedIndex > -1 Then
                dtviewE.RowFilter = "name like '*" & ExExcel.TextFilter(txtTen) & "*' and field_name='" & Me.cmbLoc.Text & "'"
            Else
                dtviewE.RowFilter = "name like '*" & ExExcel.TextFilter(txtTen) & "*'"
            End If
            dtviewX.RowFilter = "name like '*" & ExExcel.TextFilter(txtTen) & "*'"
        Else
            txtMa.Enabled = True
            txtMa.Focus()
            txtTen.Enabled = False
            If dtviewE.RowFilter.IndexOf("field_name") > -1 And Me.cmbLoc.SelectedIndex > -1 Then
                dtviewE.RowFilter = "code like '*" & ExExcel.TextFilter(txtMa) & "*' and field_name='" & Me.cmbLoc.Text & "'"
            Else
                dtviewE.RowFilter = "code like '*" & ExExcel.TextFilter(txtMa) & "*'"
            End If
            dtviewX.RowFilter = "code like '*" & ExExcel.TextFilter(txtMa) & "*'"
        End If
    End Sub

    ''' <summary>
    ''' Mirror of txtMa_TextChanged for the name column.
    ''' </summary>
    Private Sub txtTen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen.TextChanged
        If dtviewE.RowFilter.IndexOf("field_name") > -1 And Me.cmbLoc.SelectedIndex > 0 Then
            dtviewE.RowFilter = "name like '*" & ExExcel.TextFilter(txtTen) & "*' and field_name='" & Me.cmbLoc.Text & "'"
        Else
            dtviewE.RowFilter = "name like '*" & ExExcel.TextFilter(txtTen) & "*'"
        End If
        dtviewX.RowFilter = "name like '*" & ExExcel.TextFilter(txtTen) & "*'"
    End Sub

    ''' <summary>
    ''' Turning the range on builds the same fragment as the SetCustomDate methods from the current
    ''' pickers; turning it off empties sql. Both branches reload whichever of the first two tabs is
    ''' active.
    ''' </summary>
    Private Sub rdMoment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdMoment.CheckedChanged
        If rdMoment.Checked = True Then
            Me.dpickerFrom.Enabled = True
            Me.dpickerTo.Enabled = True
            If db.typeDB = "mysql" Then
                LichSuEdit.sql = "and (date(date_change) between '" & Format(dpickerFrom.Value, "yyyy-MM-dd") & _
                 "' and '" & Format(dpickerTo.Value, "yyyy-MM-dd") & "') "
            ElseIf db.typeDB = "oledb" Then
                LichSuEdit.sql = "and (datevalue(date_change) between #" & Format(Me.dpickerFrom.Value, "yyyy-MM-dd") & _
                 "# and #" & Format(Me.dpickerTo.Value, "yyyy-MM-dd") & "#) "
            End If
            If TabControl1.SelectedIndex = 0 Then
                ShowE()
            ElseIf TabControl1.SelectedIndex = 1 Then
                ShowX()
            End If
        Else
            Me.dpickerFrom.Enabled = False
            Me.dpickerTo.Enabled = False
            LichSuEdit.sql = ""
            If TabControl1.SelectedIndex = 0 Then
                ShowE()
            ElseIf TabControl1.SelectedIndex = 1 Then
                ShowX()
            End If
        End If
        ' Clearing the text boxes afterwards fires their TextChanged handlers, so the filters are
        ' rebuilt with empty search text.
        txtMa.Text = ""
        txtTen.Text = ""
    End Sub

    Private Sub cmbLoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLoc.SelectedIndexChanged
        ' Reacts only to changes made by the user; the programmatic SelectedIndex = 0 in ShowE and
        ' binding changes return here.
        If Me.cmbLoc.Focused = False Then Exit Sub
        If Me.cmbLoc.SelectedIndex = -1 Then Exit Sub
        ' The current filter decides which search text to keep: a code filter keeps txtMa, and any
        ' other filter containing "name" is rebuilt around txtTen. Choosing index 0, the "---"
        ' row, drops the field clause.
        If dtviewE.RowFilter.StartsWith("code like") Then
            If cmbLoc.SelectedIndex = 0 Then
                Me.dtviewE.RowFilter = "code like '*" & ExExcel.TextFilter(txtMa) & "*'"
            Else
                Me.dtviewE.RowFilter = "code like '*" & ExExcel.TextFilter(txtMa) & "*' and field_name='" & Me.cmbLoc.Text & "'"
            End If
        Else
            If dtviewE.RowFilter.IndexOf("name") > -1 Then
                If cmbLoc.SelectedIndex = 0 Then
                    Me.dtviewE.RowFilter = "name like '*" & ExExcel.TextFilter(txtTen) & "*'"
                Else
                    Me.dtviewE.RowFilter = "name like '*" & ExExcel.TextFilter(txtTen) & "*' and field_name='" & Me.cmbLoc.Text & "'"
                End If
            Else
                ' Reached only when the current filter has no "name" text, such as the empty
                ' filter set after a load; the result filters on the field alone.
                Me.dtviewE.RowFilter = "field_name='" & Me.cmbLoc.Text & "'"
            End If
        End If
    End Sub

End Class
