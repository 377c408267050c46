' Stand-in for Microsoft.VisualBasic.PowerPacks.Vs (Visual Basic Power Packs): PrintForm sends an
' image of its form's client area, taken from the screen as Power Packs does, to the printer, to a
' print preview or to a file, as PrintAction says.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        ''' <summary>Nothing: the default printer's settings.</summary>
        Public Property PrinterSettings As PrinterSettings
        Public Property DocumentName As String = "document"
        ''' <summary>The file written when PrintAction is PrintToFile.</summary>
        Public Property PrintFileName As String

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>One page with the client area as it is shown now (repainted first), at the top left margin.</summary>
        Public Sub Print()
            Form.Refresh()
            Dim image As New Bitmap(Form.ClientSize.Width, Form.ClientSize.Height)
            Using g As Graphics = Graphics.FromImage(image)
                g.CopyFromScreen(Form.PointToScreen(Point.Empty), Point.Empty, Form.ClientSize)
            End Using
            Using doc As New PrintDocument()
                doc.DocumentName = DocumentName
                If PrinterSettings IsNot Nothing Then doc.PrinterSettings = PrinterSettings
                If PrintAction = PrintAction.PrintToFile Then
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = PrintFileName
                End If
                AddHandler doc.PrintPage, Sub(sender, e) e.Graphics.DrawImage(image, e.MarginBounds.Location)
                If PrintAction = PrintAction.PrintToPreview Then
                    Using preview As New PrintPreviewDialog()
                        preview.Document = doc
                        preview.ShowDialog(Form)
                    End Using
                Else
                    doc.Print()
                End If
            End Using
            image.Dispose()
        End Sub

    End Class

End Namespace
