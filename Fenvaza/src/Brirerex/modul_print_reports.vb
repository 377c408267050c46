Imports Fenvaza
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports System.Text
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Windows.Forms


Namespace Global.Brirerex
''' <summary>
''' Printing is split into two steps that share module state: an overload of print_microsoft_report
''' configures printdoc, unit and the margins, Export renders the report into m_streams, and Print
''' sends those pages out through PrintPage. Because all of this state is shared, only one job can
''' be handled at a time.
''' </summary>
Module modul_print_reports


    ''' <summary>
    ''' Index of the next page that PrintPage draws; reset to 0 by Print.
    ''' </summary>
    Private m_currentPageIndex As Integer
    ''' <summary>
    ''' Holds one in-memory EMF stream for each rendered page.
    ''' </summary>
    Private m_streams As IList(Of Stream)
    Private printdoc As PrintDocument

    ''' <summary>
    ''' Millimetre page size, set only by the custom-size overload when the unit is not "inch";
    ''' Export uses it in place of the converted paper size.
    ''' </summary>
    Private pw As Integer
    Private ph As Integer
    Private unit As String

    ''' <summary>
    ''' Margins given as millimetre numbers in text form; Export treats an empty string as 0mm.
    ''' </summary>
    Private _mgtop As String
    Private _mgleft As String
    Private _mgright As String
    Private _mgbottom As String


    ''' <summary>
    ''' When the unit is "inch", the width and height are hundredths of an inch as PaperSize
    ''' expects; otherwise they are millimetres and are converted, e.g. 80mm gives 80 * 100 / 25.4 =
    ''' 314.96, which rounds to 315.
    ''' </summary>
    Public Sub print_microsoft_report(ByRef report As Microsoft.Reporting.WinForms.LocalReport, page_width As Integer, page_height As Integer, Optional islandscap As Boolean = False, Optional printer_name As String = Nothing, Optional unit_ As String = "inch", Optional mtop As String = "", Optional mleft As String = "", Optional mright As String = "", Optional mbottom As String = "", Optional copy As Integer = 1)

        printdoc = New PrintDocument()
        printdoc.PrinterSettings.Copies = copy

        unit = unit_

        _mgtop = mtop
        _mgleft = mleft
        _mgright = mright
        _mgbottom = mbottom

        ' In VB an empty string also compares equal to Nothing, so both values keep the default
        ' printer.
        If printer_name <> Nothing Then printdoc.PrinterSettings.PrinterName = printer_name
        If Not printdoc.PrinterSettings.IsValid Then Throw New Exception("Cannot find the specified printer")

        If unit <> "inch" Then
            pw = page_width
            ph = page_height
            page_width = Math.Round((page_width * 100 / 25.4), 0)
            page_height = Math.Round((page_height * 100 / 25.4), 0)
        End If
        Dim custom_paper As New PaperSize("Custom", page_width, page_height)
        printdoc.DefaultPageSettings.PaperSize = custom_paper
        printdoc.DefaultPageSettings.Landscape = islandscap


        Export(report)
        Print()

    End Sub

    ''' <summary>
    ''' Selects the paper by comparing each PaperKind name (e.g. "A4") with paperkind. If several
    ''' entries match, the last one is kept.
    ''' </summary>
    Public Sub print_microsoft_report(report As Microsoft.Reporting.WinForms.LocalReport, Optional paperkind As String = "A4", Optional islandscap As Boolean = False, Optional printer_name As String = Nothing, Optional unit_ As String = "inch", Optional mtop As String = "", Optional mleft As String = "", Optional mright As String = "", Optional mbottom As String = "", Optional copy As Integer = 1)
        printdoc = New PrintDocument()
        printdoc.PrinterSettings.Copies = copy


        unit = unit_

        _mgtop = mtop
        _mgleft = mleft
        _mgright = mright
        _mgbottom = mbottom


        If printer_name <> Nothing Then printdoc.PrinterSettings.PrinterName = printer_name
        If Not printdoc.PrinterSettings.IsValid Then Throw New Exception("Cannot find the specified printer")


        Dim x_page As Boolean = False
        Dim ps As PaperSize
        For i As Integer = 0 To printdoc.PrinterSettings.PaperSizes.Count - 1
            If printdoc.PrinterSettings.PaperSizes(i).Kind.ToString() = paperkind Then
                ps = printdoc.PrinterSettings.PaperSizes(i)
                printdoc.DefaultPageSettings.PaperSize = ps
                x_page = True
            End If
        Next

        If x_page = False Then Throw New Exception("paper size is invalid")

        printdoc.DefaultPageSettings.Landscape = islandscap

        Export(report)
        Print()

    End Sub


    ''' <summary>
    ''' Rendering callback that gives every page a new MemoryStream kept in m_streams; the name,
    ''' encoding and MIME arguments are not used.
    ''' </summary>
    Private Function CreateStream(name As String, fileNameExtension As String, enc As Encoding, mimeType As String, willSeek As Boolean) As Stream
        Dim ms As Stream = New MemoryStream
        m_streams.Add(ms)

        Return ms
    End Function
    Private Sub Export(report As Microsoft.Reporting.WinForms.LocalReport)

        Dim deviceInfo As String
        Dim warnings As Warning()

        Dim page_h, page_w As Integer

        Dim m_l, m_r, m_t, m_b As String

        ' In landscape, width and height are swapped so that the rendered page matches its printed
        ' orientation.
        If printdoc.DefaultPageSettings.Landscape Then
            page_w = printdoc.DefaultPageSettings.PaperSize.Height
            page_h = printdoc.DefaultPageSettings.PaperSize.Width
        Else
            page_w = printdoc.DefaultPageSettings.PaperSize.Width
            page_h = printdoc.DefaultPageSettings.PaperSize.Height
        End If

        ' Converts hundredths of an inch to millimetres and stores the result in an Integer, e.g.
        ' an A4 width of 827 gives 210.058, which is stored as 210.
        If unit = "inch" Then
            page_w = page_w * 25.4 / 100
            page_h = page_h * 25.4 / 100
        Else
            page_w = pw
            page_h = ph
        End If


        m_t = "0mm"
        If _mgtop <> "" Then m_t = _mgtop & "mm"

        m_l = "0mm"
        If _mgleft <> "" Then m_l = _mgleft & "mm"

        m_r = "0mm"
        If _mgright <> "" Then m_r = _mgright & "mm"

        m_b = "0mm"
        If _mgbottom <> "" Then m_b = _mgbottom & "mm"

        deviceInfo = "<DeviceInfo><OutputFormat>EMF</OutputFormat><PageWidth>" & page_w & "mm</PageWidth><PageHeight>" & page_h & "mm</PageHeight><MarginTop>" & m_t & "</MarginTop><MarginLeft>" & m_l & "</MarginLeft><MarginRight>" & m_r & "</MarginRight><MarginBottom>" & m_b & "</MarginBottom></DeviceInfo>"


        warnings = Nothing
        m_streams = New List(Of Stream)()
        Try
            ' The "Image" renderer with EMF output calls CreateStream once per page.
            report.Render("Image", deviceInfo, AddressOf CreateStream, warnings)

        Catch ex As Exception
            ' Render errors, including every inner exception, are shown in message boxes rather
            ' than thrown; Print then throws if no pages were produced.
            Dim l As Exception = ex
            Do Until l Is Nothing
                MsgBox(l.Message)
                l = l.InnerException
            Loop
        End Try

        ' Each stream is rewound so that the Metafile in PrintPage reads the page from its start.
        For Each strm As Stream In m_streams
            strm.Position = 0
        Next
    End Sub
    Private Sub PrintPage(sender As Object, ev As PrintPageEventArgs)
        Dim pageImage As New Metafile(m_streams(m_currentPageIndex))

        ' Shifting back by the hard margins places the page image at the physical corner of the
        ' sheet instead of at the edge of the printable area.
        Dim adjustedRect As New Rectangle(ev.PageBounds.Left - CInt(ev.PageSettings.HardMarginX), ev.PageBounds.Top - CInt(ev.PageSettings.HardMarginY), ev.PageBounds.Width, ev.PageBounds.Height)

        ev.Graphics.FillRectangle(Brushes.White, adjustedRect)
        ev.Graphics.DrawImage(pageImage, adjustedRect)
        pageImage.Dispose()
        m_currentPageIndex += 1
        ev.HasMorePages = (m_currentPageIndex < m_streams.Count)


    End Sub
    Private Sub Print()
        If m_streams Is Nothing OrElse m_streams.Count = 0 Then
            Throw New Exception("Error: no stream to print.")
        End If

        ' The handler is attached to the PrintDocument that was just created for this job.
        AddHandler printdoc.PrintPage, AddressOf PrintPage

        m_currentPageIndex = 0
        Try
            ' Printing runs synchronously, and the page streams are disposed afterwards even if it
            ' fails.
            printdoc.Print()
        Finally
            For Each strm As Stream In m_streams
                strm.Dispose()
            Next
        End Try

    End Sub

End Module
End Namespace
