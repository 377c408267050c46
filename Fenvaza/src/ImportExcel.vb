' Loads the first worksheet of a chosen Excel workbook through Office Interop into the DtsImport
' table tblImport, checks every row, and hands the accepted rows to SavingImport for storage.
' After Load, the form's timers run in sequence: Timer0 runs the load_check_excel step, then
' Timer1 fetches the existing codes (tblMathuoc) and groups (tblNhomthuoc) that InsertMathuoc and
' CheckDATA look up. btnLoad starts two threads: runApp fills tblImport cell by cell through
' ImportRow, and Observe mirrors its progress. btnCheck reruns the checks in CheckDATA, marks rows
' Good, Bad or as group headings, and locks the grid when all rows pass; btnToData then saves.
' Errors are kept in errMessage by column slot and by the row value c; the loader and CheckDATA
' write them and the grid click handler reads them.
Imports System.IO
Imports System.Globalization.CultureInfo
Imports System.Globalization.DateTimeFormatInfo
Imports Microsoft.Office.Interop


Public Class ImportExcel
    ''' <summary>
    ''' Row being built by runApp. ImportRow writes into it without taking it as a parameter, so
    ''' NewRow must be assigned here before the column loop calls ImportRow.
    ''' </summary>
    Dim r As DataRow
    ''' <summary>
    ''' Trimmed ten_hluong values of rows already processed in the current pass. runApp and
    ''' CheckDATA both clear and refill it, so a name found here marks a possible duplicate.
    ''' </summary>
    Private lstMathuoc As New List(Of String)
    ''' <summary>
    ''' Keys made of a row's code followed directly by its trimmed solo, with no separator. When
    ''' both the name and this key repeat, the row is a duplicate.
    ''' </summary>
    Private lstMathuoc2 As New List(Of String)
    ''' <summary>
    ''' Codes actually assigned to earlier rows, including suffixed ones such as a code plus "-0".
    ''' It is used to pick the next free suffix.
    ''' </summary>
    Private lstMathuoc3 As New List(Of String)
    ''' <summary>
    ''' Error texts indexed by (slot, row). Slot 0 holds duplicates, 1 name, 4 unit, 5 soluong, 6
    ''' handung, 7 giagoc and 8 dongia; the row index is the row's c value, which is the sheet row
    ''' minus 1. Only the last dimension can be grown with ReDim Preserve, which is why runApp
    ''' extends the second one.
    ''' </summary>
    Dim errMessage(9, 1) As String
    ''' <summary>
    ''' Count of cells read by runApp; Observe copies it into ProgressBar1.
    ''' </summary>
    Dim pbar As Integer = 0 'Progress Bar 1
    ''' <summary>
    ''' Cleared by CheckDATA when a row's nhom is not numeric; otherwise it stays True.
    ''' </summary>
    Dim grouped As Boolean
    ''' <summary>
    ''' Number of rows that passed every check in the last CheckDATA run. It is compared with the
    ''' row count to decide whether saving is allowed.
    ''' </summary>
    Dim countValid As Long 'Progress Bar 2
    ''' <summary>
    ''' Set by runApp when reading fails, so that Observe leaves its loop instead of waiting for the
    ''' bar to fill.
    ''' </summary>
    Dim xlsErr As Boolean = False 'Thread excel run fail
    ''' <summary>
    ''' True while runApp holds Excel objects; FormClosing cancels closing while it is set.
    ''' </summary>
    Dim noclose As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Data adapter chosen in Timer1 from db.typeDB (OleDb or MySql). It is typed Object, so
    ''' SelectCommand and Fill in commissionLoadNhapExcel bind late to whichever class it holds.
    ''' </summary>
    Friend Shared adapterx As Object = New Object

    ''' <summary>
    ''' Starts a new read of txtfile. A reload after a check (Panel1 enabled) asks first, because it
    ''' discards edits; the answer is read from the shared frmDialog.ynValue right after the dialog
    ''' is constructed. The grid shows the placeholder tblImport1 while reading. Both threads are
    ''' background threads, so they do not keep the process alive.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        If txtfile.Text = "" Then
            Exit Sub
        Else
            If DGView.RowCount > 0 And Panel1.Enabled Then
                Dim confirm As New frmDialog("Nếu nạp lại file, những dữ liệu vừa thay đổi bên trên sẽ không còn. Bạn vẫn muốn nạp lại?", True)
                If frmDialog.ynValue = False Then
                    Exit Sub
                Else
                    Panel1.Enabled = False
                End If
            End If
            btnNogroup.Visible = False
            lbNogroup.Visible = False
            Dim vff As New FileInfo(txtfile.Text)
            If vff.Exists = False Then
                Dim kt As New frmDialog("File Excel vừa chọn không tồn tại, hãy kiểm tra lại!")
                Exit Sub
            End If
            Freeze(True)
            DGView.DataSource = Nothing
            ProgressBar1.Value = 0
            pbar = 0
            ProgressBar2.Value = 0
            lbTT.Text = "0/0"
            DGView.Enabled = False

            DGView.Columns("status").Visible = False
            DGView.DataSource = DtsImport.Tables("tblImport1")
            ' Cleared before the threads start, so a failure from an earlier read does not end
            ' Observe at once.
            xlsErr = False
            ' runApp and Observe read the controls from their threads and change them on the form's
            ' (Invoke): under Mono, changes from their threads break the drawing.
            Control.CheckForIllegalCrossThreadCalls = False
            Dim t2 As New Threading.Thread(AddressOf runApp)
            Dim t1 As New Threading.Thread(AddressOf Observe)
            t2.IsBackground = True
            t1.IsBackground = True
            t2.Start()
            t1.Start()
        End If
    End Sub

    Private Sub Freeze(ByVal val As Boolean)
        ' temp is the negation of val: Freeze(True) disables both panels and the grid, and
        ' Freeze(False) enables them.
        Dim temp As Boolean = val = False
        Panel1.Enabled = temp
        Panel2.Enabled = temp
        DGView.Enabled = temp
    End Sub

    ''' <summary>
    ''' Polls pbar without pausing and pushes changed values to ProgressBar1. It stops when the bar
    ''' reaches its Maximum, which runApp sets to rows times columns, or when xlsErr is raised.
    ''' </summary>
    Private Sub Observe()
        While ProgressBar1.Value < ProgressBar1.Maximum
            If xlsErr = True Then
                Exit Sub
            End If
            ' Mono's controls may not be drawn from another thread: a changed value is set on the form's.
            If ProgressBar1.Value <> pbar Then ProgressBar1.Invoke(New MethodInvoker(Sub() ProgressBar1.Value = pbar))
        End While
    End Sub

    ''' <summary>
    ''' Per sheet row (index = sheet row minus 1), the number of blank cells among soluong, giagoc
    ''' and dongia. A value of 3, together with blank thanhphan, solo, donvi and handung, marks the
    ''' row as a group heading.
    ''' </summary>
    Private special0() As Integer

    ''' <summary>
    ''' Reads the sheet on a worker thread. For each sheet row, r is created, filled column by
    ''' column by ImportRow, given a code by InsertMathuoc and the duplicate rules, then added to
    ''' tblImport. UI changes go through Invoke, and the Excel objects are released at L0 on both
    ''' success and failure.
    ''' </summary>
    Private Sub runApp()
        noclose = True
        ' Parsing and formatting in ImportRow (IsNumeric, IsDate, CDate, Format) follow this
        ' thread's culture, so en-US fixes the decimal and thousands separators whatever the
        ' machine setting.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Dim rg As Excel.Range
        Dim wb As Excel.Workbook
        Dim wsSheet As Excel.Worksheet
        Dim pheptru, pheptru2 As Integer
        Dim levelx As Integer
        Dim xlsApp As New Excel.ApplicationClass
        ' levelx is the number of columns read: 8, or 12 when the extra fields of Opt.level_ext1
        ' are on.
        If Opt.level_ext1 = False Then levelx = 8 Else levelx = 12
        Try
            wb = xlsApp.Workbooks.Open(txtfile.Text)
            wsSheet = wb.Sheets.Item(1)
            rg = wsSheet.UsedRange
            ' Row 1 is the heading line, so hang counts data rows only. With a UsedRange of 51
            ' rows and 8 columns, the bar maximum is 50 × 8 = 400, which matches one pbar step per
            ' cell read.
            Dim hang As Integer = rg.Rows.Count - 1
            Invoke(Sub() ProgressBar1.Maximum = hang * levelx)

            lstMathuoc.Clear()
            lstMathuoc2.Clear()
            lstMathuoc3.Clear()
            If Not DtsImport.Tables("tblImport") Is Nothing Then
                DtsImport.Tables("tblImport").Clear()
            End If
            ' Cells are addressed relative to UsedRange, so the sheet data is expected to start at
            ' A1 for column 1 to be ten_hluong.
            For hg As Integer = 2 To rg.Rows.Count
                ' special0 grows to index hg - 1 and starts at 0 before ImportRow counts blank
                ' numbers into it.
                ReDim Preserve special0(hg - 1)
                special0(hg - 1) = 0
                r = DtsImport.Tables("tblImport").NewRow
                For cl As Integer = 1 To levelx
                    pbar += 1
                    Dim o As Excel.Range
                    o = CType(rg.Cells(hg, cl), Excel.Range)
                    ImportRow(cl, hg, o)
                Next
                InsertMathuoc(hg, r)
                Dim mathuoc As String = r("mathuoc").ToString
                Dim tmp As String = ""
                Dim tempCheckExist As String = r("ten_hluong").ToString.Trim
                Dim tempCheckExist2 As String = r("solo").ToString.Trim
                ' Widening the row dimension to hg makes index hg available for the next sheet
                ' row, whose ImportRow calls write errMessage(x, hg) before reaching this line.
                ' The initial bound of 1 covers the first data row (hg = 2).
                ReDim Preserve errMessage(errMessage.GetUpperBound(0), hg)
                ' If the same name was seen before, a repeat of code plus lot is a duplicate;
                ' otherwise the row is another lot of that item and gets the first unused suffix
                ' -0 to -100 on its code. A new name whose code is already taken also gets a
                ' suffix. Example: a second row with the same name as a row coded X but another
                ' lot becomes X-0, and a third becomes X-1.
                If lstMathuoc.IndexOf(tempCheckExist) >= 0 Then
                    If lstMathuoc2.IndexOf(mathuoc & tempCheckExist2) >= 0 Then
                        errMessage(0, hg - 1) = "Tên, hàm lượng cùng số lô bị trùng lặp với dòng khác"
                        r("status") = "Bad"
                    Else
                        For pheptru = 0 To 100
                            If lstMathuoc3.IndexOf(mathuoc & "-" & pheptru.ToString) < 0 Then
                                tmp = mathuoc & "-" & pheptru.ToString
                                Exit For
                            End If
                        Next
                    End If
                Else
                    If lstMathuoc3.IndexOf(mathuoc) >= 0 Then
                        For pheptru2 = 0 To 100
                            If lstMathuoc3.IndexOf(mathuoc & "-" & pheptru2.ToString) < 0 Then
                                tmp = mathuoc & "-" & pheptru2.ToString
                                Exit For
                            End If
                        Next
                    End If
                End If
                ' Rows without a name are not recorded and keep the empty code from InsertMathuoc.
                If tempCheckExist <> "" Then
                    lstMathuoc.Add(tempCheckExist)
                    lstMathuoc2.Add(mathuoc & tempCheckExist2)
                    If tmp = "" Then
                        lstMathuoc3.Add(mathuoc)
                        r("mathuoc") = mathuoc
                    Else
                        lstMathuoc3.Add(tmp)
                        r("mathuoc") = tmp
                    End If
                End If
                ' The group is reset to none; CheckDATA later assigns groups from heading rows.
                r("nhom_") = ""
                r("nhom") = "0"
                ' c ties the row to its errMessage column and becomes the table's primary key. It
                ' is unique because each sheet row is read once.
                r("c") = hg - 1
                ' A row whose only possible content is the name is a group heading. Its numbers
                ' are cleared and its code is set to the marker ------>, which CheckDATA,
                ' btnApply, btnNogroup and btnToData look for.
                If r("thanhphan").ToString.Trim = "" And r("solo").ToString.Trim = "" And r("donvi").ToString.Trim = "" And r("handung").ToString.Trim = "" And special0(hg - 1) = 3 Then
                    r("soluong") = DBNull.Value
                    r("giagoc") = DBNull.Value
                    r("dongia") = DBNull.Value
                    r("mathuoc") = "------>"
                End If
                DtsImport.Tables("tblImport").Rows.Add(r)
            Next
            DtsImport.Tables("tblImport").PrimaryKey = New DataColumn() {DtsImport.Tables("tblImport").Columns("c")}
        Catch ex As Exception
            ' On failure, xlsErr stops the progress thread, the message is shown on the UI thread,
            ' and control jumps past the grid binding to the cleanup at L0.
            Console.WriteLine(ex.Message & vbCrLf + ex.ToString)
            xlsErr = True
            Invoke(Sub() MessageBox.Show(ex.Message, "Lỗi nạp file Excel", MessageBoxButtons.OK, MessageBoxIcon.Error))
            GoTo L0
        End Try
        ' Binds the finished table on the UI thread and unlocks editing. lbTT shows 0 out of the
        ' row count until a check runs.
        Invoke(Sub()
                   If DGView.Columns("mathuoc") IsNot Nothing Then DGView.Columns("mathuoc").Visible = True
                   If DGView.Columns("nhom_") IsNot Nothing Then DGView.Columns("nhom_").Visible = True
                   DGView.AutoGenerateColumns = False
                   DGView.DataSource = DtsImport.Tables("tblImport")
                   btnCheck.Enabled = True
                   CheckAll.Checked = False
                   DGView.Enabled = True
                   DGView.ReadOnly = False
                   lbTT.Visible = True
                   lbTT.Text = "0/" & DGView.RowCount
                   btnKhoa.Visible = False
               End Sub)
' Cleanup shared by both paths. The workbook is closed and Excel quit before the COM wrappers are
' released, so the Excel process can end. noclose is cleared last, so the form can close only
' after this.
L0:
        If wb IsNot Nothing Then wb.Close()
        xlsApp.Quit()
        releaseObject(xlsApp)
        releaseObject(wb)
        If wsSheet IsNot Nothing Then releaseObject(wsSheet)
        If rg IsNot Nothing Then releaseObject(rg)
        Invoke(Sub() Freeze(False))
        noclose = False
    End Sub

    ''' <summary>
    ''' Releases one COM wrapper. Any exception from the release is swallowed, and a full garbage
    ''' collection runs after each call.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Copies one cell into the shared row r by column number cC (1 to 12), then validates the
    ''' copied text s for that column. Failures write messages to errMessage(slot, cR - 1) and set
    ''' status Bad; cR is the sheet row.
    ''' </summary>
    Private Sub ImportRow(ByVal cC As Integer, ByVal cR As Integer, ByVal o As Excel.Range)
        Dim s As String = ""
        Dim dte As String
        If cC = 1 Then
            r("ten_hluong") = o.Value()
            s = o.Value()
        End If
        If cC = 2 Then
            r("thanhphan") = o.Value()
            s = o.Value()
        End If
        If cC = 3 Then
            r("solo") = o.Value()
            s = o.Value()
        End If
        If cC = 4 Then
            r("donvi") = o.Value()
            s = o.Value()
        End If
        If cC = 5 Then
            s = o.Value()
            ' Numeric quantity text is passed through ExExcel.XoaDau and formatted with N0. Other
            ' text is stored unchanged so that the check below can flag it.
            If IsNumeric(s) = True Then
                r("soluong") = Format(ExExcel.XoaDau(s), "N0")
            Else
                r("soluong") = s
            End If
        End If
        If cC = 6 Then
            dte = o.Value()
            ' An empty or missing date cell becomes a single space, which IsDate rejects, so the
            ' check below marks it. A recognised date is stored as text in year-month-day order.
            If dte = "" Then dte = " "
            If IsDate(dte) = True Then
                dte = Format(CDate(dte), "yyyy-MM-dd")
            End If
            r("handung") = dte
            s = dte
        End If
        If cC = 7 Then
            s = o.Value()
            If IsNumeric(s) = True Then
                r("giagoc") = Format(ExExcel.XoaDau(s), "N0")
            Else
                r("giagoc") = s
            End If
        End If
        If cC = 8 Then
            s = o.Value()
            If IsNumeric(s) = True Then
                r("dongia") = Format(ExExcel.XoaDau(s), "N0")
            Else
                r("dongia") = s
            End If
        End If
        ' Columns 9 to 12 are read only in the extended layout, matching levelx in runApp.
        If Opt.level_ext1 = True Then
            If cC = 9 Then
                r("quycach") = o.Value()
                s = o.Value()
            End If
            If cC = 10 Then
                r("sodangky") = o.Value()
                s = o.Value()
            End If
            If cC = 11 Then
                r("nhacungcap") = o.Value()
                s = o.Value()
            End If
            If cC = 12 Then
                r("nhasanxuat") = o.Value()
                s = o.Value()
            End If
        End If
        ' An empty cell gives Nothing, which is treated as empty text for the checks.
        If s Is Nothing Then s = ""
        Select Case cC
            Case 1
                If s.Trim = "" Then
                    errMessage(1, cR - 1) = "'Tên, hàm lượng' không được để trống"
                    r("status") = "Bad"
                Else

                End If
            ' thanhphan and solo have no check of their own.
            Case 2

            Case 3

            Case 4
                If s.Trim = "" Then
                    errMessage(4, cR - 1) = "Cột đơn vị không được để trống"
                    r("status") = "Bad"
                Else

                End If
            ' A blank number is counted in special0 and stored as 0, so it passes; runApp treats
            ' the row as a heading only when all three numbers are blank. The checks use the raw
            ' cell text s, not the formatted value, and CLng catches negatives, so -5 marks the
            ' row Bad.
            Case 5
                If s.Trim = "" Then
                    If s.Trim = "" Then
                        special0(cR - 1) += 1
                    End If
                    r("soluong") = "0"
                    s = "0"
                End If
                If IsNumeric(s) = False Then
                    errMessage(5, cR - 1) = "Cột số lượng phải nhập chữ số"
                    r("status") = "Bad"
                Else
                    If CLng(s) < 0 Then
                        errMessage(5, cR - 1) = "Cột số lượng không được nhỏ hơn 0"
                        r("status") = "Bad"
                    End If
                End If
            Case 6
                If IsDate(s) = False Then
                    errMessage(6, cR - 1) = "Cột hạn dùng không đúng, kiểm tra lại định dạng ngày tháng"
                    r("status") = "Bad"
                Else

                End If
            ' Same rule as soluong, applied to giagoc in slot 7.
            Case 7
                If s.Trim = "" Then
                    If s.Trim = "" Then
                        special0(cR - 1) += 1
                    End If
                    r("giagoc") = "0"
                    s = "0"
                End If
                If IsNumeric(s) = False Then
                    errMessage(7, cR - 1) = "Cột giá gốc phải nhập chữ số"
                    r("status") = "Bad"
                Else
                    If CLng(s) < 0 Then
                        errMessage(7, cR - 1) = "Cột giá mua không được nhỏ hơn 0"
                        r("status") = "Bad"
                    End If
                End If
            ' Same rule again, applied to dongia in slot 8.
            Case 8
                If s.Trim = "" Then
                    If s.Trim = "" Then
                        special0(cR - 1) += 1
                    End If
                    r("dongia") = "0"
                    s = "0"
                End If
                If IsNumeric(s) = False Then
                    errMessage(8, cR - 1) = "Cột giá bán phải nhập chữ số"
                    r("status") = "Bad"
                Else
                    If CLng(s) < 0 Then
                        errMessage(8, cR - 1) = "Cột giá bán không được nhỏ hơn 0"
                        r("status") = "Bad"
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Derives a code of at most ten characters from ten_hluong and makes it differ from every code
    ''' in tblMathuoc. Rows.Find needs the primary key that Timer1 sets on that table. Clashes with
    ''' other imported rows are not handled here; callers add suffixes through lstMathuoc3.
    ''' </summary>
    Private Sub InsertMathuoc(ByVal rIndex As Integer, ByVal rrr As DataRow)
        'Ham nay chi de tao ma chung cho cac dong co mathuoc chua duoc sinh
        If rrr("ten_hluong").ToString = "" Then
            rrr("mathuoc") = ""
            Exit Sub
        End If
        Dim nLove As New RemoveUnicode
        Dim rslt As String
        Dim r1 As DataRow
        ' Quotes and backslashes are dropped and the text goes through RemoveUnicode.Remove.
        ' Spaces and parentheses are then removed and the first ten characters are upper-cased, so
        ' a 16-character result keeps characters 1 to 10.
        rslt = rrr("ten_hluong").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
        rslt = nLove.Remove(rslt)
        rslt = rslt.Replace(" ", "").Replace("(", "").Replace(")", "")
        If rslt.Length > 10 Then rslt = rslt.Substring(0, 10).ToUpper Else rslt = rslt.ToUpper
        rrr("mathuoc") = rslt
        ' Find returns Nothing for a missing key, and IndexOf(Nothing) is -1, so this branch runs
        ' only when the code already exists.
        r1 = DtsImport.Tables("tblMathuoc").Rows.Find(rslt)
        If DtsImport.Tables("tblMathuoc").Rows.IndexOf(r1) >= 0 Then
            Dim s1, s2 As String
            If rslt.Length > 9 Then
                s1 = rslt.Substring(0, 9)
            Else
                s1 = rslt
            End If
            If rslt.Length > 8 Then
                s2 = rslt.Substring(0, 8)
            Else
                s2 = rslt
            End If
            ' Tries a one-digit suffix on the first nine characters, then a two-digit suffix on
            ' the first eight, so the length stays at ten. For an existing ABCDEFGHIJ it tries
            ' ABCDEFGHI0 to ABCDEFGHI9, then ABCDEFGH10 to ABCDEFGH99.
            For i As Integer = 0 To 99
                If i < 10 Then
                    r1 = DtsImport.Tables("tblMathuoc").Rows.Find(s1 & i.ToString)
                    If DtsImport.Tables("tblMathuoc").Rows.IndexOf(r1) = -1 Then
                        rslt = s1 & i.ToString
                        GoTo L0
                    End If
                Else
                    r1 = DtsImport.Tables("tblMathuoc").Rows.Find(s2 & i.ToString)
                    If DtsImport.Tables("tblMathuoc").Rows.IndexOf(r1) = -1 Then
                        rslt = s2 & i.ToString
                        GoTo L0
                    End If
                End If
            Next
            ' When all 100 variants exist, the name is cleared. The row then fails the empty-name
            ' check and is not recorded in the duplicate lists.
            rrr("ten_hluong") = "" 'Bat buoc khong trung
            Exit Sub
