''' <summary>
''' The program's message box. New(message) shows the message modally with OK; New(message, True)
''' asks yes or no and leaves the answer in ynValue; New(message, 1) also offers "yes, with today's
''' date", which sets inow.
''' </summary>
Public Class frmDialog
    Inherits Form
    Public Shared ynValue As Boolean
    Public Shared inow As Boolean
    Friend WithEvents lbMessage As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Padding = New Padding(10)}
    Friend WithEvents btnYes As New Button With {.Text = "Có", .DialogResult = DialogResult.Yes, .Size = New Size(80, 26)}
    Friend WithEvents btnNo As New Button With {.Text = "Không", .DialogResult = DialogResult.No, .Size = New Size(80, 26)}
    Friend WithEvents btnNow As New Button With {.Text = "Có, ngày hôm nay", .DialogResult = DialogResult.Yes, .Size = New Size(120, 26)}

    Public Sub New(ByVal message As String, Optional ByVal yesno As Boolean = False)
        Me.New(message, If(yesno, 2, 0))
    End Sub

    ''' <summary>buttons: 0 OK; 1 yes, yes with today's date, no; 2 yes, no.</summary>
    Public Sub New(ByVal message As String, ByVal buttons As Integer)
        Text = "Fenvaza"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False : MinimizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(400, 150)
        lbMessage.Text = message
        Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        If buttons = 0 Then
            btnYes.Text = "OK" : btnYes.DialogResult = DialogResult.OK
            panel.Controls.Add(btnYes)
            CancelButton = btnYes
        Else
            panel.Controls.Add(btnNo)
            If buttons = 1 Then panel.Controls.Add(btnNow)
            panel.Controls.Add(btnYes)
            CancelButton = btnNo
        End If
        AcceptButton = btnYes
        Controls.Add(lbMessage)
        Controls.Add(panel)
        inow = False
        ' A worker thread's message (the end of a move or a delete) is shown on the program's own thread:
        ' under Mono a dialog run on a worker draws alongside the main window and corrupts the drawing library.
        Dim main As Form = If(Application.OpenForms.Count > 0, Application.OpenForms(0), Nothing)
        If main IsNot Nothing AndAlso main.InvokeRequired Then
            ynValue = CBool(main.Invoke(Function() ShowDialog() = DialogResult.Yes))
        Else
            ynValue = ShowDialog() = DialogResult.Yes
        End If
    End Sub

    Private Sub btnNow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNow.Click
        inow = True
    End Sub
End Class
