' Builds stock-check queries for a pharmacy inventory form and shows the matching rows in the grid
' DV. Each button validates its textbox, then calls kiemTra with a command name; kiemTra picks a
' WHERE clause and writes it into the shared cmd. It then runs the Loading dialog and waits in
' catchException until the loading step finishes or reports an error. On success it copies dtSet
' table "KiemKho" into tableKiemkho. commissionKiemKHo fills that dtSet table from cmd and records
' failures in Loading.runErr and ErrManagement.Err. nameoffile, set by the last query, names the
' Excel export.
Imports System.Data.OleDb
Public Class KiemKho
    ''' <summary>
    ''' Holds the rows the grid shows; its seven columns match the seven SELECT fields in order,
    ''' because kiemTra copies each row by position.
    ''' </summary>
    Dim tableKiemkho As New DataTable("tblKiemkho")
    Dim nameoffile As String = "file"
    ''' <summary>
    ''' Declared without a type so it can hold either the MySQL or the OleDb adapter; its members
    ''' are resolved at run time.
    ''' </summary>
    Dim adapterx
    ''' <summary>
    ''' Extra filter appended only to the expiry queries; the noExp checkbox toggles it between "
    ''' And soluong &gt; 0 " and empty.
    ''' </summary>
    Dim noexp_s As String

    Private Sub btnKiem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKiem1.Click
        If IsNumeric(txtDonvi.Text) = False Then
            txtDonvi.Text = 0
            Dim f As New frmDialog("Hãy nhập số dương vào ô đơn vị")
            txtDonvi.Focus()
        Else
            ' Reached only when IsNumeric passed, so the conversion normally succeeds; negatives
            ' are reset to 0 and no query runs.
            If CType(txtDonvi.Text, Long) < 0 Then
                txtDonvi.Text = 0
                Dim f As New frmDialog("Hãy nhập số dương vào ô đơn vị")
                txtDonvi.Focus()
            Else
                Call kiemTra("check_soluong")
            End If
        End If
    End Sub

    Private Sub btnKiem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKiem3.Click
        If IsNumeric(txtNgay3.Text) = False Then
            txtNgay3.Text = 0
            Dim f As New frmDialog("Hãy nhập số dương vào ô đơn ngày")
            txtNgay3.Focus()
        Else
            If CType(txtNgay3.Text, Long) < 0 Then
                txtNgay3.Text = 0
                Dim f As New frmDialog("Hãy nhập số dương vào ô đơn ngày")
                txtNgay3.Focus()
            Else
                lbTitle.Text = "Danh sách thuốc/vật tư chưa bán được"
                Call kiemTra("check_chuaban")
            End If
        End If
    End Sub


    Private Sub chkExpD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExpD.CheckedChanged
        ' When only already-expired items are wanted, the day count is hidden, since check_handung
        ' then ignores txtNgay2.
        lb2.Visible = Not chkExpD.Checked
        lb22.Visible = Not chkExpD.Checked
        txtNgay2.Visible = Not chkExpD.Checked
    End Sub

    Private Sub btnKiem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKiem2.Click
        ' The day count is checked only when it will be used; with chkExpD ticked the query
        ' compares against today alone.
        If chkExpD.Checked = False Then
            If IsNumeric(txtNgay2.Text) = False Then
                txtNgay2.Text = 0
                Dim f As New frmDialog("Hãy nhập số dương vào ô đơn ngày")
                txtNgay2.Focus()
                Exit Sub
            Else
                If CType(txtNgay2.Text, Long) < 0 Then
                    txtNgay2.Text = 0
                    Dim f As New frmDialog("Hãy nhập số dương vào ô đơn ngày")
                    txtNgay2.Focus()
                    Exit Sub
                End If
            End If
        End If
        lbTitle.Text = "Danh sách thuốc/vật tư sắp hoặc đã hết hạn"
        Call kiemTra("check_handung")
    End Sub

    Private Sub KiemKho_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The schema is added while the table is still empty; the grid columns are then bound by
        ' name, so grid column names must match these.
        If tableKiemkho.Rows.Count = 0 Then
            Dim c1 As DataColumn
            c1 = New DataColumn("tennhom", Type.GetType("System.String")) : tableKiemkho.Columns.Add(c1)
            c1 = New DataColumn("mathuoc", Type.GetType("System.String")) : tableKiemkho.Columns.Add(c1)
            c1 = New DataColumn("ten_hluong", Type.GetType("System.String")) : tableKiemkho.Columns.Add(c1)
            c1 = New DataColumn("solo", Type.GetType("System.String")) : tableKiemkho.Columns.Add(c1)
            c1 = New DataColumn("soluong", Type.GetType("System.String")) : tableKiemkho.Columns.Add(c1)
            c1 = New DataColumn("donvi", Type.GetType("System.String")) : tableKiemkho.Columns.Add(c1)
            c1 = New DataColumn("handung", Type.GetType("System.DateTime")) : tableKiemkho.Columns.Add(c1)
        End If

        DV.AutoGenerateColumns = False
        DV.Columns("tennhom").DataPropertyName = "tennhom"
        DV.Columns("mathuoc").DataPropertyName = "mathuoc"
        DV.Columns("ten_hluong").DataPropertyName = "ten_hluong"
        DV.Columns("solo").DataPropertyName = "solo"
        DV.Columns("soluong").DataPropertyName = "soluong"
        DV.Columns("donvi").DataPropertyName = "donvi"
        DV.Columns("handung").DataPropertyName = "handung"

        ' Starts with zero-quantity lots hidden from expiry lists, matching what
        ' noExp_CheckedChanged sets when ticked.
        noexp_s = " And soluong > 0 "
    End Sub


    Private Sub kiemTra(ByVal cmdKiem As String)
        ' Common SELECT/JOIN that every case extends with its own WHERE and ORDER BY; dsthuoc_kho
        ' and dsnhomthuoc are spliced in as table names.
        Dim sql_query As String = _
        "SELECT " & dsnhomthuoc & ".tennhom, " & dsthuoc_kho & ".mathuoc, " & dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".solo, " & dsthuoc_kho & ".soluong, " & dsthuoc_kho & ".donvi, " & dsthuoc_kho & ".handung " & _
        "FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc & " " & _
        "ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom "


        Dim sDate As Date = Now.Date


        Select Case (cmdKiem)
            Case "check_soluong"
                Dim soluongstr As String
                If ckSL.Checked = True Then
                    soluongstr = "(" & dsthuoc_kho & ".soluong<=" & CType(txtDonvi.Text, Long) & " AND " & dsthuoc_kho & ".soluong > 0 )"
                Else
                    soluongstr = ""
                End If

                Dim hetstr As String
                If ckHet.Checked = True Then
                    hetstr = "( " & dsthuoc_kho & ".soluong <= 0 )"
                Else
                    hetstr = ""
                End If


                Dim warnstr As String
                ' Characters from index 11 onward are read as a group number and used to index
                ' db.add_col_warn; an empty suffix becomes "0", and the text must be numeric or
                ' the conversion throws.
                Dim snhomthuoc As String = dsnhomthuoc.Substring(11)
                If snhomthuoc = "" Then snhomthuoc = "0"

                ' Grows the flag array so the index is always in range; ReDim Preserve keeps
                ' earlier flags.
                If db.add_col_warn Is Nothing Then
                    ReDim db.add_col_warn(0)
                End If

                If (db.add_col_warn.Length - 1) < CType(snhomthuoc, Integer) Then
                    ReDim Preserve db.add_col_warn(CType(snhomthuoc, Integer))
                End If

                If ckCB.Checked = True Then
                    ' A true flag compares quantity with the row's own doc column; otherwise a
                    ' fixed threshold of 9 is used.
                    If db.add_col_warn(snhomthuoc) = True Then
                        warnstr = "( " & dsthuoc_kho & ".soluong > 0 and " & dsthuoc_kho & ".soluong <= doc )"
                    Else
                        warnstr = "( " & dsthuoc_kho & ".soluong > 0 and " & dsthuoc_kho & ".soluong <= 9 )"
                    End If
                Else
                    warnstr = ""
                End If

                ' With no checkbox ticked there is nothing to filter on, so the title and grid
                ' keep their previous contents.
                If soluongstr = "" And warnstr = "" And hetstr = "" Then Exit Sub
                lbTitle.Text = "Danh sách thuốc/vật tư hết/sắp hết số lượng"

                ' Joins the three optional conditions and strips the OR that empty parts leave
                ' behind. Example: only hetstr set gives " OR  OR C", the Replace makes " OR C",
                ' Trim gives "OR C", and the leading OR is cut, leaving " C". Only soluongstr set
                ' gives "A OR  OR ", then "A OR", and the trailing-OR check cuts it to "A ".
                Dim tempstr As String = soluongstr & " OR " & warnstr & " OR " & hetstr
                tempstr = tempstr.Replace(" OR  OR ", " OR ")
                tempstr = tempstr.Trim()

                If tempstr.IndexOf("OR") = 0 Then
                    tempstr = tempstr.Substring(2)
                End If
                ' True when the last "OR" sits at the very end of the string, i.e. LastIndexOf
                ' equals Length minus 2.
                If (tempstr.LastIndexOf("OR") - tempstr.Length + 2) = 0 Then
                    tempstr = tempstr.Substring(0, tempstr.LastIndexOf("OR"))
                End If

                cmd.CommandText = sql_query & "WHERE (" & tempstr & ") AND " & dsthuoc_kho & ".del Is Null ORDER BY " & dsthuoc_kho & ".mathuoc, " & dsthuoc_kho & ".soluong"
                nameoffile = "KiemTraSoLuong"

            Case "check_handung"

                If chkExpD.Checked = True Then
                    ' MySQL takes quoted date literals, while the oledb branch uses #-delimited
                    ' dates.
                    If db.typeDB = "mysql" Then
                        cmd.CommandText = sql_query & "WHERE " & dsthuoc_kho & ".handung<='" & Format(sDate, "yyyy-MM-dd") & "' AND " & dsthuoc_kho & ".del Is Null " & noexp_s & " ORDER BY " & dsthuoc_kho & ".mathuoc, " & dsthuoc_kho & ".handung"
                    ElseIf db.typeDB = "oledb" Then
                        cmd.CommandText = sql_query & "WHERE " & dsthuoc_kho & ".handung<=#" & Format(sDate, "yyyy-MM-dd") & "# AND " & dsthuoc_kho & ".del Is Null " & noexp_s & " ORDER BY " & dsthuoc_kho & ".mathuoc, " & dsthuoc_kho & ".handung"
                    End If
                    nameoffile = "DanhSachThuocDaHetHan"

                Else
                    ' With 30 in txtNgay2 the range runs from today to 30 days ahead, both ends
                    ' included by BETWEEN.
                    sDate = sDate.AddDays(CLng(txtNgay2.Text))
                    If db.typeDB = "mysql" Then
                        cmd.CommandText = sql_query & "WHERE " & dsthuoc_kho & ".handung between '" & Format(Now.Date(), "yyyy-MM-dd") & "' and '" & Format(sDate, "yyyy-MM-dd") & "' AND " & dsthuoc_kho & ".del Is Null " & noexp_s & " ORDER BY " & dsthuoc_kho & ".mathuoc, " & dsthuoc_kho & ".handung"
                    ElseIf db.typeDB = "oledb" Then
                        cmd.CommandText = sql_query & "WHERE " & dsthuoc_kho & ".handung between #" & Format(Now.Date(), "yyyy-MM-dd") & "# and #" & Format(sDate, "yyyy-MM-dd") & "# AND " & dsthuoc_kho & ".del Is Null " & noexp_s & " ORDER BY " & dsthuoc_kho & ".mathuoc, " & dsthuoc_kho & ".handung"
                    End If
                    nameoffile = "DanhSachThuocGanHetHan"
                End If

            Case "check_chuaban"

                ' Goes back N days: with 10 in txtNgay3, lots never sold (daban Null) or last sold
                ' 10 or more days ago are listed.
                sDate = sDate.AddDays(-CLng(txtNgay3.Text))
                If db.typeDB = "mysql" Then
                    cmd.CommandText = sql_query & "WHERE (" & dsthuoc_kho & ".del Is Null) AND ((" & dsthuoc_kho & ".daban Is Null) OR (" & dsthuoc_kho & ".daban<='" & Format(sDate, "yyyy-MM-dd") & "')) ORDER BY " & dsthuoc_kho & ".mathuoc"
                ElseIf db.typeDB = "oledb" Then
                    cmd.CommandText = sql_query & "WHERE (" & dsthuoc_kho & ".del Is Null) AND ((" & dsthuoc_kho & ".daban Is Null) OR (" & dsthuoc_kho & ".daban<=#" & Format(sDate, "yyyy-MM-dd") & "#)) ORDER BY " & dsthuoc_kho & ".mathuoc"
                End If
                ' The day count becomes part of the export file name, for example
                ' "DanhSachThuocChuaBan10Ngay".
                nameoffile = "DanhSachThuocChuaBan" & txtNgay3.Text & "Ngay"

            Case "check_nhapsai"
                ' Flags lots whose giagoc exceeds dongia or whose dongia is zero; no ORDER BY, so
                ' row order is whatever the database returns.
                cmd.CommandText = sql_query & "WHERE (giagoc > dongia OR dongia = 0) AND " & dsthuoc_kho & ".del Is Null"
                nameoffile = "DanhSachNhapSai"

            Case Else
                MsgBox("Wrong command!")
                Exit Sub

        End Select

        ' Unbinds the grid before the reload so it never shows stale rows bound to a table being
        ' cleared.
        DV.DataSource = Nothing
        Dim LoadKk As New Loading
        LoadKk.Command = "load_kiem_kho"
        LoadKk.RunLoadModal()

        ' On a load error the form has already been closed, so the copy below is skipped.
        If (catchException()) Then Exit Sub

        tableKiemkho.Clear()
        For Each row1 As DataRow In dtSet.Tables("KiemKho").Rows
            Dim newRow As DataRow = tableKiemkho.NewRow()

            ' Copies by position, relying on the SELECT order matching the columns built in
            ' KiemKho_Load.
            For i As Integer = 0 To 6
                newRow(i) = row1(i)
            Next
            tableKiemkho.Rows.Add(newRow)
        Next

        Dim lnum As Long = tableKiemkho.Rows.Count
        ' An empty result leaves DataSource as Nothing, so the grid shows no rows and the Excel
        ' button does nothing.
        If lnum > 0 Then DV.DataSource = tableKiemkho
        lbTotal.Text = "Tổng số " & lnum & " mặt hàng"
    End Sub

    Friend Sub commissionKiemKHo()
        Try
            If db.typeDB = "mysql" Then
                ' Both adapters take cmd as their select command, so cmd must already hold the
                ' text kiemTra built.
                adapterx = New MySql.Data.MySqlClient.MySqlDataAdapter
            ElseIf db.typeDB = "oledb" Then
                adapterx = New System.Data.OleDb.OleDbDataAdapter
            End If
            adapterx.SelectCommand = cmd
            ' Clears old rows first so Fill does not append to the previous check's results.
            If dtSet.Tables("KiemKho") IsNot Nothing Then dtSet.Tables("KiemKho").Clear()
            adapterx.Fill(dtSet, "KiemKho")
            adapterx.Dispose()
        Catch ex As Exception
            ' Errors are not raised here; they are passed through these shared fields, which
            ' catchException polls.
            Loading.runErr = True
            ErrManagement.Err = ex.Message()
        End Try
    End Sub

    'Xuat Excel
    Private Sub bntExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntExcel.Click
        ' Exports what the grid shows, named by nameoffile from the last query, or "file" if no
        ' query has run.
        If DV.RowCount = 0 Then Exit Sub
        Dim ExportEx As New Exporting(Me.DV, nameoffile, 0)
        If ExportEx.doSaving = False Then
            Dim f As New frmDialog("Lỗi xuất file Excel!")
        End If
    End Sub

