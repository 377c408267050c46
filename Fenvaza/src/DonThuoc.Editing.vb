' Manages prescription templates on this form: deleting the selected one, saving a new one built
' from up to seven drug rows, showing extra drug rows, importing the current prescription into the
' retail form, switching to a print layout, and listing prescriptions from other tables. The
' shared array th holds the selected prescription's stt in th(0) and drug keys in th(1) to th(7),
' one for each row control 0 to 6. Database work is handed to a Loading form as a command string.
' The Friend commission methods report failure by setting Loading.runErr and ErrManagement.Err.
' Handlers call catchException right after RunLoadModal and stop if it returns True. The mode
' value "xem" turns off drug selection.
Imports MySql.Data.MySqlClient
Partial Public Class DonThuoc
    Inherits System.Windows.Forms.Form
    Private Sub btnXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoa.Click
        ' An empty th(0) means no stored prescription is selected, so the only action is to clear
        ' the name box.
        If th(0) = "" Then
            txtTenDonthuoc.Text = "" : Exit Sub
        End If
        ' The dialog is modal through its constructor, and the answer is read back from the shared
        ' frmDialog.ynValue rather than from the instance.
        Dim frm2 As New frmDialog("Bạn có thực sự muốn xóa đơn thuốc này không?", True)
        If frmDialog.ynValue = False Then Exit Sub
        ' begin stays True from here through the delete and is set back to False only after a
        ' successful run.
        begin = True : txtTenDonthuoc.Text = "" : ChonDon0()
        ' The Access/OleDb dialect takes "Delete * From", while MySQL accepts only "Delete From",
        ' so the statement is chosen by db.typeDB. th(0) is joined into the text as the numeric
        ' stt key.
        If db.typeDB = "oledb" Then
            cmd.CommandText = "Delete * From " & donkesan & " where stt=" & th(0)
        Else
            cmd.CommandText = "Delete From " & donkesan & " where stt=" & th(0)
        End If
        Dim frm As New Loading : frm.Command = "del_don_thuoc" : frm.RunLoadModal()
        If catchException() Then Exit Sub
        ' Clears indexes 0 to 7, which covers the prescription id and all seven drug slots.
        Array.Clear(th, 0, 8) : begin = False
    End Sub
    ''' <summary>
    ''' Runs whatever statement the caller left in cmd, then refills DsDonthuoc through adapterx so
    ''' the list no longer shows the deleted row. Any exception is stored for catchException instead
    ''' of being thrown.
    ''' </summary>
    Friend Sub commisionXoaDon()
        Try
            cmd.ExecuteNonQuery()
            dtSet.Tables("DsDonthuoc").Clear()
            adapterx.fill(dtSet.Tables("DsDonthuoc"))
        Catch ex As Exception
            Loading.runErr = True : ErrManagement.Err = ex.Message : Exit Sub
        End Try
    End Sub
    'Select thuoc session
    Private Sub thuoc0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc0.Enter
        ' In view mode no popup opens. Otherwise a drug picker is opened at this textbox's
        ' position with the row's current key, th(row + 1). It is kept in frmChange so that Leave
        ' and LocationChanged can close it.
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc0.Top, thuoc0.Left, th(1), sender)
    End Sub
    Private Sub thuoc1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc1.Enter
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc1.Top, thuoc1.Left, th(2), sender)
    End Sub
    Private Sub thuoc2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc2.Enter
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc2.Top, thuoc2.Left, th(3), sender)
    End Sub
    Private Sub thuoc3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc3.Enter
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc3.Top, thuoc3.Left, th(4), sender)
    End Sub
    Private Sub thuoc4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc4.Enter
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc4.Top, thuoc4.Left, th(5), sender)
    End Sub
    Private Sub thuoc5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc5.Enter
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc5.Top, thuoc5.Left, th(6), sender)
    End Sub
    Private Sub thuoc6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc6.Enter
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc6.Top, thuoc6.Left, th(7), sender)
    End Sub
    ''' <summary>
    ''' The Click handlers repeat the Enter handlers, so the picker can be opened again by clicking
    ''' a box that already has focus.
    ''' </summary>
    Private Sub thuoc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc0.Click
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc0.Top, thuoc0.Left, th(1), sender)
    End Sub
    Private Sub thuoc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc1.Click
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc1.Top, thuoc1.Left, th(2), sender)
    End Sub
    Private Sub thuoc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc2.Click
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc2.Top, thuoc2.Left, th(3), sender)
    End Sub
    Private Sub thuoc3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc3.Click
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc3.Top, thuoc3.Left, th(4), sender)
    End Sub
    Private Sub thuoc4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc4.Click
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc4.Top, thuoc4.Left, th(5), sender)
    End Sub
    Private Sub thuoc5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc5.Click
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc5.Top, thuoc5.Left, th(6), sender)
    End Sub
    Private Sub thuoc6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc6.Click
        If mode = "xem" Then Exit Sub
        frmChange = New frmChangeDrug2(thuoc6.Top, thuoc6.Left, th(7), sender)
    End Sub

    ''' <summary>
    ''' i is the row number as text, "0" to "6". The th slot is one higher because th(0) holds the
    ''' prescription id. For example, i = "2" writes thuoc2.Text, th(3) = value and donvi2.Text.
    ''' </summary>
    Friend Sub AddThuoc(ByVal i As String, ByVal text As String, ByVal value As String)
        Dim stt As Integer = CInt(i) + 1
        Me.Controls("thuoc" & i).Text = text : th(stt) = value
        ' Rows.Find searches by the primary key of DsThuoc_thamchieu, so that table needs a
        ' primary key and value must be one of its keys for dr("donvi") to be read.
        Dim dr = dtSet.Tables("DsThuoc_thamchieu").Rows.Find(value)
        Me.Controls("donvi" & i).Text = dr("donvi")
    End Sub

    'Them dong
    Private Sub btnThemdong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThemdong.Click
        ' Rows lie 57 pixels apart, and the button sits on the first hidden row, starting from Top
        ' 143. Top 485 gives (485 - 143) / 57 = 6, the last row, so the button is hidden when that
        ' row is shown.
        If btnThemdong.Top = 485 Then btnThemdong.Visible = False
        ' For example, Top 200 gives row 1, and the button then moves to 257, which is row 2.
        ' Positions are exact multiples of 57, so the division leaves no fraction.
        Dim num As Integer = (btnThemdong.Top - 143) / 57
        btnThemdong.Top = btnThemdong.Top + 57
        Me.Controls("thuoc" & num).Visible = True : Me.Controls("vien" & num).Visible = True
        Me.Controls("donvi" & num).Visible = True : Me.Controls("uong" & num).Visible = True
        Me.Controls("lan" & num).Visible = True : Me.Controls("dvien" & num).Visible = True
        Me.Controls("dvi" & num).Visible = True : Me.Controls("x" & num).Visible = True
        Me.Controls("n" & num).Visible = True : Me.Controls("l" & num).Visible = True
        Me.Controls("stt" & num).Visible = True : Me.Controls("xoa" & num).Visible = True
    End Sub
    'Phuc vu them don thuoc
    Private Sub btnThem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThem.Click
        ' A name is required before anything else is built.
        If txtDonthuoc.Text.Trim = "" Then
            Dim frm2 As New frmDialog("Hãy điền tên cho đơn thuốc")
            txtDonthuoc.Focus() : Exit Sub
        End If
        Dim loai_don As Integer
        ' NL sets type 1 and TE sets type 2, and each adds its suffix to the name. If both are
        ' checked, both suffixes are added and the type is 2. If neither is checked, the type is
        ' 0.
        If NL.Checked Then txtDonthuoc.Text = txtDonthuoc.Text & " (NL)" : loai_don = 1
        If TE.Checked Then txtDonthuoc.Text = txtDonthuoc.Text & " (TE)" : loai_don = 2
        Dim drn As DataRow = dtSet.Tables("DsDonthuoc").NewRow
        ' Standardize runs before the rows are copied, so the stored values are already filtered
        ' and cut to length.
        Standardize()
        drn(1) = txtDonthuoc.Text : drn(2) = loai_don
        'tinh la trong table donthuoc
        Dim thuocIndex As Integer = 1
        ' Empty drug slots are skipped and the filled ones are packed into consecutive columns.
        ' For example, with drugs in rows 0 and 2 only, row 2 is stored as thuoc2, sluong2 and so
        ' on.
        For i As Integer = 0 To 6
            Dim thIndex As Integer = i + 1
            If th(thIndex) = "" Then Continue For
            drn("thuoc" & thuocIndex) = th(thIndex)
            drn("sluong" & thuocIndex) = ExExcel.TextFilter(Me.Controls("vien" & i))
            drn("slan" & thuocIndex) = ExExcel.TextFilter(Me.Controls("lan" & i))
            drn("svien" & thuocIndex) = ExExcel.TextFilter(Me.Controls("dvien" & i))
            drn("cdung" & thuocIndex) = ExExcel.TextFilter(Me.Controls("uong" & i))
            drn("sdung" & thuocIndex) = ExExcel.TextFilter(Me.Controls("dvi" & i))
            thuocIndex += 1
        Next
        'tinh la comboID
        Dim id_max As Integer : cmd.CommandText = "SELECT Max(stt) AS MaxOfstt FROM " & donkesan
        ' The new stt is the table's maximum plus one. On an empty table, MAX returns NULL, CInt
        ' throws, and the catch sets 0, so the first prescription gets stt 1.
        Try
            id_max = CInt(cmd.ExecuteScalar())
        Catch
            id_max = 0
        End Try
        drn(0) = id_max + 1
        ' The row is added to the local DsDonthuoc table first. The database write happens under
        ' the Loading "save_don_thuoc" command.
        dtSet.Tables("DsDonthuoc").Rows.Add(drn)
        Dim frm As New Loading : frm.Command = "save_don_thuoc" : frm.RunLoadModal()
        If catchException() Then Exit Sub
        ' The new prescription is selected in the combo while begin is True, and then the view
        ' switches back to the first tab.
        begin = True : txtDonthuoc.Text = ""
        cmbDonThuoc.SelectedValue = id_max + 1 : TabControl1.SelectTab(0)
        begin = False
    End Sub

    Private Sub Standardize()
        ' The name is trimmed and cut to 100 characters.
        If txtDonthuoc.Text.Trim.Length > 100 Then _
        txtDonthuoc.Text = txtDonthuoc.Text.Trim.Substring(0, 100)
        ' Each of the seven rows is run through ExExcel.TextFilter and written back. Any field
        ' whose trimmed text is too long is then cut. The limits are vien 10, lan 5, dvien 5, uong
        ' 15 and dvi 10.
        For i As Integer = 0 To 6
            Me.Controls("vien" & i).Text = ExExcel.TextFilter(Me.Controls("vien" & i))
            Me.Controls("lan" & i).Text = ExExcel.TextFilter(Me.Controls("lan" & i))
            Me.Controls("dvien" & i).Text = ExExcel.TextFilter(Me.Controls("dvien" & i))
            Me.Controls("uong" & i).Text = ExExcel.TextFilter(Me.Controls("uong" & i))
            Me.Controls("dvi" & i).Text = ExExcel.TextFilter(Me.Controls("dvi" & i))
            'Rang buoc
            If Me.Controls("vien" & i).Text.Trim.Length > 10 Then Me.Controls("vien" & i).Text = Me.Controls("vien" & i).Text.Trim.Substring(0, 10)
            If Me.Controls("lan" & i).Text.Trim.Length > 5 Then Me.Controls("lan" & i).Text = Me.Controls("lan" & i).Text.Trim.Substring(0, 5)
            If Me.Controls("dvien" & i).Text.Trim.Length > 5 Then Me.Controls("dvien" & i).Text = Me.Controls("dvien" & i).Text.Trim.Substring(0, 5)
            If Me.Controls("uong" & i).Text.Trim.Length > 15 Then
                Me.Controls("uong" & i).Text = Me.Controls("uong" & i).Text.Trim.Substring(0, 15)
            End If
            If Me.Controls("dvi" & i).Text.Trim.Length > 10 Then Me.Controls("dvi" & i).Text = Me.Controls("dvi" & i).Text.Trim.Substring(0, 10)
        Next
    End Sub
    'button import thuoc tu don thuoc------------
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' An import needs the retail form open, its trade mode on, and at least one drug in slot
        ' 1.
        If Fenvaza.bBanle = False Then
            Dim form As New frmDialog("Bạn chưa mở mục bán lẻ. Hãy vào Xuất hàng->Bán lẻ") : Exit Sub
        End If
        If Fenvaza.FBanLe.trade = False Then
            Dim frm As New frmDialog("Hãy click nút 'Giao dịch' để bật chế độ giao dịch") : Exit Sub
        End If
        If th(1) = "" Then
            Dim frm As New frmDialog("Đơn thuốc này hiện không có thuốc nào. Hãy chọn đơn khác.") : Exit Sub
        End If
        ' Clears the retail form's per-slot messages, so that only problems from this import are
        ' reported at the end.
        Array.Clear(frmBanLe.e, 0, 8)
        ' The drugs are sent one per Timer2 tick, with the slot counter timex starting at 1.
        HideImage() : Timer2.Enabled = True
    End Sub
    ''' <summary>
    ''' Each tick sends the drug in th(timex), where timex runs from 1 to 7, using the quantity from
    ''' row control timex - 1.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If btnImport.Enabled Then btnImport.Enabled = False
        btnImport.Enabled = False
        Dim strv As String = Me.Controls("vien" & (timex - 1)).Text
        ' Square brackets are removed before the string is converted to Long. If the text is not
        ' numeric, the quantity becomes 0.
        strv = strv.Replace("[", "") : strv = strv.Replace("]", "") : strv = strv.Trim
        Dim ivien As Long : Try
            ivien = strv
        Catch
            ivien = 0
        End Try
        ' The import stops at the first empty slot and jumps straight to the finish code. Slots
        ' after a gap are not sent.
        If th(timex) <> "" And timex <= 7 Then
            ' The entry is added to the retail form only if GetInfoThuoc reports success for this
            ' drug and slot.
            If Fenvaza.FBanLe.GetInfoThuoc(True, th(timex), timex) Then _
            Fenvaza.FBanLe.cmdNhap_fromDon(ivien, timex)
            ' The first tick fires almost at once. Later ticks are spaced 250 ms apart.
            If Timer2.Interval = 1 Then Timer2.Interval = 250
            If timex = 7 Then GoTo quit
            timex += 1 : Exit Sub
        End If
