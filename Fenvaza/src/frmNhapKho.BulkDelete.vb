' Loads the medicine-group list, applies one-time schema fixes whose done-flags live in db and are
' saved to config.bin, and fills the group tree. It also handles the medicine search box and list,
' which move the filtered stock view, plus field validation, the floating BietDuocTool list and a
' custom maximize. The admin-only bulk delete collects ticked grid rows into listThuocXoa, asks
' for a password, then runs runApp on a background thread. That thread shares state with the UI
' through the runXoa and _onlyOneConnect flags, and OnRun locks the form while it works.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.IO
Imports Fenvaza.My.Resources
Imports Microsoft.VisualBasic
Imports excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary


Partial Public Class frmNhapKho
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each schema change runs only while its db.fix flag is False and then sets it, so it runs
    ''' once per saved config. Errors are not thrown; they go to Loading.runErr and
    ''' ErrManagement.Err. The final Fill uses adapter1, whose select command Timer0_Tick sets
    ''' before starting the load.
    ''' </summary>
    Friend Sub commisionLoadNhomThuoc()
        Dim runFix As Boolean = False
        Try
            If db.fix(4) = False And db.typeDB = "oledb" Then
                ' Grows fix to six elements, keeping existing values, so later index checks stay
                ' in range.
                ReDim Preserve db.fix(5)
                cmd.CommandText = "ALTER TABLE " & dsthuoc_kho & " ALTER COLUMN `thongtin` TEXT(100)"
                cmd.ExecuteNonQuery()
                db.fix(4) = True
                runFix = True
            End If

            ' When fix(3) is already set, config.bin is rewritten only if the fix(4) step above
            ' changed db in this call.
            If db.fix(3) = True Then
                If runFix = True Then
                    Dim formatter As New BinaryFormatter
                    Dim stream As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
                    formatter.Serialize(stream, db)
                    stream.Close()
                End If
            Else
                cmd.CommandText = "SELECT tennhom FROM " & dsnhomthuoc & " WHERE manhom=0"
                Dim groupname As String = CStr(cmd.ExecuteScalar)
                Dim groupReady As Boolean = False
                ' If no row with manhom 0 exists, ExecuteScalar returns Nothing, which compares
                ' equal to "" here, so the code falls through to creating the row.
                If groupname <> "" Then
                    If groupname = "zzChưa phân nhóm" Then
                        db.fix(3) = True
                        groupReady = True
                    Else
                        cmd.CommandText = "UPDATE " & dsnhomthuoc & " SET tennhom='zzChưa phân nhóm' WHERE manhom=0"
                        cmd.ExecuteNonQuery()
                        db.fix(3) = True
                        groupReady = True
                    End If
                End If

                ' Before inserting the placeholder group with id 0, the manhom column is redefined
                ' as a plain NOT NULL integer in the syntax of each provider.
                If Not groupReady Then
                    If db.typeDB = "mysql" Then
                        cmd.CommandText = "ALTER TABLE `" & dsnhomthuoc & "` CHANGE COLUMN `manhom` `manhom` INT(11) NOT NULL COMMENT ''"
                        cmd.ExecuteNonQuery()
                    ElseIf db.typeDB = "oledb" Then
                        cmd.CommandText = "ALTER TABLE `" & dsnhomthuoc & "` ALTER COLUMN `manhom` INTEGER NOT NULL"
                        cmd.ExecuteNonQuery()
                    End If

                    cmd.CommandText = "INSERT INTO " & dsnhomthuoc & "(manhom,tennhom) VALUES(0,'zzChưa phân nhóm')"
                    cmd.ExecuteNonQuery()
                    db.fix(3) = True
                End If

                ' This branch always changes db.fix(3), so the config is saved unconditionally
                ' here.
                Dim formatter2 As New BinaryFormatter
                Dim stream2 As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
                formatter2.Serialize(stream2, db)
                stream2.Close()
            End If

            adapter1.Fill(dtSet, "Dsnhomthuoc")

        Catch Err As Exception
            Loading.runErr = True
            ErrManagement.Err = Err.Message
        End Try
    End Sub


    Private Sub Timer0_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer0.Tick
        ' Disables itself first, so this start-up work runs once per enable.
        Timer0.Enabled = False

        If db.typeDB = "oledb" Then
            ThemTableLog()
        End If


        cmd1.Connection = con
        cmd1.CommandText = "Select * from " & dsnhomthuoc & ""
        cmd1.CommandType = CommandType.Text
        adapter1.SelectCommand = cmd1
        ' Clears old rows so the reload does not stack duplicates onto a table that was filled
        ' earlier.
        If Not dtSet.Tables("Dsnhomthuoc") Is Nothing Then dtSet.Tables("Dsnhomthuoc").Clear()
        Dim ErrForm As New Loading
        ErrForm.Command = "load_nhom_thuoc"
        ErrForm.RunLoadModal()

        ' Stops here if the modal load reported an error, leaving the tree unfilled and Timer1
        ' off.
        If catchException() = True Then
            Return
        End If

        ' The key on manhom lets Rows.Find look groups up by id.
        dtSet.Tables("Dsnhomthuoc").PrimaryKey = New DataColumn() {dtSet.Tables("Dsnhomthuoc").Columns("manhom")}
        xnhom = ""
        For Each row As DataRow In dtSet.Tables("Dsnhomthuoc").Rows
            xnhom = xnhom & "," & row("manhom").ToString
        Next
        ' Drops the leading comma. For ids 0, 2 and 5 the loop builds ",0,2,5", which becomes
        ' "0,2,5".
        xnhom = xnhom.Substring(1)

        For Each row As DataRow In dtSet.Tables("Dsnhomthuoc").Rows
            ' Entries start with the name, so the sort below orders groups by name, and the id
            ' rides along after the "@".
            dsNhom.Add(row("tennhom").ToString & "@" & row("manhom").ToString)
        Next
        dsNhom.Sort() ' Sort the strings in the ArrayList

        Dim indexNhom As Integer = 0
        For i As Integer = 0 To dsNhom.Count - 1
            Dim strArr() As String = Split(dsNhom(i).ToString, "@")
            ' The node key is the group id and the node text is the name, so later code can find
            ' nodes by id.
            treeNhomThuoc.Nodes.Add(strArr(1), strArr(0), 0)
            If CInt(strArr(1)) > indexNhom Then
                indexNhom = CInt(strArr(1))
            End If
        Next i

        ' Adds a "." node keyed one past the highest id. With ids 0, 2 and 5 its key is "6".
        indexNhom = indexNhom + 1
        treeNhomThuoc.Nodes.Add(indexNhom.ToString, ".")
        Timer1.Enabled = True
    End Sub
