' Loads a spreadsheet into the tblImport2 grid on a worker thread, checks each row against the
' stock table tblThuockho2, and passes fully valid rows to SavingImport2. On form Load, Timer0
' runs "load_check_excel", then Timer1 creates the adapter, runs "load_nhap_excel2" and shows
' blank placeholder rows. btnLoad starts runApp, which reads five cells per row into tblImport2
' through ImportRow, while Observe mirrors progress. btnCheck runs CheckDATA, which matches names
' through dtv, fills the matched-stock columns and marks each row Good or Bad; it enables
' btnToData only when every row is valid. Per-cell messages live in errMessage, indexed by field
' and by the row's "c" value, which also serves as the table key that btnToData uses with
' Rows.Find.
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.IO
Imports System.Data.OleDb.OleDbCommand
Imports System.Globalization
Imports System.Threading

Public Class ImportExcel2
    ''' <summary>
    ''' Row that ImportRow writes into; runApp assigns a new row here before each ImportRow call,
    ''' and Timer1_Tick reuses it for placeholder rows.
    ''' </summary>
    Private r As DataRow
    ''' <summary>
    ''' View over tblThuockho2 created in Timer1_Tick; CheckDATA replaces its RowFilter for each
    ''' import row to find stock entries with the same name.
    ''' </summary>
    Friend dtv As DataView
    ''' <summary>
    ''' True until runApp finishes a load; it is set back to True by btnDelAll and by a fully
    ''' successful btnToData. CheckDATA does nothing while it is True, and reloading or closing asks
    ''' for confirmation only when it is False.
    ''' </summary>
    Private empty As Boolean = True
    ''' <summary>
    ''' "c" values of rows whose name matched more than one stock entry in the last CheckDATA;
    ''' btnXemxet visits them in turn using iDMed.
    ''' </summary>
    Private doubleMed As New List(Of Integer)
    Private iDMed As Integer = 0
    ''' <summary>
    ''' Messages indexed (field, c): 0 stock match, 1 name, 2 quantity, 3 expiry, 4 cost price, 5
    ''' sale price. runApp grows the second dimension; an empty slot means no error for that field.
    ''' </summary>
    Private errMessage(5, 1) As String
    ''' <summary>
    ''' Count of cells read so far; runApp increments it and Observe copies it into ProgressBar1.
    ''' </summary>
    Private pbar As Integer = 0
    Private countValid As Long
    Private xlsErr As Boolean = False
    ''' <summary>
    ''' 0 before Timer1 loads stock, 1 afterwards, and 2 once a file load has started; at 2 btnLoad
    ''' refreshes the stock table before reading the file again.
    ''' </summary>
    Private newData As Integer = 0
    Private rr As DataRow
    ''' <summary>
    ''' Declared as Object so it can hold either an OleDb or a MySql adapter;
    ''' commissionLoadNhapExcel calls SelectCommand and Fill on it late-bound.
    ''' </summary>
    Friend Shared adapterx As Object = New Object()

    ''' <summary>
    ''' Handles btnLoad. It clears the grid and hides the check-result columns, then starts runApp
    ''' and Observe on background threads. The UI stays frozen until runApp calls Freeze(False) at
    ''' its end.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        If txtfile.Text = "" Then Return
        ' Panel1 is enabled only after btnCheck, so the warning appears only when the loaded rows
        ' have been checked and possibly edited.
        If Not empty And Panel1.Enabled = True Then
            Dim fr = New frmDialog("Nếu nạp lại file, những dữ liệu vừa thay đổi bên trên sẽ không còn. Bạn vẫn muốn nạp lại?", True)
            If frmDialog.ynValue = False Then Return
            Panel1.Enabled = False
        End If

        Dim fi As New FileInfo(txtfile.Text)
        If Not fi.Exists Then
            Dim fb = New frmDialog("File Excel vừa chọn không tồn tại, hãy kiểm tra lại!")
        Else
            ' On every load after the first, tblThuockho2 is refilled so name matching uses
            ' current stock; a failure reported through catchException aborts the load.
            If newData = 2 Then
                Dim load = New Loading()
                load.Command = "load_nhap_excel2"
                load.RunLoadModal()
                If catchException() Then Return
            End If

            Freeze(True)
            DGView.DataSource = Nothing
            ProgressBar1.Value = 0
            pbar = 0
            ProgressBar2.Value = 0
            lbTT.Text = "0/0"
            DGView.Enabled = False
            ' These columns are filled by CheckDATA. btnDelBad and btnFind take the status
            ' column's visibility as the sign that a check has run.
            DGView.Columns("status").Visible = False
            DGView.Columns("ten_hluong_them").Visible = False
            DGView.Columns("solo_them").Visible = False
            DGView.Columns("donvi_them").Visible = False
            DGView.Columns("handung_them").Visible = False
            DGView.Columns("tonkho").Visible = False
            DGView.Columns("thaydoi").Visible = False
            ' Cleared on the UI thread before runApp starts adding rows to the same table.
            DtsImport.Tables("tblImport2").Clear()

            ' Reset so Observe does not exit at once because of an earlier failed load.
            xlsErr = False
            ' runApp and Observe read the controls from their threads and change them on the form's
            ' (Invoke): under Mono, changes from their threads break the drawing.
            Control.CheckForIllegalCrossThreadCalls = False

            Dim ts As New System.Threading.ThreadStart(AddressOf runApp)
            Dim tsObserve As New System.Threading.ThreadStart(AddressOf Observe)

            Dim t As New System.Threading.Thread(ts)
            Dim tObserve As New System.Threading.Thread(tsObserve)
            ' Background threads do not keep the process alive if the application exits while a
            ' load is running.
            t.IsBackground = True
            tObserve.IsBackground = True

            t.Start()
            tObserve.Start()
            ' Set as soon as the threads start, so the next btnLoad refreshes the stock table even
            ' if this load fails.
            newData = 2
        End If
    End Sub

    ''' <summary>
    ''' Freeze(True) disables both panels and the grid; Freeze(False) enables them again.
    ''' </summary>
    Private Sub Freeze(ByVal val As Boolean)
        Dim val2 = Not val
        Panel1.Enabled = val2
        Panel2.Enabled = val2
        DGView.Enabled = val2
    End Sub

    ''' <summary>
    ''' Runs on its own thread and keeps polling until ProgressBar1 reaches its maximum or runApp
    ''' sets xlsErr. With 10 data rows the maximum is 50, so the loop ends when pbar has pushed the
    ''' value to 50.
    ''' </summary>
    Private Sub Observe()
        Do Until ProgressBar1.Value >= ProgressBar1.Maximum
            If xlsErr Then Exit Do
            ' Mono's controls may not be drawn from another thread: a changed value is set on the form's.
            If ProgressBar1.Value <> pbar Then ProgressBar1.Invoke(New MethodInvoker(Sub() ProgressBar1.Value = pbar))
        Loop
    End Sub

    ''' <summary>
    ''' Worker-thread body for btnLoad. noclose makes FormClosing refuse to close the form until the
    ''' cleanup at Done has run. The en-US culture makes this thread's IsNumeric, IsDate, CDate and
    ''' Format read and write numbers and dates the same way on any machine.
    ''' </summary>
    Private Sub runApp()
        noclose = True
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Dim oExcel As New Excel.ApplicationClass
        Dim oBooks As Excel.Workbook = Nothing
        Dim oSheets As Excel.Worksheet = Nothing
        Dim oRange As Excel.Range = Nothing
        Try
            oBooks = oExcel.Workbooks.Open(txtfile.Text)
            ' Only the first worksheet is read, and Cells below is indexed relative to UsedRange,
            ' so the range's first row is treated as the header.
            oSheets = oBooks.Sheets(1)
            oRange = oSheets.UsedRange

            Dim irows As Integer = oRange.Rows.Count - 1
            ' One progress step per cell: a used range of 11 rows gives 10 data rows and a maximum
            ' of 50.
            Invoke(Sub() ProgressBar1.Maximum = irows * 5)

            Dim cC, cR As Integer
            For cR = 2 To oRange.Rows.Count
                r = DtsImport.Tables("tblImport2").NewRow
                For cC = 1 To 5
                    pbar += 1
                    Dim o As Excel.Range = oRange.Cells(cR, cC)
                    ' ReDim Preserve can change only the last dimension, so the row index grows to
                    ' cR; ImportRow writes at cR-1, which therefore always fits.
                    ReDim Preserve errMessage(5, cR)
                    ImportRow(cC, cR, o)
                Next
                ' "c" is the data-row number: sheet row 2 gives 1. It matches the errMessage index
                ' used by ImportRow and becomes the primary key used by Rows.Find in btnToData.
                r("c") = cR - 1
                DtsImport.Tables("tblImport2").Rows.Add(r)
            Next
            ' The key is set after all rows are added, and a reload replaces it with the same
            ' column.
            Me.DtsImport.Tables("tblImport2").PrimaryKey = New DataColumn() {Me.DtsImport.Tables("tblImport2").Columns("c")}

        Catch ex As Exception
            Console.WriteLine(ex.Message + vbCrLf + ex.ToString)
            ' xlsErr ends Observe's loop. GoTo Done skips binding the grid and clearing empty, but
            ' still releases Excel.
            xlsErr = True
            Invoke(Sub() MessageBox.Show(ex.Message, "Lỗi nạp file Excel", MessageBoxButtons.OK, MessageBoxIcon.Error))
            GoTo Done
        End Try

        ' Binding and control changes are marshalled to the UI thread.
        Invoke(Sub()
                   DGView.AutoGenerateColumns = False
                   DGView.DataSource = DtsImport.Tables("tblImport2")
                   btnCheck.Enabled = True
                   CheckAll.Checked = False
                   DGView.Enabled = True
                   DGView.ReadOnly = False
                   lbTT.Visible = True
                   lbTT.Text = "0/" & DGView.RowCount
                   btnKhoa.Visible = False
               End Sub)
        ' Reached only when the whole sheet was read without an exception.
        empty = False
' Shared cleanup for success and failure: the workbook is closed and Excel quit before the COM
' references are released. After that the form is unfrozen and may be closed again.
Done:
        If Not oBooks Is Nothing Then oBooks.Close()
        oExcel.Quit()
        releaseObject(oExcel)
        releaseObject(oBooks)
        If Not oSheets Is Nothing Then releaseObject(oSheets)
        If Not oRange Is Nothing Then releaseObject(oRange)
        Invoke(Sub() Freeze(False))
        noclose = False
    End Sub

    ''' <summary>
    ''' Releases one COM reference and swallows any exception from the release. GC.Collect runs in
    ''' Finally on every call, so runtime wrappers no longer referenced are collected too.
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
    ''' Copies one cell into the column of r chosen by cC (1 name, 2 quantity, 3 expiry, 4 cost
    ''' price, 5 sale price) and validates it. A failure stores a message at errMessage(cC, cR-1)
    ''' and sets status to "Bad"; a valid cell leaves status untouched until CheckDATA sets it.
    ''' </summary>
    Private Sub ImportRow(ByVal cC As Integer, ByVal cR As Integer, ByVal o As Excel.Range)
        Dim str As String = ""
        If cC = 1 Then
            r("ten_hluong") = o.Value
            ' An empty cell's Value is Nothing, which becomes "" at the null check further down.
            str = o.Value
        End If
        If cC = 2 Then
            str = o.Value
            If IsNumeric(str) Then
                ' Numeric text is passed through ExExcel.XoaDau and formatted with "N0" before
                ' storing; CheckDATA later validates the stored text again with IsNumeric and
                ' CLng.
                r("soluong") = Format(ExExcel.XoaDau(str), "N0")
            Else
                r("soluong") = str
            End If
        End If
        If cC = 3 Then
            Dim datex As String = o.Value
            ' A blank cell becomes one space, so the empty-string test below does not see it as
            ' empty; CheckDATA trims handung and treats a blank as unchanged.
            If datex = "" Then datex = " "
            ' Dates are parsed under this thread's en-US culture, with month first, and stored as
            ' ISO yyyy-MM-dd text.
            If IsDate(datex) Then datex = Format(CDate(datex), "yyyy-MM-dd")
            r("handung") = datex
            str = datex
        End If
        If cC = 4 Then
            str = o.Value
            If IsNumeric(str) Then
                r("giagoc") = Format(ExExcel.XoaDau(str), "N0")
            Else
                r("giagoc") = str
            End If
        End If
        If cC = 5 Then
            str = o.Value
            If IsNumeric(str) Then
                r("dongia") = Format(ExExcel.XoaDau(str), "N0")
            Else
                r("dongia") = str
            End If
        End If
        ' Later steps call Trim on str, so Nothing is turned into an empty string first.
        If str Is Nothing Then str = ""

        Select Case cC
            Case 1
                If str.Trim = "" Then
                    errMessage(1, cR - 1) = "'Tên, hàm lượng' không được để trống"
                    r("status") = "Bad"
                    Exit Select
                End If
            Case 2
                If str.Trim = "" Then
                    ' A blank quantity is stored as "0", which the greater-than-zero rule below
                    ' then rejects.
                    r("soluong") = "0"
                    str = "0"
                End If
                If Not IsNumeric(str) Then
                    errMessage(2, cR - 1) = "Cột số lượng phải nhập chữ số"
                    r("status") = "Bad"
                Else
                    ' CLng rounds to the nearest whole number, with halves going to the even one,
                    ' so "0.4" becomes 0 and is rejected as not positive.
                    If CLng(str) <= 0 Then
                        errMessage(2, cR - 1) = "Cột số lượng phải lớn hơn 0"
                        r("status") = "Bad"
                    End If
                End If
            Case 3
                ' A blank expiry is accepted; only text that is not a date is an error.
                If str = "" Then
                ElseIf Not IsDate(str) Then
                    errMessage(3, cR - 1) = "Cột hạn dùng không đúng, kiểm tra lại định dạng ngày tháng hoặc để trống"
                    r("status") = "Bad"
                End If
            Case 4
                ' A blank price is accepted; CheckDATA later replaces it with its "as before"
                ' marker.
                If str = "" Then
                Else
                    If Not IsNumeric(str) Then
                        errMessage(4, cR - 1) = "Cột giá gốc phải nhập chữ số hoặc để trống"
                        r("status") = "Bad"
                    Else
                        If CLng(str) < 0 Then
                            errMessage(4, cR - 1) = "Cột giá gốc không được nhỏ hơn 0"
                            r("status") = "Bad"
                        End If
                    End If
                End If
            Case 5
                If str = "" Then
                Else
                    If Not IsNumeric(str) Then
                        errMessage(5, cR - 1) = "Cột giá bán phải nhập chữ số hoặc để trống"
                        r("status") = "Bad"
                    Else
                        If CLng(str) < 0 Then
                            errMessage(5, cR - 1) = "Cột giá bán không được nhỏ hơn 0"
                            r("status") = "Bad"
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A status cell click lists every stored message for the row, found through its "c" value. A
    ''' "thaydoi" cell showing "Đổi" opens Thaydoi with a screen position derived from the row's
    ''' offset below the first visible row, plus the row's matched name and its index.
    ''' </summary>
    Private Sub DGView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGView.CellContentClick
        Dim col As String = DGView.Columns(e.ColumnIndex).Name
        ' A header click comes with row -1 and has no row to show.
        If e.RowIndex < 0 Then Exit Sub
        If col = "status" Then
            Dim s As String = ""
            ' Index 0 is included so the stock-match message appears with the field messages.
            For i As Integer = 0 To 5
                If Not errMessage(i, DGView.Rows(e.RowIndex).Cells("c").Value) Is Nothing Or errMessage(i, DGView.Rows(e.RowIndex).Cells("c").Value) <> "" Then
                    If errMessage(i, DGView.Rows(e.RowIndex).Cells("c").Value).ToString <> "" Then
                        s &= errMessage(i, DGView.Rows(e.RowIndex).Cells("c").Value) & vbCrLf
                    End If
                End If
            Next
            If s = "" Then s = "Đúng định dạng dữ liệu!"
            MessageBox.Show(s, "Dòng dữ liệu", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf col = "thaydoi" Then
            If Me.DGView(e.ColumnIndex, e.RowIndex).Value.ToString = "Đổi" Then
                Dim offy As Integer = DGView.FirstDisplayedScrollingRowIndex
                Dim off As Integer = (e.RowIndex - offy) * 22
                Dim tops As Integer = Me.Top + Me.DGView.Top + 74 + off
                Dim lefts As Integer = Me.Left + Me.DGView.Left + 518
                Dim fr As New Thaydoi(tops, lefts, Me.DGView.Item("ten_hluong_them", e.RowIndex).Value.ToString, e.RowIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Colours only the status cell, and only when it reads "Bad" or "Good"; rows not yet checked
    ''' keep the default style.
    ''' </summary>
    Private Sub DGView_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DGView.RowPostPaint
        If DGView.Rows(e.RowIndex).Cells("status").Value = "Bad" Then
            DGView.Rows(e.RowIndex).Cells("status").Style.BackColor = Color.Red
        ElseIf DGView.Rows(e.RowIndex).Cells("status").Value = "Good" Then
            DGView.Rows(e.RowIndex).Cells("status").Style.BackColor = Color.Blue
        End If
    End Sub

    ''' <summary>
    ''' First step after Load, and it runs once because it disables itself. Running from a timer
    ''' lets the form appear before the modal loading work starts; on failure the form closes,
    ''' otherwise Timer1 continues.
    ''' </summary>
    Private Sub Timer0_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer0.Tick
        Timer0.Enabled = False
        Dim load = New Loading()
        load.Command = "load_check_excel"
        load.RunLoadModal()
        If catchException() Then
            Me.Close()
            Return
        End If

        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Creating and releasing an Excel application checks that Excel automation works here; if it
    ''' fails, runErr and a message are set. Because the fix(4) column change sits in the same Try,
    ''' it runs only when Excel could be started. Under OleDb, each column change is applied once,
    ''' guarded by its db.fix flag. When either change runs, the whole db object is serialized to
    ''' config.bin so the flags survive a restart.
    ''' </summary>
    Friend Sub commissionCheckXLS()
        Dim special_fix As Boolean
        Try
            Dim oExcel As New Excel.ApplicationClass

            releaseObject(oExcel)

            If Not db.fix(4) And db.typeDB = "oledb" Then
                ' Makes sure index 5 exists before the second block reads db.fix(5).
                ReDim Preserve db.fix(5)
                cmd.CommandText = "ALTER TABLE " & dsthuoc_kho & " ALTER COLUMN `thongtin` TEXT(100)"
                cmd.ExecuteNonQuery()
                db.fix(4) = True
                special_fix = True
            End If
        Catch ex As Exception
            ' Only this block sets Loading.runErr; an error in the second block only records
            ' ErrManagement.Err.
            Loading.runErr = True
            ErrManagement.Err = "Máy bạn cần cài Excel 2007 hoặc bản cao hơn nếu muốn dùng chức năng này"
        End Try

        Try
            If Not db.fix(5) And db.typeDB = "oledb" Then
                cmd.CommandText = "ALTER TABLE " & dsthuoc_kho & " ALTER COLUMN `ten_hluong` TEXT(100)"
                cmd.ExecuteNonQuery()
                db.fix(5) = True
                special_fix = True
            End If
            If special_fix Then
                ' FileMode.Create overwrites any existing config.bin.
                Dim fs As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
                Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                bf.Serialize(fs, db)
                fs.Close()
            End If
        Catch ex As Exception
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' All start-up work runs through Timer0 and then Timer1.
    ''' </summary>
    Private Sub ImportExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer0.Enabled = True
    End Sub

    ''' <summary>
    ''' True only while runApp is running.
    ''' </summary>
    Private noclose As Boolean
    ''' <summary>
    ''' Closing is blocked while a load runs. Otherwise it asks before dropping loaded rows, unless
    ''' Fenvaza.quite is set.
    ''' </summary>
    Private Sub ImportExcel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If noclose Then
            Dim fr = New frmDialog("Quá trình nạp file excel chưa hoàn tất. Nếu dóng cửa sổ này sẽ gây lỗi!")
            e.Cancel = True
        ElseIf Not Fenvaza.quite Then
            ' With nothing loaded, the form closes without asking.
            If Not empty Then
                Dim fr = New frmDialog("Chưa hoàn thành nhập dữ liệu, bạn vẫn muốn đóng cửa sổ?", True)
                If frmDialog.ynValue = False Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs once, after Timer0. The adapter type follows db.typeDB, and the stock table is then
    ''' loaded. It shows 61 placeholder rows whose name is three spaces, with the grid disabled.
    ''' empty stays True, so CheckDATA ignores these rows until a file is loaded.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If db.typeDB = "oledb" Then
            adapterx = New OleDb.OleDbDataAdapter
        ElseIf db.typeDB = "mysql" Then
            adapterx = New MySqlDataAdapter
        End If

        Dim load = New Loading()
        load.Command = "load_nhap_excel2"
        load.RunLoadModal()
        If catchException() Then
            Return
        End If

        ' Marks the first stock load as done; btnLoad refreshes stock only once newData reaches 2.
        newData = 1
        dtv = New DataView(dtSet.Tables("tblThuockho2"))
        DtsImport.Tables("tblImport2").Clear()
        For i As Integer = 0 To 60
            r = DtsImport.Tables("tblImport2").NewRow
            r("ten_hluong") = "   "
            DtsImport.Tables("tblImport2").Rows.Add(r)
        Next
        DGView.AutoGenerateColumns = False
        DGView.DataSource = DtsImport.Tables("tblImport2")
        DGView.Enabled = False
    End Sub


    ''' <summary>
    ''' Reads non-deleted stock rows into tblThuockho2, clearing it first so a refill replaces the
    ''' rows instead of adding to them. CheckDATA reads the result by position (0 mathuoc, 1
    ''' ten_hluong, 2 solo, 3 donvi, 4 handung, 5 soluong, 6 giagoc, 7 dongia, 8 thongtin), so the
    ''' select list order must not change.
    ''' </summary>
    Friend Sub commissionLoadNhapExcel()
        Try
            cmd.CommandText = "Select mathuoc, ten_hluong, solo, donvi, handung, soluong, giagoc, dongia, thongtin from " & dsthuoc_kho & " Where del is null"
            adapterx.SelectCommand = cmd
            If dtSet.Tables("tblThuockho2") IsNot Nothing Then dtSet.Tables("tblThuockho2").Clear()
            adapterx.Fill(dtSet, "tblThuockho2")
            ' Key on mathuoc lets btnToData find a stock row with Rows.Find.
            dtSet.Tables("tblThuockho2").PrimaryKey = New DataColumn() {dtSet.Tables("tblThuockho2").Columns("mathuoc")}
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message

        End Try
    End Sub

    Private Sub CheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAll.CheckedChanged
        If DGView.RowCount = 0 Then Return
        ' Writes the check cell of every grid row, including rows shown before a file is loaded.
        For i As Integer = 0 To DGView.RowCount - 1
            DGView.Rows(i).Cells("check").Value = CheckAll.Checked
        Next

    End Sub

    ''' <summary>
    ''' Counts grid rows whose check cell equals True.
    ''' </summary>
    Private Function CountCheckedItem() As Integer
        Dim iResult As Integer = 0
        If DGView.RowCount > 0 Then
            For iX As Integer = 0 To DGView.RowCount - 1
                If DGView.Rows(iX).Cells("check").Value = True Then
                    iResult += 1
                End If
            Next
        End If
        Return iResult
    End Function

    ''' <summary>
    ''' Not allowed while the grid is locked after a fully valid check. Removing a row shifts the
    ''' next one into the same index, so i advances only past kept rows. Example: rows A (checked),
    ''' B, C (checked): A is removed and B moves to 0, i goes to 1, C is removed, then index 1 no
    ''' longer exists and the loop stops.
    ''' </summary>
    Private Sub btnDelSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelSelected.Click
        If DGView.ReadOnly Then Return
        If CountCheckedItem() = 0 Then
            Dim fr = New frmDialog("Chưa có thuốc/vật tư nào được tick chọn")
            Return
        End If

        Dim frm As New frmDialog("Bạn có muốn xóa những dòng được chọn?", True)
        If frmDialog.ynValue = False Then Return
        Dim i As Integer = 0
        Do While checkDGVrecord(i) >= 0
            If DGView.Rows(i).Cells("check").Value Then
                DtsImport.Tables("tblImport2").Rows.Remove(CType(DGView.Rows(i).DataBoundItem, DataRowView).Row)
            Else
                i += 1
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Any error while reading the row, including an index past the last row, returns -1. The
    ''' caller uses only whether the result is at least 0, not the 1 or 0.
    ''' </summary>
    Private Function checkDGVrecord(ByVal index As Integer) As Integer
        On Error GoTo check

        If DGView.Rows(index).Cells("check").Value Then Return 1
        Return 0
check:
        Return -1
    End Function

    ''' <summary>
    ''' Clears all import rows after confirmation and marks the form as having no loaded data.
    ''' </summary>
    Private Sub btnDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAll.Click
        Dim frm As New frmDialog("Bạn có muốn xóa tất cả để nạp lại file từ đầu?", True)
        If frmDialog.ynValue = False Then Return
        Reset()
        empty = True
    End Sub

    ''' <summary>
    ''' Returns the controls to their state before a file is chosen and hides the check-result
    ''' columns. It leaves tblThuockho2, errMessage and newData unchanged, so the next load still
    ''' refreshes stock first.
    ''' </summary>
    Private Sub Reset()
        DtsImport.Tables("tblImport2").Clear()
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
        DGView.Columns("status").Visible = False
        DGView.Columns("ten_hluong_them").Visible = False
        DGView.Columns("solo_them").Visible = False
        DGView.Columns("donvi_them").Visible = False
        DGView.Columns("handung_them").Visible = False
        DGView.Columns("tonkho").Visible = False
        DGView.Columns("thaydoi").Visible = False
        DGView.Enabled = False
        DGView.DataSource = DtsImport.Tables("tblImport2")
    End Sub

    ''' <summary>
    ''' Same loop pattern as btnDelSelected, removing rows whose status is "Bad". The status
    ''' column's visibility shows that CheckDATA has run.
    ''' </summary>
    Private Sub btnDelBad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelBad.Click
        If DGView.ReadOnly Then Return
        If Not DGView.Columns("status").Visible Then
            Dim fr = New frmDialog("Chưa có dòng 'Bad' nào, hãy click nút Kiểm tra dữ liệu trước")
            Return
        End If

        Dim frm As New frmDialog("Bạn có muốn xóa tất cả những dòng 'Bad' ?", True)
        If frmDialog.ynValue = False Then Return
        Dim i As Integer = 0
        Do While checkDGVbad(i) >= 0
            If DGView.Rows(i).Cells("status").Value = "Bad" Then
                DtsImport.Tables("tblImport2").Rows.Remove(CType(DGView.Rows(i).DataBoundItem, DataRowView).Row)
            Else
                i += 1
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Any error while reading the row, including an index past the last row, returns -1; the
    ''' caller only tests whether the result is at least 0.
    ''' </summary>
    Private Function checkDGVbad(ByVal index As Integer) As Integer
        On Error GoTo check

        If DGView.Rows(index).Cells("status").Value = "Good" Then Return 1
        Return 0
check:
        Return -1
    End Function

    ''' <summary>
    ''' btnLoad is enabled only after a file has been chosen with OK.
    ''' </summary>
    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
        Dim fDialog As System.Windows.Forms.OpenFileDialog
        fDialog = New System.Windows.Forms.OpenFileDialog
        Dim Dir As String = ""
        With fDialog
            .Title = "Tìm đến file Excel"
            .Filter = "File Excel |*.xls;*.xlsx"
            .Multiselect = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dir = .FileName
            End If
        End With
        If Dir <> "" Then
            txtfile.Text = Dir
            btnLoad.Enabled = True
            ProgressBar1.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds one ThuocKho2 per import row in SavingImport2.medicine and runs doSaving. Saved rows
    ''' leave the grid; rows SavingImport2 could not place are marked Bad. If any rows remain the
    ''' grid is unlocked and a new check is required; otherwise the form is reset.
    ''' </summary>
    Private Sub btnToData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToData.Click
        If Not CheckConnect() Then reconnect(True)
        Dim n As Integer = DtsImport.Tables("tblImport2").Rows.Count
        ReDim SavingImport2.medicine(n)
        For i As Integer = 0 To n - 1
            SavingImport2.medicine(i) = New ThuocKho2(DtsImport.Tables("tblImport2").Rows(i), Fenvaza.userx)
        Next
        Dim savecl As SavingImport2 = New SavingImport2()
        SavingImport2.typeDB = db.typeDB
        savecl.doSaving()
        If SavingImport2.runErr Then
            MessageBox.Show("Sảy ra lỗi khi nhập dữ liệu:" & vbCrLf & ErrManagement.Err, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf SavingImport2.stopped Then
            Dim frm = New frmDialog("Qúa trình nhập dữ liệu vào kho đã bị dừng lại!")
        End If
        For i As Integer = 0 To SavingImport2.done.Count - 1
            ' done and notdone hold values of "c", the key set at the end of runApp. Rows were
            ' added and never accepted, so Delete removes them from the table and the Rows.Count
            ' test below counts only what is left.
            rr = DtsImport.Tables("tblImport2").Rows.Find(SavingImport2.done.Item(i))
            rr.Delete()
        Next

        Dim mathuocthem As String
        For i As Integer = 0 To SavingImport2.notdone.Count - 1
            rr = DtsImport.Tables("tblImport2").Rows.Find(SavingImport2.notdone.Item(i))
            ' The stock key is read before mathuoc_them is cleared below, then used to delete that
            ' entry from tblThuockho2 so the next check cannot match it again.
            mathuocthem = rr("mathuoc_them").ToString()
            rr("ten_hluong_them") = "<Không có vật tư này trong kho>"
            rr("solo_them") = ""
            rr("donvi_them") = ""
            rr("handung_them") = ""
            rr("tonkho") = ""
            rr("thaydoi") = ""
            rr("mathuoc_them") = ""
            rr("giagoc_them") = ""
            rr("dongia_them") = ""
            rr("thongtin") = ""
            rr("status") = "Bad"
            rr = dtSet.Tables("tblThuockho2").Rows.Find(mathuocthem)
            rr.Delete()
        Next

        If DtsImport.Tables("tblImport2").Rows.Count > 0 Then
            btnKhoa.Visible = False
            btnToData.Enabled = False
            Dim fr = New frmDialog("Các dòng dữ liệu còn lại ở đây chưa nhập được. Click 'Kiểm tra dữ liệu' lần nữa và click 'Nhập dữ liệu' lại")
            DGView.ReadOnly = False
        Else
            DtsImport.Tables("tblImport2").Clear()
            Reset()
            empty = True
            Dim fr = New frmDialog("Nhập dữ liệu từ file Excel vào hệ thống thành công!")
        End If
        NurseWarning.command_to_close = True
        Fenvaza.Timer3.Interval = 500
    End Sub

    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        ' Checking is refused while the grid is locked; afterwards Panel1 is enabled, which makes
        ' btnLoad warn before replacing the data.
        If DGView.ReadOnly Then Return
        CheckDATA()
        Panel1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on the UI thread over all rows of tblImport2. Each row first gets "Good", then is
    ''' looked up in stock by exact name and has its fields validated. countRed starts at 1, loses 1
    ''' per failure and is clamped at 0, so countValid counts rows with no failures. Example: a
    ''' missing quantity and a bad price give -1, clamped to 0, so the row adds nothing.
    ''' </summary>
    Private Sub CheckDATA()
        If empty Then Return
        countValid = 0
        Dim countRed As Integer = 0
        Dim n As Integer = DtsImport.Tables("tblImport2").Rows.Count
        ProgressBar2.Maximum = n
        doubleMed.Clear()

        Dim cF As Integer = 0
        If DGView.RowCount > 0 Then
            ' Remembers the scroll position, which is restored after the cells are rewritten.
            cF = DGView.FirstDisplayedScrollingRowIndex
        End If

        With DtsImport.Tables("tblImport2")

            For i As Integer = 0 To n - 1
                countRed = 1
                .Rows(i)("status") = "Good"
                ' Quotes and backslashes are removed so the name can sit inside the single-quoted
                ' RowFilter literal below.
                .Rows(i)("ten_hluong") = .Rows(i)("ten_hluong").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
                If .Rows(i)("ten_hluong").ToString.Trim = "" Then
                    errMessage(1, .Rows(i)("c")) = "'Tên, hàm lượng' không được để trống"
                    .Rows(i)("status") = "Bad"
                    countRed -= 1
                    .Rows(i)("ten_hluong_them") = ""
                    .Rows(i)("solo_them") = ""
                    .Rows(i)("donvi_them") = ""
                    .Rows(i)("handung_them") = ""
                    .Rows(i)("tonkho") = ""
                    .Rows(i)("thaydoi") = ""
                    .Rows(i)("mathuoc_them") = ""
                    .Rows(i)("giagoc_them") = ""
                    .Rows(i)("dongia_them") = ""
                    .Rows(i)("thongtin") = ""
                ' An empty name skips the stock lookup but still runs the remaining field checks
                ' from Jump.
                GoTo Jump
                Else
                    errMessage(1, .Rows(i)("c")) = ""
                    ' Exact equality; letter case follows the table's CaseSensitive setting.
                    dtv.RowFilter = "ten_hluong='" & .Rows(i)("ten_hluong").ToString & "'"
                End If
                If dtv.Count > 0 Then
                    'tim thay trong kho
                    If .Rows(i)("ten_hluong").ToString = .Rows(i)("ten_hluong_them").ToString And .Rows(i)("ten_hluong_them").ToString <> "<Không có vật tư này trong kho>" Then
                    Else
                        .Rows(i)("ten_hluong_them") = dtv(0).Row(1).ToString
                        .Rows(i)("solo_them") = dtv(0).Row(2).ToString
                        .Rows(i)("donvi_them") = dtv(0).Row(3).ToString
                        ' Positions follow the select list in commissionLoadNhapExcel; the stock
                        ' expiry is shown as yyyy-MM-dd text.
                        .Rows(i)("handung_them") = Format(CDate(dtv(0).Row(4)), "yyyy-MM-dd")
                        .Rows(i)("tonkho") = Format(dtv(0).Row(5), "N0")
                        .Rows(i)("giagoc_them") = dtv(0).Row(6).ToString
                        .Rows(i)("dongia_them") = dtv(0).Row(7).ToString
                        .Rows(i)("thongtin") = dtv(0).Row(8).ToString

                        ' Several stock entries share this name: "Đổi" enables the change popup in
                        ' CellContentClick, and the row is queued for btnXemxet.
                        If dtv.Count > 1 Then
                            .Rows(i)("thaydoi") = "Đổi"
                            doubleMed.Add(CInt(.Rows(i)("c")))
                        Else
                            .Rows(i)("thaydoi") = ""
                        End If

                        .Rows(i)("mathuoc_them") = dtv(0).Row(0).ToString
                    End If
                    errMessage(0, .Rows(i)("c")) = ""

                Else
                    ' No stock entry has this name: the matched columns are cleared and the row is
                    ' marked Bad with the stock-match message.
                    .Rows(i)("ten_hluong_them") = "<Không có vật tư này trong kho>"
                    .Rows(i)("solo_them") = ""
                    .Rows(i)("donvi_them") = ""
                    .Rows(i)("handung_them") = ""
                    .Rows(i)("tonkho") = ""
                    .Rows(i)("thaydoi") = ""
                    .Rows(i)("mathuoc_them") = ""
                    .Rows(i)("giagoc_them") = ""
                    .Rows(i)("dongia_them") = ""
                    .Rows(i)("thongtin") = ""
                    errMessage(0, .Rows(i)("c")) = "Không tìm thấy thuốc/vật tư này trong kho"
                    .Rows(i)("status") = "Bad"
                    countRed -= 1
                End If
' The checks below run for every row, whatever the name and stock lookup found.
Jump:
                'check so luong
                If Not IsNumeric(.Rows(i)("soluong")) Then
                    errMessage(2, .Rows(i)("c")) = "Cột số lượng phải nhập chữ số"
                    .Rows(i)("status") = "Bad"
                    countRed -= 1
                Else
                    ' CLng rounds, so a quantity like "0.4" counts as 0 and is rejected.
                    If CLng(.Rows(i)("soluong")) <= 0 Then
                        errMessage(2, .Rows(i)("c")) = "Cột số lượng phải lớn hơn 0"
                        .Rows(i)("status") = "Bad"
                        countRed -= 1
                    Else
                        errMessage(2, .Rows(i)("c")) = ""
                    End If
                End If

                'check gia goc
                If .Rows(i)("giagoc").ToString.Trim = "" Or .Rows(i)("giagoc").ToString.Trim = "<Như cũ>" Then
                    If errMessage(1, .Rows(i)("c")) = "" Then .Rows(i)("giagoc") = "<Như cũ>"
                    errMessage(4, .Rows(i)("c")) = ""
                Else
                    If Not IsNumeric(.Rows(i)("giagoc")) Then
                        errMessage(4, .Rows(i)("c")) = "Cột giá gốc phải nhập chữ số hoặc để trống"
                        .Rows(i)("status") = "Bad"
                        countRed -= 1
                    Else
                        If CLng(.Rows(i)("giagoc")) < 0 Then
                            errMessage(4, .Rows(i)("c")) = "Cột giá gốc không được nhỏ hơn 0"
                            .Rows(i)("status") = "Bad"
                            countRed -= 1
                        Else
                            errMessage(4, .Rows(i)("c")) = ""
                        End If
                    End If
                End If

                'check don gia
                If .Rows(i)("dongia").ToString.Trim = "" Or .Rows(i)("dongia").ToString.Trim = "<Như cũ>" Then
                    If errMessage(1, .Rows(i)("c")) = "" Then .Rows(i)("dongia") = "<Như cũ>"
                    errMessage(5, .Rows(i)("c")) = ""
                Else
                    If Not IsNumeric(.Rows(i)("dongia")) Then
                        errMessage(5, .Rows(i)("c")) = "Cột giá bán phải nhập chữ số hoặc để trống"
                        .Rows(i)("status") = "Bad"
                        countRed -= 1
                    Else
                        If CLng(.Rows(i)("dongia")) < 0 Then
                            errMessage(5, .Rows(i)("c")) = "Cột giá bán không được nhỏ hơn 0"
                            .Rows(i)("status") = "Bad"
                            countRed -= 1
                        Else
                            errMessage(5, .Rows(i)("c")) = ""
                        End If
                    End If
                End If

                'check han dung
                If .Rows(i)("handung").ToString.Trim = "" Or .Rows(i)("handung").ToString.Trim = "<Như cũ>" Then
                    If errMessage(1, .Rows(i)("c")) = "" Then .Rows(i)("handung") = "<Như cũ>"
                    errMessage(3, .Rows(i)("c")) = ""
                Else
                    If Not IsDate(.Rows(i)("handung")) Then
                        errMessage(3, .Rows(i)("c")) = "Cột hạn dùng không đúng, kiểm tra lại định dạng ngày tháng hoặc để trống"
                        .Rows(i)("status") = "Bad"
                        countRed -= 1
                    Else
                        errMessage(3, .Rows(i)("c")) = ""
                    End If
                End If
                ' Several failures must not take points from other rows.
                If countRed < 0 Then countRed = 0
                countValid += countRed
            Next
        End With

        DGView.Columns("status").Visible = True
        DGView.Columns("ten_hluong_them").Visible = True
        DGView.Columns("solo_them").Visible = True
        DGView.Columns("donvi_them").Visible = True
        DGView.Columns("handung_them").Visible = True
        DGView.Columns("tonkho").Visible = True
        DGView.Columns("thaydoi").Visible = True

        ' The button caption comes from its Tag plus the 1-based position of the next duplicate to
        ' visit.
        If doubleMed.Count > 0 Then
            TextBox2.Visible = True
            TextBox2.Text = TextBox2.Tag.ToString.Replace("@", doubleMed.Count.ToString)
            btnXemxet.Visible = True
            iDMed = 0
            btnXemxet.Text = btnXemxet.Tag.ToString & " (" & (iDMed + 1).ToString & ")"
        Else
            TextBox2.Visible = False
            btnXemxet.Visible = False
        End If

        ' Restored only if the grid had been scrolled down and that row still exists.
        If cF <> 0 And cF < DGView.RowCount Then
            DGView.FirstDisplayedScrollingRowIndex = cF
        End If

        ProgressBar2.Value = CInt(countValid)
        lbTT.Text = countValid.ToString & "/" & n.ToString
        ' Only a fully valid table locks editing and enables import; btnKhoa unlocks it again.
        If countValid = n Then
            btnToData.Enabled = True
            DGView.ReadOnly = True
            btnKhoa.Visible = True
            Dim fr = New frmDialog("Dữ liệu đã được chuẩn hóa toàn bộ. Hiện tại đã khóa chỉnh sửa và có thể tiến hành nhập dữ liệu vào hệ thống")
        Else
            btnToData.Enabled = False
            TextBox1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Polls the shared Loading flags and returns only after one is set: on an error it shows
    ''' ErrManagement.Err, closes the form and returns True, so callers stop. When doneRun is set
    ''' without an error it returns False.
    ''' </summary>
    Private Function catchException() As Boolean
        Do While 1
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            ElseIf Loading.doneRun And Not Loading.runErr Then
                Exit Do
            End If
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Selects the first Bad row and scrolls so it sits three rows below the top: a Bad row at
    ''' index 10 makes index 7 the first visible row, and rows 0 to 2 scroll to the top.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        If Not DGView.Columns("status").Visible Then
            Dim fr = New frmDialog("Chưa có dòng 'Bad' nào, hãy click nút Kiểm tra dữ liệu trước")
            Return
        End If

        Dim cx As Integer
        Dim found As Boolean = False
        For i As Integer = 0 To (DGView.RowCount - 1)
            If DGView.Rows(i).Cells("status").Value = "Bad" Then
                cx = i
                found = True
                Exit For
            End If
        Next
        If Not found Then
            Dim fr = New frmDialog("Không tìm thấy dòng 'Bad' nào")
            Return
        End If
        DGView.Rows(cx).Selected = True
        cx -= 3
        If cx < 0 Then cx = 0
        DGView.FirstDisplayedScrollingRowIndex = cx
    End Sub

    ''' <summary>
    ''' Unlocking disables import, so btnToData needs another fully valid check.
    ''' </summary>
    Private Sub btnKhoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKhoa.Click
        If Not DGView.ReadOnly Then Return
        DGView.ReadOnly = False
        btnToData.Enabled = False
        Dim fr = New frmDialog("Đã mở khóa. Click lại nút 'Kiểm tra dữ liệu' trước khi sẵn sàng nhập dữ liệu vào kho")
    End Sub

    ''' <summary>
    ''' Keeps one hdNhapExcel2 child window in Fenvaza.HD2: a new one is created when none exists or
    ''' the old one is disposed; otherwise the existing one is restored and focused.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Fenvaza.HD2 Is Nothing Then
            Fenvaza.HD2 = New hdNhapExcel2
            Fenvaza.HD2.MdiParent = Fenvaza
            Fenvaza.HD2.Show()
        ElseIf Fenvaza.HD2.IsDisposed Then
            Fenvaza.HD2 = New hdNhapExcel2
            Fenvaza.HD2.MdiParent = Fenvaza
            Fenvaza.HD2.Show()
        Else
            Fenvaza.HD2.WindowState = FormWindowState.Normal
            Fenvaza.HD2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Selects the row whose "c" equals the current doubleMed entry and scrolls as btnFind does.
    ''' The index then moves on, wrapping to 0; with three entries an index of 2 wraps to 0 and the
    ''' caption shows (1).
    ''' </summary>
    Private Sub btnXemxet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXemxet.Click
        Dim cx As Integer
        Dim found As Boolean = False
        For i As Integer = 0 To (DGView.RowCount - 1)
            If DGView.Rows(i).Cells("c").Value = doubleMed(iDMed) Then
                cx = i
                found = True
                Exit For
            End If
        Next
        If Not found Then Return
        DGView.Rows(cx).Selected = True
        cx -= 3
        If cx < 0 Then cx = 0
        DGView.FirstDisplayedScrollingRowIndex = cx
        iDMed += 1
        If iDMed >= doubleMed.Count Then iDMed = 0
        btnXemxet.Text = btnXemxet.Tag.ToString & " (" & (iDMed + 1).ToString & ")"
    End Sub

    Private Sub ImportExcel2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Empties the stock table held in dtSet so its rows do not stay in memory after the form
        ' closes.
        If dtSet.Tables("tblThuockho2") IsNot Nothing Then dtSet.Tables("tblThuockho2").Clear()
    End Sub
End Class