' The timer, the button, the counter and the interval are reset so the next import starts again
' from slot 1.
quit:   Timer2.Enabled = False : btnImport.Enabled = True : timex = 1 : Timer2.Interval = 1
        Dim haveErr As Boolean = False, str As String = ""
        ' Messages left in frmBanLe.e(1) to e(7) during the import are joined into one message
        ' box.
        For i As Integer = 1 To 7
            If frmBanLe.e(i) = "" Then Continue For
            haveErr = True : str &= frmBanLe.e(i) & vbNewLine
        Next
        If haveErr Then MessageBox.Show(str, "Vấn đề khi nhập đơn thuốc", MessageBoxButtons.OK)
    End Sub
    Private Sub thuoc0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc0.Leave
        ' The picker was placed at the textbox coordinates, so it is closed when focus leaves the
        ' box or the form moves.
        If frmChange IsNot Nothing Then frmChange.Close()
    End Sub
    Private Sub thuoc1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc1.Leave
        If frmChange IsNot Nothing Then frmChange.Close()
    End Sub
    Private Sub thuoc2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc2.Leave
        If frmChange IsNot Nothing Then frmChange.Close()
    End Sub
    Private Sub thuoc3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc3.Leave
        If frmChange IsNot Nothing Then frmChange.Close()
    End Sub
    Private Sub thuoc4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc4.Leave
        If frmChange IsNot Nothing Then frmChange.Close()
    End Sub
    Private Sub thuoc5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc5.Leave
        If frmChange IsNot Nothing Then frmChange.Close()
    End Sub
    Private Sub thuoc6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thuoc6.Leave
        If frmChange IsNot Nothing Then frmChange.Close()
    End Sub
    Private Sub DonThuoc_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        If frmChange IsNot Nothing Then frmChange.Close()
    End Sub

    Private Sub txtTenDonthuoc_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTenDonthuoc.Validating
        ' The name is run through the same text filter used when saving.
        txtTenDonthuoc.Text = ExExcel.TextFilter(txtTenDonthuoc)

    End Sub

    Private Sub txtDonthuoc_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDonthuoc.Validating
        txtDonthuoc.Text = ExExcel.TextFilter(txtDonthuoc)
    End Sub
    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        ' Asks for the patient name, and reads the confirmation from the shared
        ' frmMenuNhom.returnv.
        Dim frm As New frmMenuNhom("Điền tên bệnh nhân")
        If frmMenuNhom.returnv = False Then Exit Sub
        panelHeader.Visible = True : TabControl1.Visible = False
        ' Setting mode to "xem" stops the drug textboxes from opening the picker while the print
        ' layout is shown.
        mode = "xem" : panelHeader.Focus()
        btnTru.Visible = False : btnCong.Visible = False : btnImport.Visible = False
        btnIn.Visible = False : btnPrint.Visible = True : btnBack.Visible = True
        ' Each label's Tag holds its fixed caption prefix, and the entered value is added after
        ' it.
        lbTenbn.Text = lbTenbn.Tag.ToString & frm.TextBox1.Text
        lbChandoan.Text = lbChandoan.Tag.ToString & cmbDonThuoc.Text
    End Sub
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        panelHeader.Visible = False : TabControl1.Visible = True
        btnTru.Visible = True : btnCong.Visible = True : btnImport.Visible = True
        btnIn.Visible = True : btnPrint.Visible = False : btnBack.Visible = False
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The buttons are hidden during PrintForm1.Print so they do not appear on the printed
        ' form.
        btnPrint.Visible = False : btnBack.Visible = False
        PrintForm1.Print()
        btnPrint.Visible = True : btnBack.Visible = True
    End Sub
    Private Sub btnTimkiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimkiem.Click
        Dim frm As New frmChangeDrug3
    End Sub

    ''' <summary>
    ''' Takes the text with brackets removed and keeps it only if it is a positive integer. Zero,
    ''' negative, empty or non-numeric text is replaced with "1". For example, "[3]" is kept as it
    ''' is, and "abc" becomes "1".
    ''' </summary>
    Private Sub ChuanSoVien(ByVal txtbox As System.Windows.Forms.TextBox)
        Dim i As Long
        Try
            i = CType(txtbox.Text.Replace("[", "").Replace("]", ""), Integer)
            If i > 0 Then Exit Sub
        Catch
        End Try
        txtbox.Text = CStr(1)
    End Sub
    Private Sub vien0_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles vien0.Validating
        ChuanSoVien(vien0)
    End Sub
    Private Sub vien1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles vien1.Validating
        ChuanSoVien(vien1)
    End Sub
    Private Sub vien2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles vien2.Validating
        ChuanSoVien(vien2)
    End Sub
    Private Sub vien3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles vien3.Validating
        ChuanSoVien(vien3)
    End Sub
    Private Sub vien4_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles vien4.Validating
        ChuanSoVien(vien4)
    End Sub
    Private Sub vien5_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles vien5.Validating
        ChuanSoVien(vien5)
    End Sub
    Private Sub vien6_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles vien6.Validating
        ChuanSoVien(vien6)
    End Sub

    '-------------list Du lieu--------------
    Friend Sub commissionGetDulieu()
        ' Reads Dsquaythuoc into lstDulieu. The table is created on first use and cleared on later
        ' calls. The reader is closed on both the success path and the error path.
        Try
            cmd.CommandText = "select * from Dsquaythuoc"
            dtreader = cmd.ExecuteReader()
            If dtSet.Tables("lstDulieu") Is Nothing Then dtSet.Tables.Add("lstDulieu") _
            Else dtSet.Tables("lstDulieu").Clear()
            dtSet.Tables("lstDulieu").Load(dtreader) : dtreader.Close()
        Catch ex As Exception
            If dtreader IsNot Nothing Then dtreader.Close()
            Loading.runErr = True : ErrManagement.Err = ex.Message : Exit Sub
        End Try
    End Sub

    Private Sub listDulieu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listDulieu.SelectedIndexChanged
        If listDulieu.SelectedIndex = -1 Then Exit Sub
        ' While the list is being bound, SelectedValue can be the whole DataRowView instead of the
        ' value member, and such changes are ignored.
        If listDulieu.SelectedValue.GetType().ToString() = "System.Data.DataRowView" Then Exit Sub
        ' Id "0" maps to the base table Donkesan. Any other id picks the table Donkesan followed
        ' by that id.
        Dim id As String = listDulieu.SelectedValue : If id = "0" Then id = ""
        cmd.CommandText = "Select * from Donkesan" & id & " Order by tenbenh"
        If db.typeDB = "mysql" Then
            adapterx1 = New MySqlDataAdapter
        Else
            adapterx1 = New OleDb.OleDbDataAdapter
        End If
        ' The new adapter reuses the shared cmd, so it runs the query built above when
        ' commissionGetDonthuocKhac fills it.
        adapterx1.SelectCommand = cmd
        DGV.DataSource = Nothing
        Console.WriteLine(1)
        Dim frm As New Loading : frm.Command = "get_donthuoc_khac" : frm.RunLoadModal()
        If catchException() Then Exit Sub
        Console.WriteLine(2)
        DGV.AutoGenerateColumns = False : DGV.DataSource = dtSet.Tables("DsDonthuoc_khac")
        Console.WriteLine(3)
        If DGV.RowCount = 0 Then Exit Sub
        ' For each listed prescription, counts its non-empty drug names and how many of them are
        ' keys in DsThuoc_thamchieu. For example, three drugs with two found gives "2/3", and no
        ' drugs gives "0". This assumes DGV row i shows table row i.
        For i As Integer = 0 To dtSet.Tables("DsDonthuoc_khac").Rows.Count - 1
            Dim s As Integer = 0, phuhop As Integer = 0
            For j As Integer = 1 To 7
                Dim drTen As String = dtSet.Tables("DsDonthuoc_khac").Rows(i)("thuoc" & j).ToString
                If drTen <> "" Then s += 1 : Dim dr As DataRow = dtSet.Tables("DsThuoc_thamchieu").Rows.Find(drTen) : If Not dr Is Nothing Then phuhop += 1
            Next
            If s = 0 Then DGV.Rows(i).Cells("phuhop").Value = "0" _
            Else: DGV.Rows(i).Cells("phuhop").Value = phuhop & "/" & s
        Next
    End Sub
    Friend Sub commissionGetDonthuocKhac()
        Try
            ' Existing rows are cleared so the Fill replaces the previous listing rather than
            ' adding to it.
            If dtSet.Tables("DsDonthuoc_khac") IsNot Nothing Then dtSet.Tables("DsDonthuoc_khac").Clear()
            ' A failed Fill throws here, and the outer catch reports it.
            adapterx1.Fill(dtSet, "DsDonthuoc_khac")
            ' With stt as the primary key, rows of DsDonthuoc_khac can be looked up with
            ' Rows.Find.
            dtSet.Tables("DsDonthuoc_khac").PrimaryKey = New DataColumn() {dtSet.Tables("DsDonthuoc_khac").Columns("stt")}
        Catch ex As Exception
            Loading.runErr = True : ErrManagement.Err = ex.Message : Exit Sub
        End Try
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If DGV.RowCount = 0 Then Exit Sub
        ' Copies the header checkbox state into the tick cell of every grid row.
        For i As Integer = 0 To DGV.RowCount - 1
            DGV.Rows(i).Cells("tick").Value = CheckBox1.Checked
        Next
    End Sub
End Class
