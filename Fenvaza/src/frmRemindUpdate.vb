''' <summary>
''' The reminder that a newer version is out. Log-in starts Timer1; its first tick asks the update
''' server for the newest version (Loading "getupdate") and shows the reminder only when that one is
''' newer; the link opens the update screen.
''' </summary>
Public Class frmRemindUpdate
    Inherits Form
    Friend WithEvents Timer1 As New Timer With {.Interval = 5000}
    Friend WithEvents lnkUpdate As New LinkLabel With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Text = "Cập nhật"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ClientSize = New Size(260, 60)
        Controls.Add(lnkUpdate)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Dim ld As New Loading
        ld.Command = "getupdate"
        ld.RunLoadModal()
        Dim ver As Version = Nothing
        If Not Loading.errCon AndAlso Version.TryParse(Loading.agr.Trim, ver) AndAlso ver > My.Application.Info.Version Then
            lnkUpdate.Text = "Đã có phiên bản mới " & ver.ToString & ", bấm vào đây để cập nhật"
            Show()
        End If
    End Sub

    Private Sub lnkUpdate_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkUpdate.LinkClicked
        Hide()
        My.Forms.Fenvaza.Capnhat.PerformClick()
    End Sub
End Class