#Region "người quản lý 2"

    Private Sub CreateListNhom()


    End Sub


    Private Sub txtLook_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLook.KeyDown
        ' Focus must move before showMedicine is called, because showMedicine does nothing unless
        ' ListBox1 has focus. Suppressing the key stops the textbox from handling Enter or Down as
        ' well.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ListBox1.Focus()
            showMedicine()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        showMedicine()
    End Sub

    Private Sub showMedicine()
        ' Selection changes made while the list does not have focus are ignored, so only the
        ' user's own navigation moves the grid.
        If ListBox1.Focused = False Then Return
        If ListBox1.SelectedValue Is Nothing Then Return
        ' ValueMember is always mathuoc (see rdbMa_CheckedChanged), so this is the item code
        ' whether codes or names are shown.
        Dim mybacsy As String = ListBox1.SelectedValue.ToString
        ' Rows.Find needs Dsthuoc_kho to have a primary key set.
        Dim found As DataRow = dtSet.Tables("Dsthuoc_kho").Rows.Find(mybacsy)
        Dim mynhom As String = found("nhom").ToString
        ' Limits the view to the item's group, showing only rows whose del is null, which are the
        ' rows not soft-deleted.
        dtViewKho.RowFilter = "nhom=" & mynhom & " and del is null"
        ' DataView.Find searches the sort column, so the view is sorted by mathuoc before the code
        ' is looked up, and the binding position then moves the bound grid to that row.
        dtViewKho.Sort = "mathuoc"
        Dim jn As Integer = dtViewKho.Find(mybacsy) : Me.BindingContext(dtViewKho).Position = jn
        Dim convert As New SwitchCol(dtSet.Tables("Dsnhomthuoc"), 0, 1)
        ' ShowSelected later appends this label to its count text.
        lbThuocVT.Text = convert.LeftToRight(mynhom)

        VitriCheckBox()
        ' If the box was ticked, unticking it raises CheckBox1_CheckedChanged, which clears every
        ' chon tick in the newly filtered grid.
        CheckBox1.Checked = False
    End Sub


    Private Sub txtLook_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLook.Click
        txtLook.SelectAll()
    End Sub

    Private Sub newGiagoc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newGiagoc.Validating
        ExExcel.ValidateText(newGiagoc)
    End Sub


    Private Sub newDongia_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newDongia.Validating
        ExExcel.ValidateText(newDongia)
    End Sub


    Private Sub newSoluong_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newSoluong.Validating
        ' Any text that IsNumeric rejects, including an empty box, becomes "0".
        If Not IsNumeric(newSoluong.Text) Then newSoluong.Text = "0"
    End Sub


    Private Sub newDoc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newDoc.Validating
        If Not IsNumeric(newDoc.Text) Then newDoc.Text = "0"
    End Sub