L0:
            rrr("mathuoc") = rslt
        End If
    End Sub

    '----------Grid Handle---------

    Private Sub DGView_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGView.CellContentClick
        ' Only the status button of a row reacts (a header click comes with row -1). For other rows,
        ' the errMessage entries stored under the row's "c" value are listed.
        Dim colName As String = DGView.Columns(e.ColumnIndex).Name
        If colName <> "status" Or e.RowIndex < 0 Then Exit Sub
        ' Heading rows do nothing. A heading whose group was not found gets an explanation instead
        ' of an error list.
        If DGView.Rows(e.RowIndex).Cells("status").Value = "Nhóm" Then
            'nothing
        ElseIf DGView.Rows(e.RowIndex).Cells("status").Value = "Bad" And DGView.Rows(e.RowIndex).Cells("mathuoc").Value = "------>" Then
            MessageBox.Show("Không tìm thấy nhóm '" & DGView.Rows(e.RowIndex).Cells("ten_hluong").Value & "' trong kho, hãy tạo nhóm này trước.", "Dòng dữ liệu", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim strx As String = ""
            ' Collects the messages of slots 0 to 8 stored under this row's c value; the slot
            ' numbers follow the column order.
            For IndexDGV As Integer = 0 To 8
                If Not errMessage(IndexDGV, CInt(DGView.Rows(e.RowIndex).Cells("c").Value)) Is Nothing Or errMessage(IndexDGV, CInt(DGView.Rows(e.RowIndex).Cells("c").Value)) <> "" Then
                    If errMessage(IndexDGV, CInt(DGView.Rows(e.RowIndex).Cells("c").Value)).ToString <> "" Then
                        strx &= errMessage(IndexDGV, CInt(DGView.Rows(e.RowIndex).Cells("c").Value)) & vbCrLf
                    End If
                End If
            Next
            ' For a duplicate, selects the grid row that SwitchCol's IndexOf returns for this
            ' row's ten_hluong. The table row is read at the grid index, so this expects the grid
            ' to be unsorted.
            If errMessage(0, CInt(DtsImport.Tables("tblImport").Rows(e.RowIndex)("c"))) <> "" Then
                Dim sCol As New SwitchCol(DtsImport.Tables("tblImport"), 1)
                Dim snam As String = DGView.Rows(e.RowIndex).Cells("ten_hluong").Value.ToString
                Dim index As Integer = sCol.IndexOf(snam)
                DGView.Rows(index).Selected = True
            End If

            If strx = "" Then strx = "Đúng định dạng dữ liệu!"
            MessageBox.Show(strx, "Dòng dữ liệu", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub DGView_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DGView.RowPostPaint
        ' Bad rows are tinted pink as a whole, Good rows only in the status cell, and heading rows
        ' aquamarine.
        If DGView.Rows(e.RowIndex).Cells("status").Value = "Bad" Then
            DGView.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Pink
        ElseIf DGView.Rows(e.RowIndex).Cells("status").Value = "Good" Then
            DGView.Rows(e.RowIndex).Cells("status").Style.BackColor = Color.Blue
        ElseIf DGView.Rows(e.RowIndex).Cells("status").Value = "Nhóm" Or DGView.Rows(e.RowIndex).Cells("status").Value = "Nhóm*" Then
            DGView.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Aquamarine
        End If
    End Sub

    Private Sub Timer0_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer0.Tick
        ' One-shot: the timer is stopped first, so the tick runs once after Load. catchException
        ' waits for the Loading run to finish; on error the form closes, otherwise Timer1 goes on
        ' to load the data.
        Timer0.Enabled = False
        Dim loader As New Loading
        loader.Command = "load_check_excel"
        loader.RunLoadModal()
        If catchException() Then
            Me.Close()
        Else
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs under Loading for load_check_excel. Creating and releasing an Excel application checks
    ''' that Excel automation works, and a failure sets Loading.runErr with a message. For an oledb
    ''' database it widens thongtin and ten_hluong to TEXT(100) once each, records this in db.fix(4)
    ''' and db.fix(5), and saves db to config.bin when either changed.
    ''' </summary>
    Friend Sub commissionCheckXLS()
        Dim fixedThongtin As Boolean = False
        Dim fixedTenHluong As Boolean = False
        Try
            Dim ExclApp As New Excel.ApplicationClass
            releaseObject(ExclApp)
            If db.fix(4) = False And db.typeDB = "oledb" Then
                ' Sets the upper bound of db.fix to 5 so index 5 exists before it is read below;
                ' Preserve keeps the earlier flags.
                ReDim Preserve db.fix(5)
                cmd.CommandText = "ALTER TABLE " & dsthuoc_kho & " ALTER COLUMN `thongtin` TEXT(100)"
                cmd.ExecuteNonQuery()
                db.fix(4) = True
                fixedThongtin = True
            End If
        Catch ex As Exception
            Loading.runErr = True
            ' The Excel probe and the first column change share this Try, so a missing Excel also
            ' skips that change.
            Err = "Máy bạn cần cài Excel 2007 hoặc bản cao hơn nếu muốn dùng chức năng này"
        End Try
        Try
            If db.fix(5) = False And db.typeDB = "oledb" Then
                cmd.CommandText = "ALTER TABLE " & dsthuoc_kho & " ALTER COLUMN `ten_hluong` TEXT(100)"
                cmd.ExecuteNonQuery()
                db.fix(5) = True
                fixedTenHluong = True
            End If
            If fixedThongtin Or fixedTenHluong Then
                ' FileMode.Create overwrites config.bin with the whole db object serialized by
                ' BinaryFormatter, so the fix flags persist.
                Dim fs As New System.IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
                Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                bf.Serialize(fs, db)
                fs.Close()
            End If
        Catch ex As Exception
            ' Errors here set Err only. Loading.runErr stays unchanged, so catchException does not
            ' close the form for them.
            Err = ex.Message
        End Try
    End Sub

    Private Sub ImportExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The four extra columns are shown only in the extended layout that ImportRow reads.
        If Opt.level_ext1 = True Then
            DGView.Columns("quycach").Visible = True
            DGView.Columns("sodangky").Visible = True
            DGView.Columns("nhacungcap").Visible = True
            DGView.Columns("nhasanxuat").Visible = True
        End If
        ' Work that needs the Loading window is deferred to Timer0, which fires after Load
        ' returns.
        Timer0.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Picks the adapter class for the database type; any other typeDB leaves adapterx as it
        ' was.
        Timer1.Enabled = False
        If db.typeDB = "oledb" Then
            adapterx = New OleDb.OleDbDataAdapter
        ElseIf db.typeDB = "mysql" Then
            adapterx = New MySql.Data.MySqlClient.MySqlDataAdapter
        End If
        Dim loader As New Loading
        loader.Command = "load_nhap_excel"
        loader.RunLoadModal()
        If catchException() Then Exit Sub
        ' The fetched tables are copied into DtsImport and removed from dtSet, so a later fill
        ' under the same names starts empty. Primary keys let Rows.Find search by mathuoc and
        ' manhom.
        DtsImport.Tables.Add(dtSet.Tables("tblMathuoc").Copy)
        DtsImport.Tables.Add(dtSet.Tables("tblNhomthuoc").Copy)
        dtSet.Tables.Remove("tblMathuoc")
        dtSet.Tables.Remove("tblNhomthuoc")
        DtsImport.Tables("tblMathuoc").PrimaryKey = New DataColumn() {DtsImport.Tables("tblMathuoc").Columns("mathuoc")}
        DtsImport.Tables("tblNhomthuoc").PrimaryKey = New DataColumn() {DtsImport.Tables("tblNhomthuoc").Columns("manhom")}

        Dim dv As New DataView(DtsImport.Tables("tblNhomthuoc"))
        dv.Sort = "tennhom"
        cbNhom.DataSource = dv
        cbNhom.DisplayMember = "tennhom"
        cbNhom.ValueMember = "manhom"
        DtsImport.Tables("tblImport1").Clear()
        ' Sixty-one placeholder rows (0 to 60) with a blank name fill the disabled grid until a
        ' file is loaded.
        For i As Integer = 0 To 60
            Dim r As DataRow
            r = DtsImport.Tables("tblImport1").NewRow
            r("ten_hluong") = "   "
            DtsImport.Tables("tblImport1").Rows.Add(r)
        Next
        DGView.AutoGenerateColumns = False
        DGView.DataSource = DtsImport.Tables("tblImport1")
        DGView.Enabled = False

    End Sub

    ''' <summary>
    ''' Runs under Loading for load_nhap_excel. It fills dtSet with every group row and with the
    ''' code column of the stock table, using the shared cmd. Any failure sets Loading.runErr, so
    ''' catchException closes the form.
    ''' </summary>
    Friend Sub commissionLoadNhapExcel()
        Try
            cmd.CommandText = "Select * from " & dsnhomthuoc & ""
            adapterx.SelectCommand = cmd
            adapterx.Fill(dtSet, "tblNhomthuoc")
            cmd.CommandText = "Select mathuoc from " & dsthuoc_kho & ""
            adapterx.SelectCommand = cmd
            adapterx.Fill(dtSet, "tblMathuoc")
        Catch ex As Exception
            Loading.runErr = True
            Err = ex.Message
        End Try
    End Sub

    Private Sub CheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAll.CheckedChanged
        If DGView.RowCount = 0 Then Exit Sub
        ' Sets the check cell of every row to the state of the header box.
        For IndexDGV As Integer = 0 To DGView.RowCount - 1
            DGView.Rows(IndexDGV).Cells("check").Value = CheckAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' Counts the rows whose check cell equals True.
    ''' </summary>
    Private Function CountCheckedItem() As Integer
        Dim rValue As Integer = 0
        If DGView.RowCount > 0 Then
            For IndexDGV As Integer = 0 To DGView.RowCount - 1
                If DGView.Rows(IndexDGV).Cells("check").Value = True Then
                    rValue += 1
                End If
            Next
        End If
        Return rValue
    End Function

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        If DGView.Enabled = False Then
            Exit Sub
        End If
        If CountCheckedItem() = 0 Then
            Dim dlg As New frmDialog("Chưa có thuốc/vật tư nào được tick chọn")
            Exit Sub
        End If
        ' Gives every checked non-heading row the group chosen in cbNhom: nhom_ gets the shown
        ' name and nhom the manhom value. CheckDATA later sets both again from heading rows.
        For IndexDGV As Integer = 0 To DGView.RowCount - 1
            If DGView.Rows(IndexDGV).Cells("mathuoc").Value = "------>" Then
                Continue For
            End If
            If DGView.Rows(IndexDGV).Cells("check").Value = True Then
                DGView.Rows(IndexDGV).Cells("nhom_").Value = cbNhom.Text
                DGView.Rows(IndexDGV).Cells("nhom").Value = cbNhom.SelectedValue
            End If
        Next
    End Sub

    Private Sub btnDelSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelSelected.Click
        If DGView.ReadOnly = True Then Exit Sub
        If CountCheckedItem() = 0 Then
            Dim dlg As New frmDialog("Chưa có thuốc/vật tư nào được tick chọn")
            Exit Sub
        Else
            Dim dlg As New frmDialog("Bạn có muốn xóa những dòng được chọn?", True)
            If frmDialog.ynValue = False Then Exit Sub
            Dim i As Integer = 0
            ' Walks the grid until checkDGVrecord reports an index past the end. After a removal
            ' the next row moves into index i, so i advances only past unchecked rows; the removal
            ' acts on the bound DataRow of tblImport.
            While checkDGVrecord(i) >= 0
                If CBool(DGView.Rows(i).Cells("check").Value) = True Then
                    DtsImport.Tables("tblImport").Rows.Remove(CType(DGView.Rows(i).DataBoundItem, DataRowView).Row)
                Else
                    i += 1
                End If
            End While
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 for a checked row and 0 for an unchecked one. Any error, such as an index past the
    ''' last row, gives -1, which ends the callers' loops.
    ''' </summary>
    Private Function checkDGVrecord(ByVal index As Integer) As Integer
        On Error GoTo L0
        If CBool(DGView.Rows(index).Cells("check").Value) = True Then
            Return 1
        Else
            Return 0
        End If
L0:
        Return -1
    End Function

    Private Sub btnDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAll.Click
        Dim dlg As New frmDialog("Bạn có muốn xóa tất cả để nạp lại file từ đầu?", True)
        If frmDialog.ynValue = False Then
            Exit Sub
        Else
            Reset()
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to its state before a file was chosen: tblImport is emptied, the
    ''' placeholder table bound, the check columns hidden and the action buttons turned off.
    ''' txtMadon keeps its text.
    ''' </summary>
    Private Sub Reset()
        DtsImport.Tables("tblImport").Clear()
        CheckAll.Checked = False
        btnFile.Focus()
        Panel1.Enabled = False
        btnLoad.Enabled = False
        btnCheck.Enabled = False
        btnToData.Enabled = False
        txtfile.Text = ""
        ProgressBar1.Value = 0
        ProgressBar2.Value = 0
        lbTT.Text = "0/0"
        lbTT.Visible = False
        btnKhoa.Visible = False
        lbNogroup.Visible = False
        btnNogroup.Visible = False
        DGView.Columns("mathuoc").Visible = False
        DGView.Columns("nhom_").Visible = False
        DGView.Columns("status").Visible = False
        DGView.Enabled = False
        DGView.DataSource = DtsImport.Tables("tblImport1")
    End Sub

    Private Sub btnDelBad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelBad.Click
        If DGView.ReadOnly = True Then Exit Sub
        ' The status column becomes visible only after CheckDATA, so Bad values exist only from
        ' then on.
        If DGView.Columns("status").Visible = False Then
            Dim dlg As New frmDialog("Chưa có dòng 'Bad' nào, hãy click nút Kiểm tra dữ liệu trước")
            Exit Sub
        Else
            Dim dlg As New frmDialog("Bạn có muốn xóa tất cả những dòng 'Bad' ?", True)
            If frmDialog.ynValue = False Then Exit Sub
            Dim i As Integer = 0
            ' Same walk as btnDelSelected, removing Bad rows; checkDGVbad is used only to detect
            ' the end of the grid.
            While checkDGVbad(i) >= 0
                If DGView.Rows(i).Cells("status").Value = "Bad" Then
                    DtsImport.Tables("tblImport").Rows.Remove(CType(DGView.Rows(i).DataBoundItem, DataRowView).Row)
                Else
                    i += 1
                End If
            End While
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 for Good, 0 otherwise, and -1 when the row index fails.
    ''' </summary>
    Private Function checkDGVbad(ByVal index As Integer) As Integer
        On Error GoTo L0
        If DGView.Rows(index).Cells("status").Value = "Good" Then
            Return 1
        Else
            Return 0
        End If
L0:
        Return -1
    End Function

    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
        Dim ofile As New OpenFileDialog()
        Dim result As String = ""
        ofile.Title = "Tìm đến file Excel"
        ofile.Filter = "File Excel |*.xls;*.xlsx"
        ofile.Multiselect = False
        ' Only a confirmed choice changes txtfile and enables btnLoad; the filter allows xls and
        ' xlsx files.
        If ofile.ShowDialog = Windows.Forms.DialogResult.OK Then result = ofile.FileName
        If result <> "" Then
            txtfile.Text = result
            btnLoad.Enabled = True
            ProgressBar1.Value = 0 'reset
        End If
    End Sub

    Private Sub btnToData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToData.Click
        ' Reconnects first if the database link is down, then asks for a final confirmation.
        If Connecting.CheckConnect = False Then Connecting.reconnect(True)
        Dim doneleave As New frmDialog("Hãy kiểm tra dữ liệu và mã đơn nhập hàng lần cuối. Bạn đã sẵn sàng?", True)
        If frmDialog.ynValue = False Then Exit Sub
        'bo cac dong co Mathuoc= '------>
        Dim iRow As Integer = 0
        ' Header rows are dropped here, from tblImport that the grid shows (under Mono the grid's
        ' RemoveAt leaves the table's row), so the row count below excludes them.
        While iRow <= DGView.RowCount - 1
            ' After a removal the following row takes index iRow, so the index advances only on
            ' kept rows.
            If DGView.Rows(iRow).Cells("mathuoc").Value = "------>" Then
                DtsImport.Tables("tblImport").Rows.Remove(CType(DGView.Rows(iRow).DataBoundItem, DataRowView).Row)
            Else
                iRow += 1
            End If
        End While

        If DGView.RowCount = 0 Then Exit Sub
        ' A copy of tblImport replaces any earlier one in dtSet; after saving, the rows left there
        ' are read back below.
        If Not dtSet.Tables("tblImport") Is Nothing Then dtSet.Tables.Remove("tblImport")
        dtSet.Tables.Add(DtsImport.Tables("tblImport").Copy)

        Dim rowcount As Integer = DtsImport.Tables("tblImport").Rows.Count
        ' ReDim takes the upper bound, so medicine has rowcount + 1 slots and the last stays
        ' Nothing. Each row becomes a ThuocKho, or a ThuocKho_ext in the extended layout, with the
        ' current user and the trimmed order code.
        ReDim SavingImport.medicine(rowcount)
        If Opt.level_ext1 = False Then
            For i As Integer = 0 To rowcount - 1
                SavingImport.medicine(i) = New ThuocKho(DtsImport.Tables("tblImport").Rows(i), My.Forms.Fenvaza.userx, txtMadon.Text.Trim)
            Next
        Else
            For i As Integer = 0 To rowcount - 1
                SavingImport.medicine(i) = New ThuocKho_ext(DtsImport.Tables("tblImport").Rows(i), My.Forms.Fenvaza.userx, txtMadon.Text.Trim)
            Next
        End If
        Dim saveNhapTheoExcel As New SavingImport
        saveNhapTheoExcel.doSaving()
        ' runErr takes precedence; a stop without an error gets its own notice.
        If SavingImport.runErr = True Then
            MessageBox.Show("Sảy ra lỗi khi nhập dữ liệu:" & vbCrLf & Err, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If SavingImport.stopped = True Then
                Dim ok As New frmDialog("Qúa trình nhập dữ liệu vào kho đã bị dừng lại!")
            End If
        End If
        ' The placeholder stays bound while the tables are swapped. Rows still in dtSet's
        ' tblImport after saving were not stored: they are copied back, shown unlocked and must be
        ' checked again. An empty table means success and leads to a full Reset.
        DGView.DataSource = DtsImport.Tables("tblImport1")
        'Load du lieu tu tblImport qua (sau khi da dong bo)
        If dtSet.Tables("tblImport").Rows.Count > 0 Then
            DtsImport.Tables.Remove("tblImport")
            DtsImport.Tables.Add(dtSet.Tables("tblImport").Copy)
            DGView.DataSource = DtsImport.Tables("tblImport")
            btnKhoa.Visible = False
            btnToData.Enabled = False
            Dim gw As New frmDialog("Các dòng dữ liệu còn lại ở đây chưa nhập được. Click 'Kiểm tra dữ liệu' lần nữa và click 'Nhập dữ liệu' lại")
            DGView.ReadOnly = False
        Else
            DtsImport.Tables("tblImport").Clear()
            Me.Reset()
            Dim ei As New frmDialog("Nhập dữ liệu từ file Excel vào hệ thống thành công!")
        End If
        ' If dtSet holds a tblMathuoc at this point, it replaces the lookup copy and gets the key
        ' that Rows.Find needs.
        If Not dtSet.Tables("tblMathuoc") Is Nothing Then
            DtsImport.Tables.Remove("tblMathuoc")
            DtsImport.Tables.Add(dtSet.Tables("tblMathuoc").Copy)
            DtsImport.Tables("tblMathuoc").PrimaryKey = New DataColumn() {DtsImport.Tables("tblMathuoc").Columns("mathuoc")}
            dtSet.Tables.Remove("tblMathuoc")
        End If

        NurseWarning.command_to_close = True
        My.Forms.Fenvaza.Timer3.Interval = 500
    End Sub

    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        ' A locked grid means the data already passed; it must be unlocked with btnKhoa first.
        ' Enabling Panel1 afterwards also makes btnLoad ask before discarding edits.
        If DGView.ReadOnly = True Then Exit Sub

        CheckDATA()
        DonNhap()
        Panel1.Enabled = True
    End Sub

    Private Sub DonNhap()
        If txtMadon.Text.Trim <> "" Then
            Exit Sub
        End If
        ' Builds RE. followed by the two-digit hour, minute, second, day and month and the last
        ' two digits of the year, separated by dots. At 9:05:07 the time part is RE.09.05.07,
        ' followed by the date parts. An existing code is kept.
        txtMadon.Text = "RE." & If(Hour(Now).ToString.Length >= 2, Hour(Now).ToString, "0" & Hour(Now).ToString) & "." & _
               If(Minute(Now).ToString.Length >= 2, Minute(Now).ToString, "0" & Minute(Now).ToString) & "." & _
               If(Second(Now).ToString.Length >= 2, Second(Now).ToString, "0" & Second(Now).ToString) & "." & _
               If(Today.Day.ToString.Length >= 2, Today.Day.ToString, "0" & Today.Day.ToString) & "." & _
               If(Today.Month.ToString.Length >= 2, Today.Month.ToString, "0" & Today.Month.ToString) & "." & _
               Today.Year.ToString.Substring(2)
    End Sub

    ''' <summary>
    ''' Rechecks every row of tblImport as edited in the grid with the same rules as runApp and
    ''' ImportRow, and recomputes codes, duplicates and groups. Each row starts Good with rowValid
    ''' 1; every failed check subtracts 1 and the total is clamped to 0, so a row adds 1 to
    ''' countValid only if nothing failed. Error slots are overwritten with text or cleared, so
    ''' errMessage reflects this run.
    ''' </summary>
    Private Sub CheckDATA()
        Dim rowsLoaded As Integer
        Dim rowValid As Integer
        If DGView.RowCount = 0 Then Exit Sub
        lbNogroup.Visible = False
        btnNogroup.Visible = False
        lstMathuoc.Clear()
        lstMathuoc2.Clear()
        lstMathuoc3.Clear()
        grouped = True
        countValid = 0
        rowValid = 0
        rowsLoaded = DtsImport.Tables("tblImport").Rows.Count
        ProgressBar2.Maximum = rowsLoaded
        Dim scroolX As Integer = 0
        ' The scroll position is kept so the rebinding below does not jump back to the top.
        If DGView.RowCount > 0 Then
            scroolX = DGView.FirstDisplayedScrollingRowIndex
        End If

        ' Current group, carried down the rows: each heading row sets it, and the rows below take
        ' it until the next heading. Rows before any heading get id 0.
        Dim grouxid As Integer = 0
        Dim grouxname As String = "<Chưa phân nhóm>"
        For i As Integer = 0 To rowsLoaded - 1
            rowValid = 1
            DtsImport.Tables("tblImport").Rows(i)("status") = "Good"
            ' A heading row has only a name, and its numeric columns hold DBNull, whose text is
            ' empty. The name is matched against group names by case-insensitive substring, and
            ' the first match in tblNhomthuoc wins. With no match the row is Bad and the no-group
            ' controls appear. Heading rows skip the remaining checks and add their rowValid of 1
            ' at L1.
            If DtsImport.Tables("tblImport").Rows(i)("thanhphan").ToString.Trim = "" And _
               DtsImport.Tables("tblImport").Rows(i)("solo").ToString.Trim = "" And _
               DtsImport.Tables("tblImport").Rows(i)("donvi").ToString.Trim = "" And _
               DtsImport.Tables("tblImport").Rows(i)("handung").ToString.Trim = "" And _
               DtsImport.Tables("tblImport").Rows(i)("soluong").ToString = "" And _
               DtsImport.Tables("tblImport").Rows(i)("giagoc").ToString = "" And _
               DtsImport.Tables("tblImport").Rows(i)("dongia").ToString = "" Then
                If DtsImport.Tables("tblImport").Rows(i)("ten_hluong").ToString.Trim <> "" Then
                    For Each rr As DataRow In DtsImport.Tables("tblNhomthuoc").Rows
                        If DtsImport.Tables("tblImport").Rows(i)("ten_hluong").ToString.ToUpper.IndexOf(rr("tennhom").ToString.ToUpper) > -1 Then
                            grouxid = CInt(rr("manhom"))
                            grouxname = CStr(rr("tennhom"))
                            DtsImport.Tables("tblImport").Rows(i)("status") = "Nhóm"
                            GoTo L1
                        End If
                    Next
                    grouxid = 0
                    grouxname = "<Không thấy nhóm này>"
                    DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                    lbNogroup.Visible = True 'Co nhom khong tim thay
                    btnNogroup.Visible = True
                    GoTo L1
                End If
            End If
            ' This overwrites any group set through btnApply.
            DtsImport.Tables("tblImport").Rows(i)("nhom_") = grouxname
            DtsImport.Tables("tblImport").Rows(i)("nhom") = grouxid
            If DtsImport.Tables("tblImport").Rows(i)("ten_hluong").ToString.Trim = "" Then
                errMessage(1, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = "'Tên, hàm lượng' không được để trống"
                DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                rowValid -= 1
            Else
                errMessage(1, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = ""
            End If


            If DtsImport.Tables("tblImport").Rows(i)("donvi").ToString.Trim = "" Then
                errMessage(4, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = "Cột đơn vị không được để trống"
                DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                rowValid -= 1
            Else
                errMessage(4, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = ""
            End If

            ' soluong, giagoc and dongia are checked on the stored text, which is either what
            ' ImportRow formatted or what the user typed.
            If IsNumeric(DtsImport.Tables("tblImport").Rows(i)("soluong")) = False Then
                errMessage(5, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = "Cột số lượng phải nhập chữ số"
                DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                rowValid -= 1
            Else
                If CLng(DtsImport.Tables("tblImport").Rows(i)("soluong")) < 0 Then
                    errMessage(5, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = "Cột số lượng không được nhỏ hơn 0"
                    DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                    rowValid -= 1
                Else
                    errMessage(5, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = ""
                End If
            End If

            If IsNumeric(DtsImport.Tables("tblImport").Rows(i)("giagoc")) = False Then
                errMessage(7, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = "Cột giá gốc phải nhập chữ số"
                DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                rowValid -= 1
            Else
                If CLng(DtsImport.Tables("tblImport").Rows(i)("giagoc")) < 0 Then
                    errMessage(7, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = "Cột giá gốc không được nhỏ hơn 0"
                    DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                    rowValid -= 1
                Else
                    errMessage(7, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = ""
                End If
            End If

            If IsNumeric(DtsImport.Tables("tblImport").Rows(i)("dongia")) = False Then
                errMessage(8, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = "Cột giá bán phải nhập chữ số"
                DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                rowValid -= 1
            Else
                If CLng(DtsImport.Tables("tblImport").Rows(i)("dongia")) < 0 Then
                    errMessage(8, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = "Cột giá bán không được nhỏ hơn 0"
                    DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                    rowValid -= 1
                Else
                    errMessage(8, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = ""
                End If
            End If
            ' The code is rebuilt from the current name, so edits to ten_hluong change it and
            ' manual edits to mathuoc are replaced. Slot 0 is cleared before the duplicate rules
            ' run again, using the lists emptied at the start.
            InsertMathuoc(i, DtsImport.Tables("tblImport").Rows(i))
            Dim mathuoc As String = DtsImport.Tables("tblImport").Rows(i)("mathuoc").ToString
            Dim tmp As String = ""
            Dim tempCheckExist As String = DtsImport.Tables("tblImport").Rows(i)("ten_hluong").ToString.Trim
            Dim tempCheckExist2 As String = DtsImport.Tables("tblImport").Rows(i)("solo").ToString.Trim
            errMessage(0, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = ""
            If lstMathuoc.IndexOf(tempCheckExist) >= 0 Then
                If lstMathuoc2.IndexOf(mathuoc & tempCheckExist2) >= 0 Then
                    errMessage(0, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = "Tên, hàm lượng cùng số lô bị trùng lặp với dòng khác"
                    DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                    rowValid -= 1
                Else
                    For ix As Integer = 0 To 100
                        If lstMathuoc3.IndexOf(mathuoc & "-" & ix) < 0 Then
                            tmp = mathuoc & "-" & ix
                            Exit For
                        End If
                    Next
                End If
            Else
                If lstMathuoc3.IndexOf(mathuoc) >= 0 Then
                    For ix As Integer = 0 To 100
                        If lstMathuoc3.IndexOf(mathuoc & "-" & ix.ToString) < 0 Then
                            tmp = mathuoc & "-" & ix.ToString
                            Exit For
                        End If
                    Next
                End If
            End If
            If tempCheckExist <> "" Then
                lstMathuoc.Add(tempCheckExist)
                lstMathuoc2.Add(mathuoc & tempCheckExist2)
                If tmp = "" Then
                    lstMathuoc3.Add(mathuoc)
                    DtsImport.Tables("tblImport").Rows(i)("mathuoc") = mathuoc
                Else
                    lstMathuoc3.Add(tmp)
                    DtsImport.Tables("tblImport").Rows(i)("mathuoc") = tmp
                End If
            End If

            If IsDate(DtsImport.Tables("tblImport").Rows(i)("handung")) = False Then
                errMessage(6, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = "Cột hạn dùng không đúng, kiểm tra lại định dạng ngày tháng"
                DtsImport.Tables("tblImport").Rows(i)("status") = "Bad"
                rowValid -= 1
            Else
                errMessage(6, CInt(DtsImport.Tables("tblImport").Rows(i)("c"))) = ""
            End If
            If IsNumeric(DtsImport.Tables("tblImport").Rows(i)("nhom")) = False Then
                grouped = False
            End If
            If rowValid < 0 Then rowValid = 0
L1:
            countValid += rowValid 'Progress Bar 2
        Next
        DGView.AutoGenerateColumns = False
        ' Binding the placeholder and then tblImport again refreshes the grid with the new status
        ' values.
        DGView.DataSource = DtsImport.Tables("tblImport1")
        DGView.DataSource = DtsImport.Tables("tblImport")
        DGView.Columns("status").Visible = True
        If scroolX <> 0 And scroolX < DGView.RowCount Then DGView.FirstDisplayedScrollingRowIndex = scroolX

        ProgressBar2.Value = CInt(countValid)
        lbTT.Text = countValid & "/" & rowsLoaded

        ' Saving is enabled only when every row passed; the grid is then locked until btnKhoa
        ' unlocks it.
        If countValid = rowsLoaded Then
            btnToData.Enabled = True
            DGView.ReadOnly = True
            btnKhoa.Visible = True
            Dim um As New frmDialog("Dữ liệu đã được chuẩn hóa toàn bộ. Hiện tại đã khóa chỉnh sửa và có thể tiến hành nhập dữ liệu vào hệ thống")
        Else
            btnToData.Enabled = False
            TextBox1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Waits, without pausing, for the Loading run. An error shows Err, closes the form and returns
    ''' True; completion without an error returns False.
    ''' </summary>
    Private Function catchException() As Boolean
        While True
            If Loading.runErr = True Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            End If
            If Loading.doneRun And Not Loading.runErr Then Exit While
        End While
        Return False
    End Function

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        If DGView.Columns("status").Visible = False Then
            Dim dlg As New frmDialog("Chưa có dòng 'Bad' nào, hãy click nút Kiểm tra dữ liệu trước")
            Exit Sub
        Else
            Dim tg As Integer
            ' Selects the first Bad row and scrolls so that it sits three rows below the top,
            ' clamped at the first row. A Bad row at index 10 puts row 7 at the top.
            For i As Integer = 0 To DGView.RowCount - 1
                If DGView.Rows(i).Cells("status").Value = "Bad" Then
                    tg = i
                    GoTo L1
                End If
            Next
            Dim dlg As New frmDialog("Không tìm thấy dòng 'Bad' nào")
            Exit Sub
L1:
            DGView.Rows(tg).Selected = True
            tg -= 3
            If tg < 0 Then tg = 0
            DGView.FirstDisplayedScrollingRowIndex = tg
        End If
    End Sub

    Private Sub btnKhoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKhoa.Click
        ' Unlocking also disables btnToData, so a fresh check is needed before saving.
        If DGView.ReadOnly = False Then Exit Sub
        DGView.ReadOnly = False
        btnToData.Enabled = False
        Dim sc As New frmDialog("Đã mở khóa. Click lại nút 'Kiểm tra dữ liệu' trước khi sẵn sàng nhập dữ liệu vào kho")
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Keeps one help window as an MDI child in Fenvaza.HD. It is created when missing or
        ' disposed, and otherwise restored and focused.
        If My.Forms.Fenvaza.HD Is Nothing Then
            My.Forms.Fenvaza.HD = New hdNhapExcel
            My.Forms.Fenvaza.HD.MdiParent = My.Forms.Fenvaza
            My.Forms.Fenvaza.HD.Show()
        Else
            If My.Forms.Fenvaza.HD.IsDisposed = True Then
                My.Forms.Fenvaza.HD = New hdNhapExcel
                My.Forms.Fenvaza.HD.MdiParent = My.Forms.Fenvaza
                My.Forms.Fenvaza.HD.Show()
            Else
                My.Forms.Fenvaza.HD.WindowState = FormWindowState.Normal
                My.Forms.Fenvaza.HD.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closing is blocked during the Excel read, and confirmed while tblImport is bound with rows,
    ''' unless Fenvaza.quite is True.
    ''' </summary>
    Private Sub ImportExcel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If noclose Then
            Dim done As New frmDialog("Quá trình nạp file excel chưa hoàn tất. Nếu dóng cửa sổ này sẽ gây lỗi!")
            e.Cancel = True
        Else
            If My.Forms.Fenvaza.quite = False Then
                If DGView.RowCount > 0 And DGView.DataSource Is DtsImport.Tables("tblImport") Then
                    Dim done As New frmDialog("Chưa hoàn thành nhập dữ liệu, bạn vẫn muốn đóng cửa sổ?", True)
                    If frmDialog.ynValue = False Then e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Like btnFind, but only for heading rows whose group was not found, that is, Bad rows with
    ''' the ------&gt; marker.
    ''' </summary>
    Private Sub btnNogroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNogroup.Click
        Dim tg As Integer
        For i As Integer = 0 To DGView.RowCount - 1
            If DGView.Rows(i).Cells("status").Value = "Bad" And DGView.Rows(i).Cells("mathuoc").Value = "------>" Then
                tg = i
                GoTo L1
            End If
        Next
        Dim dlg As New frmDialog("Không tìm thấy dòng 'Bad' nào")
        Exit Sub
L1:
        DGView.Rows(tg).Selected = True
        tg -= 3
        If tg < 0 Then tg = 0
        DGView.FirstDisplayedScrollingRowIndex = tg
    End Sub

    Private Sub DGView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DGView.KeyPress
        ' Only shows a notice; ReadOnly already stops the edit.
        If DGView.ReadOnly Then
            Dim dlg As New frmDialog("Ô dữ liệu đã khóa để sẵn sàng lưu lại. Hãy click nút mở khóa để sửa")
        End If
    End Sub

    Private Sub txtMadon_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMadon.Validating
        ' Removes the quote, double-quote and backslash characters that InsertMathuoc also strips
        ' from names, then trims.
        txtMadon.Text = txtMadon.Text.Replace("'", "").Replace("""", "").Replace("\", "").Trim
    End Sub

End Class
