' Writes the rows of a DataGridView to an Excel workbook through Excel COM automation, saves it in
' an Excels folder beside the program, and then opens it. doSaving first checks that an Excel
' instance can be created and then shows the modal box. The box's Shown handler starts RunApp,
' which builds and saves the sheet, and Observe, which copies the row counter i and the
' remaining-cell counter k into the bar and text box. Observe closes the box once doneRun or
' runErr is set. The last excColumn grid columns are left out, and btnHuy aborts the writer and
' saves what has been written so far.
Imports System.Threading
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Reflection.Missing


Public Class Exporting

#Region "Variable"
    Private xTest As Excel.Application
    Private xlApp As Excel.Application
    Private xlWorkBook As Excel.Workbook
    Private xlWorkSheet As Excel.Worksheet
    Private i As Integer = 0
    Private k As Long
    Private DGVx As DataGridView
    Private filesave As String
    Private excColumn As Integer
    Private pathFile As String
    Private ext As String
    ''' <summary>
    ''' The threads are created with the form, so each box instance can start them only once.
    ''' </summary>
    Private appR As New Threading.Thread(AddressOf RunApp)
    Private appO As New Threading.Thread(AddressOf Observe)
    Public Shared meOn As Boolean
#End Region
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        doneRun = False
        runErr = False
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal DGVxx As DataGridView, ByVal filesavexx As String, Optional ByVal excColumnx As Integer = 0)
        Me.New()
        DGVx = DGVxx
        filesave = filesavexx
        excColumn = excColumnx
        ' Versions above 11 get xlsx, and all others get xls.
        If ExExcel.GetExcelVersion > 11 Then : ext = "xlsx"
        Else : ext = "xls"
        End If
    End Sub

    Public Function doSaving() As Boolean
        Try
            ' A throwaway Excel instance tests that automation is available, and it is released
            ' right away.
            xTest = New Excel.ApplicationClass
        Catch ex As Exception
            MessageBox.Show("Máy bạn cần cài Excel phiên bản 2007 trở lên trước khi sử dụng tính năng này", "Báo lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Me.releaseObject(xTest)
        Me.ShowDialog()
        If runErr Then : Return False
        Else : Return True
        End If
    End Function
    ' The work starts once the box is shown, as Loading's does: a box ended while Mono shows it breaks its ShowDialog.
    Private Sub Saving_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        meOn = True
        ' The bar's Maximum is the last row index, because i takes row indexes.
        tientrinhBar.Maximum = DGVx.RowCount - 1
        k = (DGVx.ColumnCount - excColumn) * DGVx.RowCount
        Dim minute As Long = 0
        ' The estimate assumes 47 cells per second; the Double result is rounded when stored in a
        ' Long, so 470 cells give 10 seconds and 0 minutes.
        Dim second As Long = k / 47
        minute = second / 60
        second = second - minute * 60
        Label1.Text = "Đang xử lý (mất khoảng " & minute & " phút " & second & " giây)..."

        CheckForIllegalCrossThreadCalls = False

        appR.IsBackground = True
        appO.IsBackground = True

        appR.Start()
        appO.Start()
    End Sub
    Private Sub RunApp()
        Dim col As Integer
        Dim row As Integer
        Dim misValue As Object = System.Reflection.Missing.Value
        ' Deletes earlier exports with this base name, both plain and _0 to _99; any that could
        ' not be deleted push the new name to the first free _N suffix.
        CleanGarbage(My.Application.Info.DirectoryPath & "\Excels\" & filesave, ext)
        pathFile = My.Application.Info.DirectoryPath & "\Excels\" & filesave
        Dim pathFilex As String = ""
        Try
            If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Excels") Then
                Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Excels")
            End If

            If File.Exists(pathFile & "." & ext) Then
                For i As Integer = 0 To 100
                    pathFilex = pathFile & "_" & i
                    If Not File.Exists(pathFilex & "." & ext) Then
                        pathFile = pathFilex
                        Exit For
                    End If
                    If i = 100 Then
                        ' With no free name up to _100, the run ends with runErr set.
                        Throw New ApplicationException("No file")
                    End If
                Next
            End If
        Catch exx As Exception
            runErr = True
            Console.WriteLine(exx.Message)
            Exit Sub
        End Try
        pathFile = pathFile & "." & ext
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Try
            xlApp = New Excel.ApplicationClass
        Catch ex As Exception
            ' If Excel cannot start, the message is shown and only doneRun is set, so doSaving
            ' returns True.
            MsgBox(ex.Message)
            doneRun = True
            Exit Sub
        End Try

        xlWorkBook = xlApp.Workbooks.Add(misValue)
        xlWorkSheet = CType(xlWorkBook.Sheets("Sheet1"), Excel.Worksheet)

        For i As Integer = 1 To DGVx.Columns.Count - excColumn
            ' Excel cells are 1-based: headers go in row 1, and grid row r goes to Excel row r +
            ' 2.
            xlWorkSheet.Cells(1, i) = DGVx.Columns(i - 1).HeaderText
        Next
        ' The loop named col walks grid rows and the loop named row walks columns, so DGVx(row,
        ' col) is (column, row).
        For col = 0 To DGVx.RowCount - 1
            i = col
            For row = 0 To DGVx.ColumnCount - 1 - excColumn
                ' Counts down once per written cell, so txtCells shows how many cells are left.
                k = k - 1
                xlWorkSheet.Cells(col + 2, row + 1) = Convert.ToString(DGVx(row, col).Value)
            Next
        Next

        xlWorkSheet.SaveAs(pathFile)
        xlWorkBook.Close()
        xlApp.Quit()

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)

        ' Where no program opens the file (Mono opens none), it stays in the Excels folder.
        Try
            System.Diagnostics.Process.Start(pathFile)
        Catch
        End Try
        doneRun = True
    End Sub

    ''' <summary>
    ''' obj is passed ByVal, so setting it to Nothing only clears the local copy; GC.Collect runs
    ''' whether or not the release succeeded.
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
    Private Sub CleanGarbage(ByVal filename As String, ByVal ext As String)
        ' Files that are missing or locked are passed over without an error.
        On Error Resume Next
        If File.Exists(filename & "." & ext) Then
            File.Delete(filename & "." & ext)
        End If
        For i As Integer = 0 To 99
            On Error Resume Next
            If File.Exists(filename & "_" & i & "." & ext) Then
                File.Delete(filename & "_" & i & "." & ext)
            End If
        Next
    End Sub
    Private Sub Observe()
        While True
            ' Set on the form's thread and only when changed: Mono's ProgressBar repaints on every set of
            ' Value, and repaints from this thread break Mono's drawing.
            If tientrinhBar.Value <> i Then Invoke(Sub() tientrinhBar.Value = i)
            If txtCells.Text <> CStr(k) Then Invoke(Sub() txtCells.Text = k)
            If doneRun Then : Exit While
            ElseIf runErr Then : Exit While
            End If
            ' Yields for a moment between polls.
            Threading.Thread.Sleep(1)
        End While
        ' The box ends on its own thread, through its DialogResult (it is shown modally).
        Invoke(Sub() DialogResult = DialogResult.OK)
    End Sub
    Private Sub Saving_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = (Keys.Alt Or Keys.F4) Then
            e.Handled = True
        ElseIf e.KeyData = Keys.Escape Then
            e.Handled = True
        End If
    End Sub
    Public Shared runErr As Boolean = False
    Public Shared doneRun As Boolean = False

    Private Sub btnHuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHuy.Click
        ' Stops the writer thread, then saves the partial workbook; errors are ignored, as when
        ' Excel was never started.
        appR.Abort()
        Try
            xlWorkSheet.SaveAs(pathFile)
            xlWorkBook.Close()
            xlApp.Quit()
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        Catch
        End Try
        ' Lets Observe close the box.
        doneRun = True
    End Sub

    Private Sub Exporting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        meOn = False
    End Sub
End Class
