''' <summary>
''' The program's message box. New(message) shows the message modally with OK; New(message, True)
''' asks yes or no and leaves the answer in ynValue.
''' </summary>
Public Class frmDialog
    Inherits Form
    Public Shared ynValue As Boolean
    Friend WithEvents lbMessage As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Padding = New Padding(10)}
    Friend WithEvents btnYes As New Button With {.Text = "Có", .DialogResult = DialogResult.Yes, .Size = New Size(80, 26)}
    Friend WithEvents btnNo As New Button With {.Text = "Không", .DialogResult = DialogResult.No, .Size = New Size(80, 26)}

    Public Sub New(ByVal message As String, Optional ByVal yesno As Boolean = False)
        Text = "Fenvaza"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False : MinimizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(380, 150)
        lbMessage.Text = message
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        If yesno Then
            buttons.Controls.AddRange({btnNo, btnYes})
            CancelButton = btnNo
        Else
            btnYes.Text = "OK" : btnYes.DialogResult = DialogResult.OK
            buttons.Controls.Add(btnYes)
            CancelButton = btnYes
        End If
        AcceptButton = btnYes
        Controls.Add(lbMessage)
        Controls.Add(buttons)
        ynValue = ShowDialog() = DialogResult.Yes
    End Sub
End Class