#End Region

#Region "treeNhom Grid XLS"
    Private Sub btnUpDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpDown.Click
        SwapPosition(treeNhomThuoc, GroupBox1)
    End Sub

    Private Sub SwapPosition(ByVal c1 As Control, ByVal c2 As Control)
        Dim tlp As TableLayoutPanel =
            TryCast(c1.Parent, TableLayoutPanel)
        ' Swaps only when both controls sit in the same TableLayoutPanel. Both positions are read
        ' before either is set, so neither control overwrites the other's cell.
        If c1.Parent Is c2.Parent AndAlso Not tlp Is Nothing Then
            Dim pos1 As TableLayoutPanelCellPosition =
                tlp.GetCellPosition(c1)
            Dim pos2 As TableLayoutPanelCellPosition =
                tlp.GetCellPosition(c2)
            tlp.SetCellPosition(c2, pos1)
            tlp.SetCellPosition(c1, pos2)
        End If
    End Sub
    
    Private Sub ListBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListBox1.KeyDown
        ' Pressing Up on the first list item returns focus to the search box.
        If (e.KeyCode = Keys.Up) And (Me.ListBox1.SelectedIndex = 0) Then
            txtLook.Focus()
        End If
    End Sub

    Private Sub txtLook_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLook.Enter
        txtLook.SelectAll()
    End Sub
#End Region

#Region "form nhập ngày"

    Private Sub txtHandung_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtHandung.Validating
        ' A blank entry is undone to the previous text and no further check is made.
        If txtHandung.Text.Trim() = "" Then txtHandung.Undo() : Return
        Dim work As New ExExcel.DoiNgayThang_class(txtHandung.Text)
        ' The text "1/1/2000" is accepted even when the check fails, and is then reformatted like
        ' a valid date.
        If Not txtHandung.Text = "1/1/2000" And work.DoiNgayThang_check = False Then
            ' The dialog is built only to show the message, and the field is then reverted and
            ' refocused. Valid input is rewritten as dd/MM/yyyy.
            Dim showerr As New frmDialog("Hạn dùng phải có dạng ngày/tháng/năm")
            txtHandung.Undo()
            txtHandung.Focus()
        Else
            txtHandung.Text = Format(work.DoiNgayThang_input, "dd/MM/yyyy")
        End If
    End Sub
    Private Sub txtNgaynhap_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNgaynhap.Validating
        If txtNgaynhap.Text.Trim() = "" Then txtNgaynhap.Undo() : Return
        Dim work As New ExExcel.DoiNgayThang_class(txtNgaynhap.Text)
        If work.DoiNgayThang_check = False Then
            Dim showerr As New frmDialog("Ngày nhập phải có dạng ngày/tháng/năm")
            txtNgaynhap.Undo()
            txtNgaynhap.Focus()
        Else
            txtNgaynhap.Text = Format(work.DoiNgayThang_input, "dd/MM/yyyy")
        End If
    End Sub
#End Region

