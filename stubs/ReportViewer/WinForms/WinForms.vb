' Stand-in for Microsoft.ReportViewer.WinForms (Microsoft Report Viewer): the ReportViewer control
' without a report engine or toolbar. It shows the rows of its report's first data source in a
' read-only grid; the display, zoom and button settings are kept but change nothing.
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Enum ZoomMode
        FullPage
        PageWidth
        Percent
    End Enum

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly grid As New DataGridView()
        Private report As New LocalReport()
        Private mode As DisplayMode = DisplayMode.Normal

        Public Property ShowBackButton As Boolean = True
        Public Property ShowDocumentMapButton As Boolean = True
        Public Property ShowFindControls As Boolean = True
        Public Property ShowRefreshButton As Boolean = True
        Public Property ZoomMode As ZoomMode = ZoomMode.Percent

        Public Sub New()
            grid.Dock = DockStyle.Fill
            grid.ReadOnly = True
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            Controls.Add(grid)
        End Sub

        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return report
            End Get
        End Property

        ''' <summary>A new, empty report; the grid is cleared.</summary>
        Public Sub Reset()
            report = New LocalReport()
            grid.DataSource = Nothing
        End Sub

        ''' <summary>Shows the first data source's rows.</summary>
        Public Sub RefreshReport()
            grid.DataSource = If(report.DataSources.Count > 0, report.DataSources(0).Table, Nothing)
        End Sub

        Public Sub SetDisplayMode(ByVal mode As DisplayMode)
            Me.mode = mode
        End Sub
    End Class

End Namespace
