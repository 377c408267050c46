' Moves the checked items in the grid to the group chosen in cmbNhom2 on a background thread, and
' also reloads the item table, adds warning columns once per data set, and rebuilds the side tree
' when the outer tab changes. A click copies the checked codes into listThuocXoa, locks the form
' with OnRun2 and starts runApp2, which updates each code through the shared Connecting command
' and adapter, then writes one log row. runChuyen is both the running flag and the cancel signal,
' and Connecting._onlyOneConnect keeps other tasks off the shared command while the move runs.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading
Partial Public Class frmNhapKho
    Inherits System.Windows.Forms.Form

    Private Sub btnMoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveAll.Click
        ' While a move runs, runChuyen is True, so this click cancels: the worker finishes its
        ' current code and stops before the next one.
        If runChuyen Then
            runChuyen = False
            Exit Sub
        End If

        If Not Connecting.CheckConnect Then Connecting.reconnect(True)
        Wlog.user_log = My.Forms.Fenvaza.userx

        ShowSelected()
        If cmbNhom2.SelectedIndex = -1 Or numOfCheck = 0 Then Exit Sub
        If dgvDSthuoc.RowCount = 0 Then Exit Sub

        ' The label's default caption means no group is shown, so it is given the unnamed group's
        ' name to compare and log against.
        If lbThuocVT.Text = "Thuốc/Vật tư:" Then lbThuocVT.Text = "zzChưa phân nhóm"
        Dim tenNhomThuoc As String
        ' The trailing count is cut at the last " (", so "Kháng sinh (12)" gives "Kháng sinh" and
        ' "A (x) (3)" gives "A (x)".
        If lbThuocVT.Text.IndexOf(" (") > -1 Then
            tenNhomThuoc = lbThuocVT.Text.Substring(0, lbThuocVT.Text.LastIndexOf(" ("))
        Else
            tenNhomThuoc = lbThuocVT.Text
        End If
        ' Moving items into the group they are already in would change nothing, so it stops here.
        If tenNhomThuoc = cmbNhom2.Text Then Exit Sub
        Dim msg = New frmDialog("Bạn có muốn chuyển nhóm các thuốc/vật tư đã chọn ?", True)
        ' The dialog above is modal and leaves the user's answer in the shared frmDialog.ynValue.
        If Not frmDialog.ynValue Then Exit Sub

        ' The worker thread reads the controls from its thread and changes them, the list's table and
        ' the dialogs on the form's (Invoke): under Mono, changes from its thread break the drawing.
        Control.CheckForIllegalCrossThreadCalls = False
        Dim myThread As Thread = New Thread(AddressOf runApp2)
        If listThuocXoa.Count > 0 Then listThuocXoa.Clear()

        For i As Integer = 0 To dgvDSthuoc.RowCount - 1
            ' A checked cell converts to -1 (CInt(True) in VB); the codes are copied out so the
            ' worker never reads the grid's rows.
            If CInt(dgvDSthuoc.Rows(i).Cells("chon").Value) = -1 Then listThuocXoa.Add(dgvDSthuoc.Rows(i).Cells("mathuoc").Value.ToString)
        Next

        myThread.IsBackground = True
        ProgressBar1.Value = 0

        ' The form is locked before the thread starts, so the checked rows and target group cannot
        ' change during the move.
        OnRun2(True)

        myThread.Start()

    End Sub

    Private Sub dgvDSthuoc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDSthuoc.CellContentClick
        Dim columnName As String = dgvDSthuoc.Columns(e.ColumnIndex).Name
        If columnName = "chon" Then
            ' Focus is moved off the grid so the check box's pending edit ends before ShowSelected
            ' recounts the checked rows.
            CheckBox1.Focus()
            ShowSelected()
        End If
    End Sub

    ''' <summary>
    ''' Worker for the bulk move: it waits for the shared connection, updates each listed code in
    ''' order, logs the batch, reloads the table if any code had vanished, then restores the form
    ''' and reports.
    ''' </summary>
    Private Sub runApp2()
        Do While True
            ' Set on the form's thread and only when changed, so the wait does not flood the form's queue.
            If btnMoveAll.Enabled Then Invoke(Sub() btnMoveAll.Enabled = False)
            ' A nonzero _onlyOneConnect means another task is using the shared command, so this
            ' loop spins until it becomes 0.
            If Connecting._onlyOneConnect = 0 Then Exit Do
        Loop
        Invoke(Sub() btnMoveAll.Enabled = True)
        ' Claims the shared command for the whole move; it is given back only after the log row
        ' and any reload are done.
        Connecting._onlyOneConnect = 1
        runChuyen = True
        ErrManagement.Err = ""
        ' The maximum is count - 1 because the bar is set to the zero-based index n, so the last
        ' code fills it; one code gives a maximum of 0.
        Invoke(Sub() ProgressBar1.Maximum = listThuocXoa.Count - 1)
        Dim demQuet As Integer = 0
        ' The text after the first 11 characters of dsnhomthuoc becomes the db value of the log
        ' row; an empty rest becomes "0" below.
        Dim nhom_thuoc As String = dsnhomthuoc.Substring(11)
        ' Stays True only while every listed code is still found in the database.
        Dim First_open As Boolean = True
        For n = 0 To listThuocXoa.Count - 1
            If Not runChuyen Then Exit For
            Try
                ' Existence is checked in the database, not in the cached table, so codes deleted
                ' or marked deleted (del set) by others are skipped.
                Connecting.cmd.CommandText = "Select mathuoc from " & dsthuoc_kho & " Where mathuoc = ? and del is null"
                Connecting.cmd.Parameters.Clear()
                Connecting.cmd.Parameters.AddWithValue("@mathuoc", listThuocXoa(n))
                Connecting.dtreader = Connecting.cmd.ExecuteReader
                Connecting.cmd.Parameters.Clear()
                If Connecting.dtreader.Read <> True Then
                    If Not Connecting.dtreader Is Nothing Then Connecting.dtreader.Close()
                    ' A missing code is skipped without counting it, and the flag later triggers a
                    ' reload and the "deleted by others" message.
                    First_open = False
                    Continue For
                Else
                    Connecting.dtreader.Close()
                End If

                Dim thuoc As DataRow
                ' The bound DataTable and the adapter are touched only on the form's thread;
                ' Update writes this code's changed row at once, so each code is saved separately.
                Invoke(Sub()
                           thuoc = Connecting.dtSet.Tables("Dsthuoc_kho").Rows.Find(listThuocXoa(n))
                           thuoc("nhom") = cmbNhom2.SelectedValue

                           Connecting.adapter2.Update(Connecting.dtSet, "Dsthuoc_kho")
                           ProgressBar1.Value = n
                       End Sub)
                demQuet += 1
            Catch ex As Exception
                ' Mono's Invoke hands on what the form's thread threw inside a TargetInvocationException.
                ErrManagement.Err = If(TypeOf ex Is Reflection.TargetInvocationException, ex.InnerException.Message, ex.Message)
                ' The first error ends the loop; codes already updated stay in their new group.
                Exit For
            End Try
        Next
        If nhom_thuoc = "" Then nhom_thuoc = "0"
        Try
            ' One summary row is logged for the whole batch, even a cancelled one; the ?
            ' placeholders are filled in the order the parameters are added, so old, new and user
            ' must stay in that order.
            Wlog.sqllog1 = "INSERT INTO WriteLog(date_change, code, name, lot, field_name, old_value, new_value, method, user_do, db) VALUES('" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','...','Hàng loạt...','','Nhóm thuốc',?,?,1,?," & CInt(nhom_thuoc) & ")"
            Connecting.cmd.CommandText = Wlog.sqllog1
            Connecting.cmd.Parameters.Clear()
            Connecting.cmd.Parameters.AddWithValue("@old_value", lbThuocVT.Text)
            Connecting.cmd.Parameters.AddWithValue("@new_value", cmbNhom2.Text)
            Connecting.cmd.Parameters.AddWithValue("@user_do", If(Wlog.user_log, ""))
            Connecting.cmd.ExecuteNonQuery()
            Connecting.cmd.Parameters.Clear()

            ' Reloading drops from the cached table the rows that others deleted.
            If Not First_open Then
                Invoke(Sub()
                           Connecting.dtSet.Tables("Dsthuoc_kho").Clear()
                           Connecting.adapter2.Fill(Connecting.dtSet, "Dsthuoc_kho")
                       End Sub)
            End If
        Catch ex As Exception
            ' An error from the loop is kept in preference to one from logging or reloading.
            If ErrManagement.Err = "" Then ErrManagement.Err = If(TypeOf ex Is Reflection.TargetInvocationException, ex.InnerException.Message, ex.Message)
        End Try

        ' Released before the final form update so waiting tasks can proceed.
        Connecting._onlyOneConnect = 0

        Invoke(Sub()
                   OnRun2(False)
                   runChuyen = False

                   If ErrManagement.Err <> "" Then
                       MessageBox.Show("ERROR: Lỗi chuyển dữ liệu, qúa trình chuyển chưa hoàn thành!" & vbNewLine & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                   Else
                       ' demQuet counts only codes actually moved, so after a cancel or an error
                       ' it can be below the number checked.
                       If First_open Then
                           Dim msg = New frmDialog("Đã chuyển " & demQuet.ToString & " mã sang nhóm " & cmbNhom2.Text)
                       Else
                           Dim msg = New frmDialog("Đã chuyển " & demQuet.ToString & " mã sang nhóm " & cmbNhom2.Text & " một số mã bị người dùng khác xóa")
                       End If
                   End If
               End Sub)
    End Sub

    ''' <summary>
    ''' Locks (True) or unlocks (False) everything except btnMoveAll, which stays enabled to serve
    ''' as the cancel button while a move runs.
    ''' </summary>
    Private Sub OnRun2(ByVal bool As Boolean)
        ProgressBar1.Visible = bool
        treeNhomThuoc.Enabled = Not bool
        Panel1.Enabled = Not bool
        Button1.Enabled = Not bool
        btnUpDown.Enabled = Not bool
        dgvDSthuoc.Enabled = Not bool
        cmbNhom2.Enabled = Not bool

        If bool Then
            btnMoveAll.Text = "Huỷ"
            btnMoveAll.ForeColor = Color.Red
        Else
            btnMoveAll.Text = "Chuyển"
            btnMoveAll.ForeColor = Color.Blue
            ' On finishing, the move tab is shown again and CheckBox1 is cleared.
            TbControl.SelectedTab = tabChuyen
            CheckBox1.Checked = False
        End If

        TbControl.TabPages(0).Enabled = Not bool
        TbControl.TabPages(1).Enabled = Not bool
        TbControl.TabPages(2).Enabled = Not bool
        TabControl1.Enabled = Not bool
        ' meOn mirrors the running state for other code on the form.
        meOn = bool
    End Sub

    ''' <summary>
    ''' Refills the item table from the database; failures are not thrown but left in Loading.runErr
    ''' and ErrManagement.Err.
    ''' </summary>
    Friend Sub commissionReloadThuoc()
        Try
            Connecting.dtSet.Tables("Dsthuoc_kho").Clear()
            Connecting.adapter2.Fill(Connecting.dtSet, "Dsthuoc_kho")
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' The reload runs through the modal Loading form; catchException then reports any error it
        ' recorded.
        Dim load As New Loading
        load.Command = "re_load_thuoc"
        load.RunLoadModal()
        If catchException() Then
            Exit Sub
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Turned off at once so this work runs once per start of the timer.
        Timer2.Enabled = False
        ' The same index as in runApp2; an empty rest of dsnhomthuoc means data set 0.
        Dim nhom_thuoc As String = dsnhomthuoc.Substring(11)
        If nhom_thuoc = "" Then nhom_thuoc = "0"
        Dim nhom_thuoc_int As Integer = CInt(nhom_thuoc)
        If db.add_col_warn Is Nothing Then
            ReDim db.add_col_warn(0)
        End If
        ' The flag array grows to cover the index, e.g. length 1 with index 3 becomes length 4,
        ' and the new entries start False.
        If db.add_col_warn.Length - 1 < nhom_thuoc_int Then ReDim Preserve db.add_col_warn(nhom_thuoc_int)
        ' A True flag means the warning columns were already added for this data set, so only the
        ' refresh settings below run.
        If db.add_col_warn(nhom_thuoc_int) Then
        Else
            Dim load_add_col_warn As New Loading
            If Not db.add_col_warn(nhom_thuoc_int) Then
                ' The column-adding command is chosen by database type.
                If db.typeDB = "mysql" Then
                    load_add_col_warn.Command = "add_warn_thuoc_mysql"
                ElseIf db.typeDB = "oledb" Then
                    load_add_col_warn.Command = "add_warn_thuoc_oledb"
                End If

            End If
            load_add_col_warn.RunLoadModal()

            If catchException() Then
                Exit Sub
            End If
            ' The flag is set only after the command succeeded, and the whole Connecting.db object
            ' is written to config.bin so the step is not repeated after a restart.
            db.add_col_warn(nhom_thuoc_int) = True
            Dim Stream As FileStream = New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
            Dim bf As BinaryFormatter = New BinaryFormatter()
            bf.Serialize(Stream, Connecting.db)
            Stream.Close()

            ' When txtDoc shows "NULL", the item list is reloaded after the columns are added.
            If txtDoc.Text = "NULL" Then
                Dim load As New Loading
                load.Command = "re_load_thuoc"
                load.RunLoadModal()
                If catchException() Then
                    Exit Sub
                End If
            End If
        End If
        ' For MySQL, auto refresh starts TimerX and hides the manual refresh button; otherwise the
        ' button is shown.
        If db.typeDB = "mysql" And autoRefresh Then TimerX.Enabled = True
        If db.typeDB = "mysql" Then
            If autoRefresh Then
                btnRefresh.Visible = False
            Else
                btnRefresh.Visible = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the side tree for the chosen outer tab: group nodes for tab 0, filter nodes for tab
    ''' 1, saving and restoring the grid filter and selected node between them.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            Button1.Enabled = True
            ' Removing before adding avoids a duplicate page and always places the move tab last.
            TbControl.TabPages.Remove(tabChuyen)
            TbControl.TabPages.Add(tabChuyen)
            dtViewKho.RowFilter = luu_dtview_filter
            palThemthuoc.Visible = True

            If Not dtSet.Tables("Dsnhomthuoc") Is Nothing Then Connecting.dtSet.Tables("Dsnhomthuoc").Clear()

            Dim loadRefresh As New Loading
            loadRefresh.Command = "load_nhom_thuoc"
            loadRefresh.RunLoadModal()


            If catchException() Then
                Exit Sub
            End If

            dsNhom.Clear()

            For Each row As DataRow In Connecting.dtSet.Tables("Dsnhomthuoc").Rows
                ' The name comes first so sorting the strings sorts the groups by name; the id
                ' after "@" becomes the node key.
                dsNhom.Add(row("tennhom").ToString & "@" & row("manhom").ToString)
            Next

            dsNhom.Sort()
            treeNhomThuoc.Nodes.Clear()
            Dim sll As Integer = 0

            For i = 0 To dsNhom.Count - 1
                Dim nhom_ds() As String = Split(dsNhom(i).ToString, "@")
                treeNhomThuoc.Nodes.Add(nhom_ds(1), nhom_ds(0), 0)
                If CInt(nhom_ds(1)) > sll Then sll = CInt(nhom_ds(1))
            Next

            sll += 1
            ' An extra "." node gets the next id past the largest, e.g. ids 1, 4 and 7 give key
            ' "8".
            treeNhomThuoc.Nodes.Add(sll.ToString, ".")
            ' The key saved when tab 1 was opened is reselected; a key that no longer exists
            ' selects nothing.
            treeNhomThuoc.SelectedNode = treeNhomThuoc.Nodes(luu_selected_note)

        ElseIf TabControl1.SelectedIndex = 1 Then

            Dim load_ngaynhap As New Loading
            load_ngaynhap.Command = "load_ngaynhap"
            load_ngaynhap.RunLoadModal()
            If catchException() Then
                Exit Sub
            End If



            Button1.Enabled = False
            ' The move tab is hidden while filtering, and Button1 is disabled.
            TbControl.TabPages.Remove(tabChuyen)

            palThemthuoc.Visible = False

            ' The selected node's key, or an empty key when none is selected, is saved before the tree is cleared.
            luu_selected_note = If(treeNhomThuoc.SelectedNode Is Nothing, "", treeNhomThuoc.SelectedNode.Name)

            luu_dtview_filter = dtViewKho.RowFilter
            ' The grid filter is replaced until tab 0 restores the saved one.
            dtViewKho.RowFilter = "del=2"
            treeNhomThuoc.Nodes.Clear()
            Dim nxt As TreeNode = New TreeNode("Hạn dùng và số lượng")
            treeNhomThuoc.Nodes.Add(nxt)
            nxt.Nodes.Add("nosl", "Đã hết số lượng", 1, 2)
            nxt.Nodes.Add("nohd", "Đã hết hạn dùng", 1, 2)
            nxt.Nodes.Add("nohdsl", "Hết hạn lẫn số lượng", 1, 2)
            ' Dates are grouped by comparing each row with the previous one only, so the rows must
            ' arrive ordered by date; y indexes the last date node added.
            If dtSet.Tables("ListNgaynhap").Rows.Count > 0 Then
                Dim nxtrl As TreeNode = New TreeNode("Lọc theo ngày nhập", 3, 3)
                treeNhomThuoc.Nodes.Add(nxtrl)

                Dim strrl As String = ""
                Dim y As Int32 = -1
                For Each row As DataRow In dtSet.Tables("ListNgaynhap").Rows
                    If row(0).ToString <> strrl Then
                        ' The key holds the full timestamp and the text only the day, so two times
                        ' on the same day give two nodes with the same text.
                        nxtrl.Nodes.Add(Format(row(0), "yyyy-MM-dd HH:mm:ss"), Format(row(0), "dd/MM/yyyy"), 1, 2)
                        strrl = row(0).ToString
                        y += 1
                        ' The child key is the timestamp, the "~@+nn" marker and row(2); the child
                        ' text is row(1).
                        nxtrl.Nodes(y).Nodes.Add(Format(row(0), "yyyy-MM-dd HH:mm:ss") & "~@+nn" & row(2).ToString, row(1).ToString, 4, 5)
                    Else
                        nxtrl.Nodes(y).Nodes.Add(Format(row(0), "yyyy-MM-dd HH:mm:ss") & "~@+nn" & row(2).ToString, row(1).ToString, 4, 5)
                    End If
                Next
            End If

            ' The supplier and maker groups are built only when the extended option is on, using
            ' the same consecutive-row grouping.
            If ExtendFunction.Opt.level_ext1 Then
                If dtSet.Tables("ListNhacungcap").Rows.Count > 0 Then
                    Dim ncc As TreeNode = New TreeNode("Lọc theo Nhà cung cấp", 7, 7)
                    treeNhomThuoc.Nodes.Add(ncc)
                    Dim sncc As String = ""
                    Dim y As Int32 = -1
                    For Each row As DataRow In dtSet.Tables("ListNhacungcap").Rows
                        If row(0).ToString <> sncc Then
                            ncc.Nodes.Add(row(0).ToString & "~@+ncc", row(0).ToString, 1, 2)
                            sncc = row(0).ToString
                            y += 1
                            ncc.Nodes(y).Nodes.Add(row(0).ToString & "~@+ncc" & row(2).ToString, row(1).ToString, 4, 5)
                        Else
                            ncc.Nodes(y).Nodes.Add(row(0).ToString & "~@+ncc" & row(2).ToString, row(1).ToString, 4, 5)
                        End If
                    Next
                End If
                If dtSet.Tables("ListNhasanxuat").Rows.Count > 0 Then
                    Dim nsx As TreeNode = New TreeNode("Lọc theo Nhà sản xuất", 6, 6)
                    treeNhomThuoc.Nodes.Add(nsx)
                    Dim snsx As String = ""
                    Dim y As Int32 = -1
                    For Each row As DataRow In dtSet.Tables("ListNhasanxuat").Rows
                        If row(0).ToString <> snsx Then
                            nsx.Nodes.Add(row(0).ToString & "~@+nsx", row(0).ToString, 1, 2)
                            snsx = row(0).ToString
                            y += 1
                            nsx.Nodes(y).Nodes.Add(row(0).ToString & "~@+nsx" & row(2).ToString, row(1).ToString, 4, 5)
                        Else
                            nsx.Nodes(y).Nodes.Add(row(0).ToString & "~@+nsx" & row(2).ToString, row(1).ToString, 4, 5)
                        End If
                    Next
                End If
            End If
            If dtSet.Tables("ListDonNhap").Rows.Count > 0 Then
                Dim don As TreeNode = New TreeNode("Lọc theo Mã đơn nhập", 8, 8)
                treeNhomThuoc.Nodes.Add(don)
                Dim strd As String = ""
                Dim strdti As String = ""
                Dim y As Int32 = -1
                For Each row As DataRow In dtSet.Tables("ListDonNhap").Rows
                    ' Order nodes start a new group when either the day (dd/MM/yy) or the order
                    ' code changes from the previous row.
                    If Format(row(0), "dd/MM/yy") <> strd Or row(1).ToString <> strdti Then
                        don.Nodes.Add(Format(row(0), "yyyy-MM-dd HH:mm:ss") & "~@+md" & row(1).ToString & "~@+md", row(1).ToString & " (" & Format(row(0), "dd/MM/yy") & ")", 1, 2)
                        strd = Format(row(0), "dd/MM/yy")
                        strdti = row(1).ToString
                        y += 1
                        don.Nodes(y).Nodes.Add(Format(row(0), "yyyy-MM-dd HH:mm:ss") & "~@+md" & row(1).ToString & "~@+md" & row(3).ToString, row(2).ToString, 4, 5)
                    Else
                        don.Nodes(y).Nodes.Add(Format(row(0), "yyyy-MM-dd HH:mm:ss") & "~@+md" & row(1).ToString & "~@+md" & row(3).ToString, row(2).ToString, 4, 5)
                    End If
                Next
            End If
        End If
    End Sub

End Class