#Region "Catch loading exception"
    Private Function catchException() As Boolean
        ' Spins until the loading step either sets runErr or reports doneRun without error; it
        ' does not return until one of them holds.
        While True
            If (Loading.runErr) Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbNewLine & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Closes the whole form on error and returns True so kiemTra abandons the result.
                Me.Close()
                Return True
            End If
            If (Loading.doneRun = True And Loading.runErr = False) Then Exit While
        End While
        Return False
    End Function

#End Region

    Private Sub btnKiem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKiem4.Click
        lbTitle.Text = "Danh sách thuốc/vật tư bị nhập sai"
        Call kiemTra("check_nhapsai")
    End Sub

    Private Sub txtDonvi_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDonvi.Validating
        Try
            ' The conversion is used only as a test: any text that is not a whole number is
            ' replaced by "1".
            Dim d As Long = CType(txtDonvi.Text, Long)
        Catch ex As Exception
            txtDonvi.Text = "1"
        End Try
        ' Zero is also lifted to 1, so a quantity threshold of 0 cannot reach kiemTra through this
        ' path.
        If txtDonvi.Text = "0" Then txtDonvi.Text = "1"
    End Sub

    Private Sub txtNgay2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNgay2.Validating
        Try
            Dim d As Long = CType(txtNgay2.Text, Long)
        Catch ex As Exception
            ' Day counts fall back to 0, which makes the expiry range or unsold cutoff equal to
            ' today.
            txtNgay2.Text = "0"
        End Try
    End Sub

    Private Sub txtNgay3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNgay3.Validating
        Try
            Dim d As Long = CType(txtNgay3.Text, Long)
        Catch ex As Exception
            txtNgay3.Text = "0"
        End Try
    End Sub

    Private Sub noExp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles noExp.CheckedChanged
        If noExp.Checked Then
            noexp_s = " And soluong > 0 "
        Else
            noexp_s = ""
        End If

    End Sub
End Class
