''' <summary>
''' Tells that the Access data file cannot be opened because this machine lacks the database
''' engine (the Jet/ACE OLE DB provider) that offline data needs. New(True) shows it at once.
''' </summary>
Public Class AskBdEngine
    Inherits Form
    Friend WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}

    Public Sub New()
        Text = "Thiếu bộ điều khiển dữ liệu"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(400, 130)
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                     .Text = "Máy tính chưa có Microsoft Access Database Engine nên không mở được file dữ liệu." & vbNewLine & "Hãy cài đặt Access Database Engine rồi mở lại phần mềm."})
        Controls.Add(btnOK)
        AcceptButton = btnOK
    End Sub

    Public Sub New(ByVal showNow As Boolean)
        Me.New()
        If showNow Then ShowDialog()
    End Sub
End Class
