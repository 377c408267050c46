''' <summary>
''' Tells that a report could not be shown or printed because the report viewer (Microsoft
''' ReportViewer) is missing or failed on this machine.
''' </summary>
Public Class AskReportViewer
    Inherits Form
    Friend WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}

    Public Sub New()
        Text = "Lỗi báo cáo"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(400, 130)
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                     .Text = "Không hiển thị hoặc in được báo cáo." & vbNewLine & "Hãy cài đặt Microsoft Report Viewer rồi thử lại."})
        Controls.Add(btnOK)
        AcceptButton = btnOK
    End Sub
End Class
