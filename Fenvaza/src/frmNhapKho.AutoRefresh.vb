Partial Public Class frmNhapKho
    ''' <summary>
    ''' Fills the lists that the filter tab (TabControl1 index 1) builds its tree from, by position:
    ''' ListNgaynhap (ngaynhap, tennhom, nhom), ListNhacungcap and ListNhasanxuat (name, tennhom,
    ''' nhom; only when level_ext1 shows them) and ListDonNhap (ngaynhap, order code, tennhom, nhom).
    ''' The order code is read as ThongKeNhapKho reads it. Errors go to Loading.runErr.
    ''' </summary>
    Friend Sub commissionLoadNgaynhap()
        Try
            Dim dg As Object, donx As String
            If db.typeDB = "mysql" Then
                dg = New MySql.Data.MySqlClient.MySqlDataAdapter
                donx = "if(`thongtin` Is Null,'_Bị trống mã đơn',if(Length(`thongtin`)<98 and Length(`thongtin`)>45,Mid(`thongtin`,46),'_Bị trống mã đơn'))"
            Else
                dg = New OleDb.OleDbDataAdapter
                donx = "Iif(`thongtin` Is Null,'_Bị trống mã đơn',Iif(Len(`thongtin`)<98 and Len(`thongtin`)>45,Mid(`thongtin`,46),'_Bị trống mã đơn'))"
            End If
            Dim tu As String = " FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc & " ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom WHERE " & dsthuoc_kho & ".del Is Null"
            Dim lists As New Dictionary(Of String, String)
            lists.Add("ListNgaynhap", "SELECT DISTINCT ngaynhap, tennhom, nhom" & tu & " ORDER BY ngaynhap, tennhom")
            If ExtendFunction.Opt.level_ext1 Then
                lists.Add("ListNhacungcap", "SELECT DISTINCT nhacungcap, tennhom, nhom" & tu & " AND nhacungcap <> '' ORDER BY nhacungcap, tennhom")
                lists.Add("ListNhasanxuat", "SELECT DISTINCT nhasanxuat, tennhom, nhom" & tu & " AND nhasanxuat <> '' ORDER BY nhasanxuat, tennhom")
            End If
            lists.Add("ListDonNhap", "SELECT DISTINCT ngaynhap, " & donx & " AS donx, tennhom, nhom" & tu & " ORDER BY ngaynhap, " & donx & ", tennhom")
            dg.SelectCommand = cmd
            For Each list As KeyValuePair(Of String, String) In lists
                cmd.CommandText = list.Value
                If dtSet.Tables(list.Key) IsNot Nothing Then dtSet.Tables(list.Key).Clear()
                dg.Fill(dtSet, list.Key)
            Next
            dg.Dispose()
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The order code is stored after character 45 of thongtin; the filters read it only while
    ''' thongtin stays shorter than 98, so it keeps at most 52 characters and no quotes.
    ''' </summary>
    Private Sub txtMadonnhap_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMadonnhap.Validating
        txtMadonnhap.Text = txtMadonnhap.Text.Trim.Replace("'", "").Replace("""", "").Replace("\", "")
        If txtMadonnhap.Text.Length > 52 Then txtMadonnhap.Text = txtMadonnhap.Text.Substring(0, 52)
    End Sub

    ' Automatic refresh (MySQL with a readable dsthuoc_kho_key, see commissionLoadThuoc and
    ' Timer2_Tick): paused while the form is inactive, as LichSuBan does.
    Private Sub frmNhapKho_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        If db.typeDB = "oledb" Then Exit Sub
        If TimerX.Enabled And autoRefresh Then
            TimerX.Enabled = False
            tactive = False
        End If
    End Sub

    Private Sub frmNhapKho_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If db.typeDB = "oledb" Then Exit Sub
        If Not tactive And autoRefresh Then
            TimerX.Enabled = True
            tactive = True
        End If
    End Sub

    Private Sub TimerX_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerX.Tick
        If Loading.meOn Or Deleting.meOn Or meOn Then Exit Sub
        ' tstop is cleared when the refresh has been applied, so ticks start no second thread.
        If tstop Or _onlyOneConnect <> 0 Then Exit Sub
        tstop = True
        ' The connection is taken here on the form's thread, so a Loading opened after this tick
        ' waits for the refresh instead of running alongside it.
        _onlyOneConnect = 1
        AppRefresh = New Threading.Thread(AddressOf GetRefresh)
        AppRefresh.IsBackground = True
        AppRefresh.Start()
    End Sub

    ''' <summary>
    ''' Reads the codes changed in dsthuoc_kho_key after underLim and their rows as they now stand,
    ''' then has the form's thread merge them into Dsthuoc_kho and drop the rows gone or deleted.
    ''' </summary>
    Private Sub GetRefresh()
        Dim codes As New List(Of String)
        Dim fresh As New DataTable
        Dim lim As Long = underLim
        ' A command of its own: the shared cmd may hold what the form has just prepared for Loading.
        Dim rcmd As Object = con.CreateCommand()
        Try
            rcmd.CommandText = "Select id, mathuoc_key From " & dsthuoc_kho_key & " Where id > " & lim & " Order by id"
            Using reader As IDataReader = rcmd.ExecuteReader
                While reader.Read
                    underLim = CLng(reader("id"))
                    If Not codes.Contains(reader("mathuoc_key").ToString) Then codes.Add(reader("mathuoc_key").ToString)
                End While
            End Using
            If codes.Count > 0 Then
                Dim dg As Object
                If db.typeDB = "mysql" Then dg = New MySql.Data.MySqlClient.MySqlDataAdapter Else dg = New OleDb.OleDbDataAdapter
                rcmd.CommandText = "SELECT * FROM " & dsthuoc_kho & " WHERE del is null and mathuoc in (Select mathuoc_key From " & dsthuoc_kho_key & " Where id > " & lim & " and id <= " & underLim & ")"
                dg.SelectCommand = rcmd
                dg.Fill(fresh)
                dg.Dispose()
            End If
        Catch ex As Exception
            codes.Clear()
        End Try
        rcmd.Dispose()
        _onlyOneConnect = 0
        Try
            BeginInvoke(New Action(Sub() ApplyRefresh(codes, fresh)))
        Catch
            tstop = False
        End Try
    End Sub

    Private Sub ApplyRefresh(ByVal codes As List(Of String), ByVal fresh As DataTable)
        Dim table As DataTable = dtSet.Tables("Dsthuoc_kho")
        If codes.Count > 0 And table IsNot Nothing Then
            fresh.PrimaryKey = New DataColumn() {fresh.Columns("mathuoc")}
            For Each code As String In codes
                Dim row As DataRow = table.Rows.Find(code), moi As DataRow = fresh.Rows.Find(code)
                ' A row with an edit of this form not yet saved is left as it is.
                If row IsNot Nothing AndAlso row.RowState <> DataRowState.Unchanged Then Continue For
                If moi IsNot Nothing Then
                    table.LoadDataRow(moi.ItemArray, True)
                ElseIf row IsNot Nothing Then
                    table.Rows.Remove(row)
                End If
            Next
        End If
        tstop = False
    End Sub
End Class
