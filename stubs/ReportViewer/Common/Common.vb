' Stand-in for Microsoft.ReportViewer.Common (Microsoft Report Viewer): there is no report engine
' here, and the .rdlc layouts are not rebuilt. LocalReport keeps the data sources and parameters it
' is given and renders them plainly (title, parameters, one table per data source) as EMF pages that
' hold only filled polygons, the part of EMF that Mono's libgdiplus plays back.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Text

<Assembly: Runtime.CompilerServices.InternalsVisibleTo("Microsoft.ReportViewer.WinForms")>

Namespace Microsoft.Reporting.WinForms

    Public Delegate Function CreateStreamCallback(ByVal name As String, ByVal extension As String, ByVal encoding As Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As Stream

    <Serializable()>
    Public Class ReportParameter
        Friend ReadOnly Name As String
        Friend ReadOnly Value As String

        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    <Serializable()>
    Public Class ReportDataSource
        Friend ReadOnly Name As String
        Friend ReadOnly Table As DataTable

        Public Sub New(ByVal name As String, ByVal dataSourceValue As DataTable)
            Me.Name = name
            Table = dataSourceValue
        End Sub
    End Class

    <Serializable()>
    Public Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)
    End Class

    ''' <summary>Rendering here gives no warnings.</summary>
    Public Class Warning
    End Class

    <Serializable()>
    Public Class LocalReport
        Private ReadOnly sources As New ReportDataSourceCollection
        Friend ReadOnly Parameters As New List(Of ReportParameter)

        Public Property ReportEmbeddedResource As String
        Public Property DisplayName As String

        Public ReadOnly Property DataSources As ReportDataSourceCollection
            Get
                Return sources
            End Get
        End Property

        ''' <summary>A parameter given again replaces the one of the same name.</summary>
        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In parameters
                Me.Parameters.RemoveAll(Function(q) q.Name = p.Name)
                Me.Parameters.Add(p)
            Next
        End Sub

        ''' <summary>DisplayName, else the report resource's own name ("Fenvaza.TongKho.rdlc" gives TongKho).</summary>
        Friend ReadOnly Property Title As String
            Get
                If Not String.IsNullOrEmpty(DisplayName) Then Return DisplayName
                If String.IsNullOrEmpty(ReportEmbeddedResource) Then Return "Report"
                Dim parts() As String = ReportEmbeddedResource.Split("."c)
                Return parts(Math.Max(0, parts.Length - 2))
            End Get
        End Property

        ''' <summary>Renders format "Image" as one EMF stream per page, sized by the PageWidth,
        ''' PageHeight and Margin* entries of deviceInfo (mm or in; A4 when left out).</summary>
        Public Sub Render(ByVal format As String, ByVal deviceInfo As String, ByVal createStream As CreateStreamCallback, ByRef warnings As Warning())
            If Not String.Equals(format, "Image", StringComparison.OrdinalIgnoreCase) Then Throw New NotSupportedException("The Report Viewer stand-in renders only Image (EMF).")
            Dim info As New Xml.XmlDocument()
            If Not String.IsNullOrEmpty(deviceInfo) Then info.LoadXml(deviceInfo)
            Dim book As New PageBook(Units(info, "PageWidth", 210), Units(info, "PageHeight", 297), Units(info, "MarginLeft", 0), Units(info, "MarginTop", 0), Units(info, "MarginRight", 0), Units(info, "MarginBottom", 0))
            book.Row({Title}, 45)
            For Each p As ReportParameter In Parameters
                book.Row({p.Name & ": " & p.Value}, 30)
            Next
            For Each ds As ReportDataSource In sources
                If ds.Table Is Nothing Then Continue For
                book.Row({""}, 30)
                book.Row(ds.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray(), 30, True)
                For Each r As DataRow In ds.Table.Rows
                    If r.RowState <> DataRowState.Deleted Then book.Row(r.ItemArray.Select(Function(v) Convert.ToString(v)).ToArray(), 30)
                Next
            Next
            For i As Integer = 0 To book.Pages.Count - 1
                Dim bytes() As Byte = book.Pages(i).ToBytes()
                createStream(Title & "_" & (i + 1), "emf", Nothing, "image/emf", False).Write(bytes, 0, bytes.Length)
            Next
            warnings = New Warning() {}
        End Sub

        ''' <summary>A deviceInfo length such as "210mm" or "8.5in" in tenths of a millimetre.</summary>
        Private Shared Function Units(ByVal info As Xml.XmlDocument, ByVal name As String, ByVal mmDefault As Double) As Integer
            Dim node As Xml.XmlNode = info.SelectSingleNode("//" & name)
            Dim mm As Double = mmDefault
            If node IsNot Nothing Then
                Dim text As String = node.InnerText.Trim().ToLowerInvariant()
                If text.EndsWith("in") Then
                    mm = Double.Parse(text.Substring(0, text.Length - 2), Globalization.CultureInfo.InvariantCulture) * 25.4
                Else
                    mm = Double.Parse(text.Replace("mm", ""), Globalization.CultureInfo.InvariantCulture)
                End If
            End If
            Return CInt(mm * 10)
        End Function
    End Class

    ''' <summary>Lays rows of equal-width cells down the pages, in tenths of a millimetre.</summary>
    Friend Class PageBook
        Friend ReadOnly Pages As New List(Of EmfPage)
        Private ReadOnly width, height, left, top, right, bottom As Integer
        Private y As Integer

        Friend Sub New(ByVal width As Integer, ByVal height As Integer, ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.width = width : Me.height = height
            Me.left = left : Me.top = top : Me.right = right : Me.bottom = bottom
        End Sub

        ''' <summary>One line of text em units high; rule draws a line under it.</summary>
        Friend Sub Row(ByVal cells() As String, ByVal em As Integer, Optional ByVal rule As Boolean = False)
            Dim lineHeight As Integer = em * 7 \ 5
            If Pages.Count = 0 OrElse y + lineHeight > height - bottom Then
                Pages.Add(New EmfPage(width, height))
                y = top
            End If
            Dim page As EmfPage = Pages(Pages.Count - 1)
            Dim cellWidth As Single = CSng(width - left - right) / cells.Length
            For c As Integer = 0 To cells.Length - 1
                page.Text(cells(c), left + c * cellWidth, y, em, left + (c + 1) * cellWidth - em \ 3)
            Next
            y += lineHeight
            If rule Then page.Rectangle(left, y - em \ 5, width - right, y - em \ 5 + 2)
        End Sub
    End Class

    ''' <summary>One EMF page of filled polygons, black or white.</summary>
    Friend Class EmfPage
        Private ReadOnly width, height As Integer
        Private ReadOnly body As New MemoryStream()
        Private ReadOnly out As BinaryWriter
        Private records As Integer
        Private slot As Integer
        Private whiteBrush As Boolean

        Friend Sub New(ByVal width As Integer, ByVal height As Integer)
            Me.width = width
            Me.height = height
            out = New BinaryWriter(body)
        End Sub

        ''' <summary>Text with its top left at x, y as glyph outlines; glyph parts past right are
        ''' left out. A contour inside an odd number of others is a hole and is painted white.</summary>
        Friend Sub Text(ByVal s As String, ByVal x As Single, ByVal y As Single, ByVal em As Single, ByVal right As Single)
            If String.IsNullOrEmpty(s) Then Return
            Dim contours As New List(Of PointF())
            Using path As New GraphicsPath()
                path.AddString(s, FontFamily.GenericSansSerif, FontStyle.Regular, em, New PointF(x, y), StringFormat.GenericTypographic)
                If path.PointCount = 0 Then Return
                path.Flatten()
                Dim pts() As PointF = path.PathPoints, types() As Byte = path.PathTypes
                Dim start As Integer = 0
                For i As Integer = 1 To pts.Length
                    If i = pts.Length OrElse (types(i) And 7) = 0 Then
                        Dim c(i - start - 1) As PointF
                        Array.Copy(pts, start, c, 0, c.Length)
                        If c.Length > 2 Then contours.Add(c)
                        start = i
                    End If
                Next
            End Using
            Dim depth() As Integer = contours.Select(Function(c) contours.Where(Function(o) o IsNot c AndAlso Inside(o, c(0))).Count()).ToArray()
            For d As Integer = 0 To depth.Max()
                For k As Integer = 0 To contours.Count - 1
                    If depth(k) = d AndAlso contours(k).Max(Function(p) p.X) <= right Then Polygon(contours(k), d Mod 2 = 1)
                Next
            Next
        End Sub

        Friend Sub Rectangle(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            Polygon({New PointF(x1, y1), New PointF(x2, y1), New PointF(x2, y2), New PointF(x1, y2)}, False)
        End Sub

        Private Shared Function Inside(ByVal poly() As PointF, ByVal p As PointF) As Boolean
            Dim result As Boolean = False
            Dim j As Integer = poly.Length - 1
            For i As Integer = 0 To poly.Length - 1
                If (poly(i).Y > p.Y) <> (poly(j).Y > p.Y) AndAlso p.X < (poly(j).X - poly(i).X) * (p.Y - poly(i).Y) / (poly(j).Y - poly(i).Y) + poly(i).X Then result = Not result
                j = i
            Next
            Return result
        End Function

        ''' <summary>EMR_POLYGON16. When the colour changes a new solid brush is made in the other of
        ''' two handles, selected, and the old one deleted: the order libgdiplus plays.</summary>
        Private Sub Polygon(ByVal pts() As PointF, ByVal white As Boolean)
            If slot = 0 OrElse white <> whiteBrush Then
                Dim last As Integer = slot
                slot = If(slot = 1, 2, 1)
                whiteBrush = white
                Record(39, 24, slot, 0, If(white, &HFFFFFF, 0), 0)   ' EMR_CREATEBRUSHINDIRECT
                Record(37, 12, slot)                                   ' EMR_SELECTOBJECT
                If last <> 0 Then Record(40, 12, last)                 ' EMR_DELETEOBJECT
            End If
            Dim xs() As Short = pts.Select(Function(p) CShort(Math.Round(p.X))).ToArray()
            Dim ys() As Short = pts.Select(Function(p) CShort(Math.Round(p.Y))).ToArray()
            Record(86, 28 + 4 * pts.Length, xs.Min(), ys.Min(), xs.Max(), ys.Max(), pts.Length)
            For i As Integer = 0 To pts.Length - 1
                out.Write(xs(i))
                out.Write(ys(i))
            Next
        End Sub

        ''' <summary>Writes a record's type, size and leading 32-bit fields.</summary>
        Private Sub Record(ByVal type As Integer, ByVal size As Integer, ByVal ParamArray fields() As Integer)
            out.Write(type)
            out.Write(size)
            For Each f As Integer In fields
                out.Write(f)
            Next
            records += 1
        End Sub

        ''' <summary>EMR_HEADER (one device unit is 0.1 mm), the records, EMR_EOF.</summary>
        Friend Function ToBytes() As Byte()
            Dim all As New MemoryStream()
            Dim w As New BinaryWriter(all)
            For Each v As Integer In {1, 88, 0, 0, width - 1, height - 1, 0, 0, width * 10, height * 10, &H464D4520, &H10000, 88 + CInt(body.Length) + 20, records + 2}
                w.Write(v)
            Next
            w.Write(CShort(3)) : w.Write(CShort(0))
            For Each v As Integer In {0, 0, 0, width, height, width \ 10, height \ 10}
                w.Write(v)
            Next
            out.Flush()
            body.WriteTo(all)
            For Each v As Integer In {14, 20, 0, 16, 20}
                w.Write(v)
            Next
            Return all.ToArray()
        End Function
    End Class

End Namespace