#Region "Form thuốc"

    Private Sub newTen_hluong_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles newTen_hluong.Enter
        ShowListPharm2()
    End Sub

    Private Sub ShowListPharm2()
        ' Does nothing while the showTool option is off.
        If showTool.Checked = False Then Return
        ' Screen coordinates are the form offset plus the tab control offset plus the textbox
        ' offset, shifted 7 up and 11 right.
        Dim y As Integer = Me.Top + TbControl.Top + newTen_hluong.Top - 7
        Dim x As Integer = Me.Left + TbControl.Left + newTen_hluong.Left + 11
        ' An already open BietDuocTool is reused and only moved and shown.
        If Application.OpenForms.OfType(Of BietDuocTool)().Any Then
            frmListPM.Relocate(y, x)
            frmListPM.Show()
            frmListPM.TopMost = True
            frmListPM.BringToFront()
        Else
            ' A new tool window is created only when the BietDuoc table is already in dcset or
            ' medicine.dic exists beside the program. Otherwise the method returns quietly.
            If Not dcset.Tables("BietDuoc") Is Nothing Then

            Else
                Dim fName As String = My.Application.Info.DirectoryPath & "\medicine.dic"
                Dim fInfo As New System.IO.FileInfo(fName)
                If Not fInfo.Exists Then Return
            End If
            frmListPM = New BietDuocTool(y, x)
            frmListPM.TopMost = True
            frmListPM.BringToFront()
        End If

    End Sub

    Private Sub newTen_hluong_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles newTen_hluong.MouseClick
        If newTen_hluong.Focused Then ShowListPharm2()
    End Sub

    Private Sub frmNhapKho_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The floating list is placed in screen coordinates, so it is hidden whenever the form
        ' resizes or moves.
        If Not frmListPM Is Nothing Then frmListPM.Hide()
        TbControl.Visible = False
        If Me.WindowState = FormWindowState.Maximized Then 'nó đang maximized
            ' Maximize is replaced by a normal window with margins. On a 1920x1040 working area
            ' the window becomes 1905x955 at (5,5). Screens under 1080 wide, or a second maximize
            ' while sharpMe is "max", restore sizeMe and locMe instead.
            If sharpMe = "normal" AndAlso Not Screen.PrimaryScreen.WorkingArea.Width < 1080 Then 'bấm vào maximized
                ' Setting WindowState raises Resize again, but the state is then Normal, so the
                ' nested call skips this block.
                Me.WindowState = FormWindowState.Normal
                Me.Top = 5
                Me.Left = 5
                Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 15
                Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 85
                sharpMe = "max"
            Else
                Me.WindowState = FormWindowState.Normal
                Me.Size = sizeMe
                Me.Location = locMe
                sharpMe = "normal"
            End If
        End If
    End Sub


    Private Sub frmNhapKho_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        If Not frmListPM Is Nothing Then frmListPM.Hide()
    End Sub

    Private Sub txtTen_hluong_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTen_hluong.Validating
        ' Strips single quotes, double quotes and backslashes, so O'Brien becomes OBrien. The
        ' Validating handlers below do the same to their own fields.
        txtTen_hluong.Text = txtTen_hluong.Text.Replace("'", "").Replace("""", "").Replace("\", "")
    End Sub
    Private Sub txtThanhphan_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtThanhphan.Validating
        txtThanhphan.Text = txtThanhphan.Text.Replace("'", "").Replace("""", "").Replace("\", "")
    End Sub
    Private Sub txtSolo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSolo.Validating
        txtSolo.Text = txtSolo.Text.Replace("'", "").Replace("""", "").Replace("\", "")
    End Sub

    Private Sub newThanhphan_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newThanhphan.Validating
        newThanhphan.Text = newThanhphan.Text.Replace("'", "").Replace("""", "").Replace("\", "")
    End Sub
    Private Sub newDonvi_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newDonvi.Validating
        newDonvi.Text = newDonvi.Text.Replace("'", "").Replace("""", "").Replace("\", "")
    End Sub
    Private Sub newSolo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newSolo.Validating
        newSolo.Text = newSolo.Text.Replace("'", "").Replace("""", "").Replace("\", "")
    End Sub

    Private Sub showTool_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showTool.CheckedChanged

        ' Both branches store the same preference in db.ckBietDuoc. Only when a tool window is
        ' open does unchecking also hide it.
        If Not Application.OpenForms.OfType(Of BietDuocTool)().Any Then
            If showTool.Checked = False Then
                db.ckBietDuoc = "no"
            Else
                db.ckBietDuoc = "yes"
            End If
        Else
            If showTool.Checked = False Then
                If Not frmListPM Is Nothing Then frmListPM.Hide()
                db.ckBietDuoc = "no"
            Else
                db.ckBietDuoc = "yes"
            End If

        End If
    End Sub
#End Region

#Region "XOA THUOC BAT KY"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAllon.Click

        ' Users whose modex is above 1 are refused. Otherwise the tick column and the bulk-delete
        ' controls are shown.
        If My.Forms.Fenvaza.modex > 1 Then
            Dim showerr As New frmDialog("Chỉ có người dùng với quyền Administrator mới bật được chức năng này")
            Return
        End If

        Me.dgvDSthuoc.Columns("chon").Visible = True
        CheckBox1.Visible = True
        btnDelAll.Visible = True
        Label36.Visible = True
    End Sub

    Private Sub TabControl1_Deselected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TbControl.Deselected

        ' Both pages are disabled only while OnRun(True) is in effect, so leaving a tab during a
        ' bulk delete keeps the ticks and controls.
        If (Not TbControl.TabPages(0).Enabled And Not TbControl.TabPages(1).Enabled) Then Return

        If Me.dgvDSthuoc.Columns("chon").Visible = True Then Me.dgvDSthuoc.Columns("chon").Visible = False
        If CheckBox1.Visible = True Then CheckBox1.Visible = False
        If btnDelAll.Visible = True Then btnDelAll.Visible = False
        If Label36.Visible = True Then Label36.Visible = False
        CheckBox1.Checked = False
        If Me.dgvDSthuoc.RowCount = 0 Then Return
        For r As Integer = 0 To Me.dgvDSthuoc.RowCount - 1
            ' Clears every tick so a later bulk delete never acts on rows chosen before the user
            ' left the tab.
            Me.dgvDSthuoc.Rows(r).Cells("chon").Value = False
        Next
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If Me.dgvDSthuoc.RowCount = 0 Then Return
        For r As Integer = 0 To Me.dgvDSthuoc.RowCount - 1
            ' Applies the master box to every grid row. The count label is refreshed only on tab
            ' index 3.
            Me.dgvDSthuoc.Rows(r).Cells("chon").Value = CheckBox1.Checked
        Next
        If TbControl.SelectedIndex = 3 Then ShowSelected() 'chi hien thi khi tab la tab xoa
    End Sub

    Private Sub btnDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAll.Click
        ' During a run this button acts as cancel: clearing runXoa makes runApp stop before its
        ' next row.
        If runXoa = True Then runXoa = False : Return
        If Not CheckConnect() Then reconnect(True) 'dam bao ket noi
        Wlog.user_log = My.Forms.Fenvaza.userx
        ' Turns off the cross-thread check so runApp, on the worker thread, can set control
        ' properties directly.
        Control.CheckForIllegalCrossThreadCalls = False
        Dim t As New System.Threading.Thread(AddressOf runApp)
        Dim checked As Integer = 0
        If Me.dgvDSthuoc.RowCount = 0 Then Return

        If listThuocXoa.Count > 0 Then listThuocXoa.Clear()

        For r As Integer = 0 To Me.dgvDSthuoc.RowCount - 1
            ' A ticked check cell holds True, and CInt(True) is -1. Unticked or empty cells give
            ' 0.
            If CInt(Me.dgvDSthuoc.Rows(r).Cells("chon").Value) = -1 Then
                checked = checked + 1
                listThuocXoa.Add(Me.dgvDSthuoc.Rows(r).Cells("mathuoc").Value.ToString)
            End If
        Next

        If checked = 0 Then
            Dim showerr As New frmDialog("Chưa có dòng nào được chọn!!!")
            Return
        End If


        Dim check2 As New CheckPass("Hãy nhập mật khẩu của bạn trước khi thực hiện xóa hàng loạt")
        ' CheckPass reports its result through the shared checktrue field. The thread starts only
        ' after a correct password, with the form locked by OnRun.
        If CheckPass.checktrue = False Then Return
        t.IsBackground = True
        ProgressBar1.Value = 0
        OnRun(True)
        t.Start()

    End Sub

    Private Sub runApp()
        Dim cont As Integer
        ' Waits until _onlyOneConnect is 0, then takes it by setting it to 1. It is released after
        ' the loop.
        Do While True
            btnDelAll.Enabled = False
            If _onlyOneConnect = 0 Then Exit Do
        Loop
        ' Enabled again so the user can cancel while rows are processed.
        btnDelAll.Enabled = True
        _onlyOneConnect = 1
        runXoa = True
        ErrManagement.Err = ""
        ' The bar's Value is set to the zero-based index, so the maximum is count minus 1. With 3
        ' codes the values are 0, 1 and 2.
        ProgressBar1.Maximum = listThuocXoa.Count - 1
        Dim runOk As Boolean = True
        ' The text of the group table name after its first 11 characters is written, as an
        ' integer, to the log's db column. Empty text becomes 0.
        Dim xnhom1 As String = dsnhomthuoc.Substring(11)
        For i As Integer = 0 To listThuocXoa.Count - 1
            If runXoa = False Then Exit For
            Dim daban As String
            Try
                ' Declared as Object so the late-bound calls work with whatever command type the
                ' connection creates. The database is queried again because another user may
                ' already have deleted the row.
                Dim findCmd As Object = cmd.Connection.CreateCommand()
                findCmd.CommandText = "Select mathuoc, daban from " & dsthuoc_kho & " Where mathuoc = ? and del is null"
                findCmd.Parameters.AddWithValue("@mathuoc", listThuocXoa(i))
                dtreader = findCmd.ExecuteReader
                ' A missing or already deleted row is skipped, and runOk makes the local table
                ' reload afterwards.
                If dtreader.Read Then
                    daban = dtreader(1).ToString
                Else
                    If Not dtreader Is Nothing Then dtreader.Close()
                    runOk = False
                    Continue For
                End If
                dtreader.Close()

                Dim foundRow As DataRow = dtSet.Tables("Dsthuoc_kho").Rows.Find(listThuocXoa(i))

                If xnhom1 = "" Then xnhom1 = "0"
                ' Only the timestamp is built into the SQL. The four ? values are added below in
                ' the same order: code, name, lot, user.
                Wlog.sqllog1 = "INSERT INTO WriteLog(date_change, code, name, lot, method, user_do, db) VALUES('" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',?,?,?,0,?," & CInt(xnhom1) & ")"
                Dim logCmd As Object = cmd.Connection.CreateCommand()
                logCmd.CommandText = Wlog.sqllog1
                logCmd.Parameters.AddWithValue("@code", foundRow("mathuoc").ToString)
                logCmd.Parameters.AddWithValue("@name", foundRow("ten_hluong").ToString)
                logCmd.Parameters.AddWithValue("@lot", foundRow("solo").ToString)
                logCmd.Parameters.AddWithValue("@user_do", Wlog.user_log)

                ' Rows with no daban value are removed. Otherwise the row is kept, marked del=1
                ' and given soluong 0.
                If daban = "" Then
                    foundRow.Delete()
                Else
                    foundRow("del") = 1
                    foundRow("soluong") = 0
                End If


                ' The log row is written only after the table update succeeds, so a failed update
                ' leaves no log entry for that row.
                adapter2.Update(dtSet, "Dsthuoc_kho")
                logCmd.ExecuteNonQuery()
                Me.ProgressBar1.Value = i
                cont = i + 1

            Catch ex As Exception

                ' Any error stops the loop, and the message is shown after the UI is unlocked.
                ErrManagement.Err = ex.Message
                Exit For
            End Try

        Next i

        If runOk = False Then
            ' Reloads Dsthuoc_kho from the database so it matches rows other users changed.
            dtSet.Tables("Dsthuoc_kho").Clear()
            adapter2.Fill(dtSet, "Dsthuoc_kho")
        End If

        _onlyOneConnect = 0

        If dgvDSthuoc.DataSource Is Nothing Then Me.dgvDSthuoc.DataSource = dtViewKho
        OnRun(False)
        runXoa = False

        If Not ErrManagement.Err = "" Then
            MessageBox.Show("ERROR: Lỗi xóa dữ liệu, qúa trình xóa chưa hoàn thành!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf runOk Then
            Dim showmess As New frmDialog("Đã xóa " & cont.ToString & " dòng dữ liệu thuốc/vật tư")
        Else
            Dim showmess As New frmDialog("Đã xóa " & cont.ToString & " dòng dữ liệu thuốc/vật tư, một số do người dùng khác cùng xóa")
        End If
        NurseWarning.command_to_close = True
    End Sub

    ''' <summary>
    ''' True locks every control except btnDelAll, which becomes the cancel button. False unlocks
    ''' them, restores the button, returns to tabXoa and clears the master tick. Disabling pages 0
    ''' and 1 is the marker that TabControl1_Deselected checks.
    ''' </summary>
    Private Sub OnRun(ByVal bool As Boolean)
        ProgressBar1.Visible = bool
        treeNhomThuoc.Enabled = Not bool
        Panel1.Enabled = Not bool
        Button1.Enabled = Not bool
        btnUpDown.Enabled = Not bool
        dgvDSthuoc.Enabled = Not bool
        cmdXoa.Enabled = Not bool
        btnDelAllon.Enabled = Not bool
        If bool = True Then
            btnDelAll.Text = "Click để hủy tiến trình"
            btnDelAll.ForeColor = Color.Blue
        Else
            btnDelAll.Text = "Xóa các dòng được tick chọn"
            btnDelAll.ForeColor = Color.Red
            TbControl.SelectedTab = tabXoa
            CheckBox1.Checked = False
        End If

        TbControl.TabPages(0).Enabled = Not bool
        TbControl.TabPages(1).Enabled = Not bool
        TabControl1.Enabled = Not bool
        meOn = bool
    End Sub

    Private Sub frmNhapKho_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While a delete or transfer is running, closing needs confirmation. Answering no cancels
        ' the close.
        If runXoa = True Then
            Dim showerr As New frmDialog("Vẫn chưa hoàn thành tiến trình xóa, bạn vẫn muốn đóng cửa sổ?", True)
            If frmDialog.ynValue = False Then
                e.Cancel = True
            End If
        End If
        If runChuyen = True Then
            Dim showerr As New frmDialog("Vẫn chưa hoàn thành tiến trình chuyển, bạn vẫn muốn đóng cửa sổ?", True)
            If frmDialog.ynValue = False Then
                e.Cancel = True
            End If
        End If

        ' This update runs through the Loading form whether or not the close was cancelled above.
        If ExtendFunction.Opt.level_ext1 Then
            Dim ErrForm As New Loading
            ErrForm.Command = "capnhatkho_thucong2"
            ErrForm.RunLoadModal()

            If catchException() = True Then
                Return
            End If
        End If


    End Sub
#End Region

    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TbControl.Selected
        ' The floating list is hidden on every tab except index 1.
        If Not TbControl.SelectedIndex = 1 Then '' xu ly them
            If Not frmListPM Is Nothing Then frmListPM.Hide()
        End If


        ' Tab 3 shows the tick column and master box. The delete button still needs btnDelAllon.
        If TbControl.SelectedIndex = 3 Then
            Me.dgvDSthuoc.Columns("chon").Visible = True
            CheckBox1.Visible = True
        End If


    End Sub

    Private Sub dgvDSthuoc_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvDSthuoc.DataError
        ' Suppresses the grid's default error dialog for cell values it cannot display.
        e.Cancel = True
    End Sub

    Private Sub txtDonvi_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDonvi.Validating
        txtDonvi.Text = txtDonvi.Text.Replace("'", "").Replace("""", "").Replace("\", "")
    End Sub

    Private Sub rdbMa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbMa.CheckedChanged
        ' Switches only the displayed column, keeping mathuoc as the value so showMedicine still
        ' gets a code. The choice is stored in db.choose.
        If rdbMa.Checked = True Then
            ListBox1.DisplayMember = "mathuoc"
            ListBox1.ValueMember = "mathuoc"
            db.choose = "code"
        Else
            ListBox1.DisplayMember = "ten_hluong"
            ListBox1.ValueMember = "mathuoc"
            db.choose = "name"
        End If
    End Sub

    Private Sub ShowSelected()
        numOfCheck = 0
        For i As Integer = 0 To dgvDSthuoc.RowCount - 1
            If CInt(dgvDSthuoc.Rows(i).Cells("chon").Value) = -1 Then numOfCheck = numOfCheck + 1
        Next
        ' Every "0" in the Tag text is replaced by the count. With the Tag "Đã chọn 0" and 12
        ' ticks, it becomes "Đã chọn 12", followed by the group label.
        lbChonText.Text = lbChonText.Tag.ToString.Replace("0", numOfCheck.ToString) & " từ nhóm " & lbThuocVT.Text

    End Sub

End Class
