Imports Excel = Microsoft.Office.Interop.Excel

Module ExExcel
    Public Sub ExportExcel(ByVal DGVx As DataGridView, ByVal filesave As String, Optional ByVal excColumn As Integer = 0)

        Dim misValue As Object = System.Reflection.Missing.Value
        ' Before the export, this deletes filesave.xlsx and filesave_0 to filesave_99.xlsx from
        ' the Excels folder, ignoring any failures, so the free-name search below usually settles
        ' on the base name.
        CleanGarbage(My.Application.Info.DirectoryPath + "\Excels\" + filesave, "xlsx")

        Dim xla As Excel.Application = New Excel.Application
        Dim xlw As Excel.Workbook = xla.Workbooks.Add(misValue)
        Dim xls As Excel.Worksheet = xlw.Sheets("Sheet1")

        ' excColumn drops that many grid columns from the right. Excel cells are 1-based, so cell
        ' column colE takes grid column colE - 1; for example, 5 columns with excColumn 2 export
        ' grid columns 0 to 2.
        For colE As Integer = 1 To DGVx.Columns.Count - excColumn
            xls.Cells(1, colE) = DGVx.Columns(colE - 1).HeaderText
        Next
        For rowD As Integer = 0 To DGVx.RowCount - 1
            For colD As Integer = 0 To DGVx.ColumnCount - 1 - excColumn
                ' Data starts on sheet row 2, under the header row. Convert.ToString turns a
                ' Nothing cell value into "".
                xls.Cells(rowD + 2, colD + 1) = Convert.ToString(DGVx.Item(colD, rowD).Value)
            Next
        Next
        Dim FilePath As String = My.Application.Info.DirectoryPath + "\Excels\" + filesave
        Dim xlsEName As String = ""
        Try
            If Not System.IO.Directory.Exists(My.Application.Info.DirectoryPath + "\Excels") Then
                System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath + "\Excels")
            End If
            ' If the base name is taken, suffixes _0 to _100 are tried in turn. The throw at 100
            ' runs only when _100 also exists, because a free name exits the loop before the throw
            ' is reached.
            If System.IO.File.Exists(FilePath & ".xlsx") Then
                Dim ind As Integer
                For ind = 0 To 100
                    xlsEName = (FilePath & "_" & ind)
                    If Not System.IO.File.Exists(xlsEName & ".xlsx") Then FilePath = xlsEName : Exit For
                    If ind = 100 Then Throw New ApplicationException("No file")
                Next
            End If
            FilePath = FilePath & ".xlsx"
            xls.SaveAs(FilePath)
        Catch ex As Exception
            MsgBox(ex.Message)
            MessageBox.Show("Không thể lưu file Excel", "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
            xlw.Close(False)
            xla.Quit()
            releaseObject(xla)
            releaseObject(xlw)
            releaseObject(xls)
            Return
        End Try
        xlw.Close()
        xla.Quit()

        releaseObject(xla)
        releaseObject(xlw)
        releaseObject(xls)

        ' The saved workbook is opened with whatever program the system associates with .xlsx.
        Process.Start(FilePath)
    End Sub
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' The Finally forces a collection whether or not the COM release succeeded.
            GC.Collect()
        End Try
    End Sub
    Private Sub CleanGarbage(ByVal filename As String, ByVal ext As String)
        ' With On Error Resume Next, a delete that fails is skipped and the loop still reaches the
        ' later suffixes.
        On Error Resume Next
        If IO.File.Exists(filename & "." & ext) Then IO.File.Delete(filename & "." & ext)

        Dim i As Integer
        For i = 0 To 99
            On Error Resume Next
            If IO.File.Exists(filename & "_" & i & "." & ext) Then IO.File.Delete(filename & "_" & i & "." & ext)
        Next i
    End Sub
    ''' <summary>
    ''' This strips dots, commas and minus signs, then regroups the digits with N0. For example,
    ''' "1.234,5" becomes "12345" and then "12,345" under a culture that uses a comma as the group
    ''' separator. A negative entry therefore comes back positive.
    ''' </summary>
    Public Sub ValidateText(ByVal txt As TextBox)
        If (txt.Text.Length > 0) Then
            txt.Text = txt.Text.Replace(".", "")
            txt.Text = txt.Text.Replace(",", "")
            txt.Text = txt.Text.Replace("-", "")
        End If

        If Not IsNumeric(txt.Text) Then
            txt.Text = "0"
        Else
            Try
                ' A value too large for Long makes CLng throw, and the text becomes "0".
                txt.Text = Format(CLng(txt.Text), "N0")
            Catch
                txt.Text = "0"

            End Try
        End If
    End Sub
    Public Function GetExcelVersion() As Integer
        Dim oXcel As Object = Nothing
        ' This stays 0 if Excel cannot be created or its version cannot be read as an Integer.
        Dim nVersion As Integer = 0 ' default: Excel is not installed
        Dim nBuild As Integer = 0 ' if this needed specifically
        Try
            oXcel = CreateObject("Excel.Application")
            nVersion = oXcel.Version
            nBuild = oXcel.Build
        Catch ex As Exception
        Finally
            Try
                ' oXcel is still Nothing when CreateObject failed, so the release is wrapped in
                ' its own Try.
                Runtime.InteropServices.Marshal.ReleaseComObject(oXcel)
            Catch
            End Try
            GC.Collect()
        End Try
        Return nVersion
    End Function
    ''' <summary>
    ''' This removes commas, dots and apostrophes, so "1,250.000" gives 1250000. The String is
    ''' converted to Long on return, and anything non-numeric becomes 0.
    ''' </summary>
    Public Function XoaDau(ByVal textx As String) As Long
        textx = textx.Replace(",", "")
        textx = textx.Replace(".", "")
        textx = textx.Replace("'", "")
        If Not IsNumeric(textx) Then
            textx = "0"
        End If

        Return textx
    End Function
    ''' <summary>
    ''' After removing *, ', " and \, only one segment around % is kept. "ab%cd" gives "ab", while
    ''' "%abc%def" gives "abc", the part between the first two percent signs.
    ''' </summary>
    Public Function TextFilter(ByVal textbox As Control) As String
        Dim text As String = textbox.Text.Replace("*", "").Replace("'", "").Replace("""", "").Replace("\", "")
        Dim pos As Integer = text.IndexOf("%")
        If pos > -1 Then
            Dim tokens() As String = Split(text, "%")
            If pos = 0 Then
                text = tokens(1)
            Else
                text = tokens(0)
            End If
        Else
        End If
        Return text.Trim

    End Function
    Public Class DoiNgayThang_class
        Dim sep As String = ""
        ''' <summary>
        ''' The fourth separator is replaced in the constructor by the first non-digit character
        ''' found in the input.
        ''' </summary>
        Dim separator() As String = {"-", "/", " ", sep}
        Dim d As String
        Dim d_input As Date
        Public Sub New(ByVal dd As String)
            d = dd
            separator(3) = getSep()
            d_input = CDate("2000-01-01")
        End Sub
        Private Function getSep() As String
            Dim rptext As String = ""
            ' If every character is a digit, sep stays "", and DoiNgayThang_check returns False.
            For i As Integer = 0 To d.Length - 1
                If Not IsNumeric(d(i).ToString) Then
                    rptext = d(i)
                    Exit For
                End If
            Next
            sep = rptext
            Return rptext
        End Function
        Public Function DoiNgayThang_check() As Boolean
            Dim check As Boolean = False
            If sep = "" Then
                Return check
            End If
            Dim ds_ngay() As String
            Dim k As Integer
            ' The separators are tried in order "-", "/", " " and then the detected one. The first
            ' split that yields exactly three parts wins.
            For k = 0 To separator.Count - 1
                ds_ngay = Split(d, separator(k))
                If ds_ngay.Count = 3 Then Exit For
            Next k
            If ds_ngay.Count <> 3 Then
                Return check
            End If
            ' The parts are read as day, month and year and rebuilt as year-month-day for IsDate,
            ' so "25/12/2020" is tested as "2020-12-25".
            If (Not IsDate(ds_ngay(2) & "-" & ds_ngay(1) & "-" & ds_ngay(0))) Then
                Return check
            Else
                check = True
            End If
            Return check
        End Function
        Public Function DoiNgayThang_input() As Date
            ' 2000-01-01 is returned whenever the input cannot be split into three parts or the
            ' rebuilt string is not a date.
            Dim rpdate As Date = CDate("2000-01-01")
            Dim ds_ngay() As String
            Dim k As Integer
            For k = 0 To separator.Count - 1
                ds_ngay = Split(d, separator(k))
                If ds_ngay.Count = 3 Then Exit For
            Next k
            If ds_ngay.Count <> 3 Then
                Return rpdate
            End If
            If (Not IsDate(ds_ngay(2) & "-" & ds_ngay(1) & "-" & ds_ngay(0))) Then
                Return rpdate
            Else
                rpdate = CDate(ds_ngay(2) & "-" & ds_ngay(1) & "-" & ds_ngay(0))
            End If
            Return rpdate
        End Function


    End Class


End Module
