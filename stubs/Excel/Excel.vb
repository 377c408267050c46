' Stand-in for Microsoft.Office.Interop.Excel: there is no Excel (nor COM) here. These are the Excel
' objects and members that Fenvaza calls; workbooks are opened, written and saved as real .xlsx
' files by ClosedXML. CreateObject("Excel.Application") finds Application by its ProgId.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>Excel itself: its open workbooks.</summary>
    <ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly books As New Workbooks

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return books
            End Get
        End Property

        ''' <summary>ClosedXML writes the xlsx format of Excel 2007 and later (version 12 up).</summary>
        Public ReadOnly Property Version As String
            Get
                Return "16.0"
            End Get
        End Property

        ''' <summary>No build number: 0.</summary>
        Public ReadOnly Property Build As Integer
            Get
                Return 0
            End Get
        End Property

        ''' <summary>Closes the workbooks still open, unsaved.</summary>
        Public Sub Quit()
            books.CloseAll()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly opened As New List(Of Workbook)

        ''' <summary>A new workbook with one sheet, Sheet1.</summary>
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim xl As New XLWorkbook()
            xl.AddWorksheet("Sheet1")
            Return Keep(New Workbook(xl, Me))
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Return Keep(New Workbook(New XLWorkbook(Filename), Me))
        End Function

        Private Function Keep(ByVal wb As Workbook) As Workbook
            opened.Add(wb)
            Return wb
        End Function

        Friend Sub Closed(ByVal wb As Workbook)
            opened.Remove(wb)
        End Sub

        Friend Sub CloseAll()
            For Each wb As Workbook In opened.ToArray()
                wb.Close()
            Next
        End Sub
    End Class

    Public Class Workbook
        Friend ReadOnly Xl As XLWorkbook
        Private ReadOnly owner As Workbooks

        Friend Sub New(ByVal xl As XLWorkbook, ByVal owner As Workbooks)
            Me.Xl = xl
            Me.owner = owner
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            Xl.Dispose()
            owner.Closed(Me)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly book As Workbook

        Friend Sub New(ByVal book As Workbook)
            Me.book = book
        End Sub

        ''' <summary>A sheet by its name or its 1-based position.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                If TypeOf Index Is String Then Return New Worksheet(book, book.Xl.Worksheet(CStr(Index)))
                Return New Worksheet(book, book.Xl.Worksheet(CInt(Index)))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly book As Workbook
        Private ReadOnly sheet As IXLWorksheet

        Friend Sub New(ByVal book As Workbook, ByVal sheet As IXLWorksheet)
            Me.book = book
            Me.sheet = sheet
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(sheet, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber)
            End Get
        End Property

        ''' <summary>From the first to the last cell with content; A1 on an empty sheet.</summary>
        Public ReadOnly Property UsedRange As Range
            Get
                Dim used As IXLRange = sheet.RangeUsed()
                If used Is Nothing Then Return New Range(sheet, 1, 1, 1, 1)
                Dim a = used.RangeAddress
                Return New Range(sheet, a.FirstAddress.RowNumber, a.FirstAddress.ColumnNumber, a.LastAddress.RowNumber, a.LastAddress.ColumnNumber)
            End Get
        End Property

        ''' <summary>Saves the whole workbook, as Excel does.</summary>
        Public Sub SaveAs(ByVal Filename As String)
            book.Xl.SaveAs(Filename)
        End Sub
    End Class

    Public Class Range
        Private ReadOnly sheet As IXLWorksheet
        Private ReadOnly row1, col1, row2, col2 As Integer
        Private ReadOnly asRows As Boolean

        Friend Sub New(ByVal sheet As IXLWorksheet, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer, Optional ByVal asRows As Boolean = False)
            Me.sheet = sheet
            Me.row1 = row1 : Me.col1 = col1 : Me.row2 = row2 : Me.col2 = col2
            Me.asRows = asRows
        End Sub

        ''' <summary>The cell at RowIndex, ColumnIndex counted from this range's top left cell;
        ''' setting it sets that cell's value.</summary>
        Default Public Property Item(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Object
            Get
                Dim r As Integer = row1 + CInt(RowIndex) - 1, c As Integer = col1 + CInt(ColumnIndex) - 1
                Return New Range(sheet, r, c, r, c)
            End Get
            Set(ByVal value As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(sheet, row1, col1, row2, col2)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(sheet, row1, col1, row2, col2, True)
            End Get
        End Property

        ''' <summary>Rows in a Rows range, else cells.</summary>
        Public ReadOnly Property Count As Integer
            Get
                If asRows Then Return row2 - row1 + 1
                Return (row2 - row1 + 1) * (col2 - col1 + 1)
            End Get
        End Property

        ''' <summary>The top left cell's value as Excel gives it: Nothing when blank, Double, String,
        ''' Boolean, Date; an error as its text. Setting it sets every cell of the range.</summary>
        Public Property Value As Object
            Get
                Dim v As XLCellValue = sheet.Cell(row1, col1).Value
                Select Case v.Type
                    Case XLDataType.Blank : Return Nothing
                    Case XLDataType.Boolean : Return v.GetBoolean()
                    Case XLDataType.Number : Return v.GetNumber()
                    Case XLDataType.Text : Return v.GetText()
                    Case XLDataType.DateTime : Return v.GetDateTime()
                    Case XLDataType.TimeSpan : Return v.GetUnifiedNumber()
                    Case Else : Return v.ToString()
                End Select
            End Get
            Set(ByVal value As Object)
                sheet.Range(row1, col1, row2, col2).Value = XLCellValue.FromObject(value)
            End Set
        End Property
    End Class

End Namespace
