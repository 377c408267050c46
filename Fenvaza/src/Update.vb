''' <summary>
''' The update screen of the Cập nhật menu: compares this version with the newest one on the update
''' server (Loading "getupdate"); LinkLabel2 starts the automatic update (Updating), LinkLabel1
''' leads to the download page when the automatic update cannot be used.
''' </summary>
Public Class Update
    Inherits Form
    Friend WithEvents lbVersion As New Label With {.Location = New Point(12, 12), .Size = New Size(340, 40)}
    Friend WithEvents LinkLabel2 As New LinkLabel With {.Text = "Cập nhật ngay", .Location = New Point(12, 60), .AutoSize = True, .Visible = False}
    Friend WithEvents LinkLabel1 As New LinkLabel With {.Text = "Vào trang product-site.example để tải về", .Location = New Point(12, 85), .AutoSize = True, .Visible = False}
    Private newVersion As String = ""

    Public Sub New()
        Text = "Cập nhật phần mềm"
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        ClientSize = New Size(364, 115)
        Controls.AddRange(New Control() {lbVersion, LinkLabel2, LinkLabel1})
    End Sub

    Private Sub Update_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim ld As New Loading
        ld.Command = "getupdate"
        ld.RunLoadModal()
        Dim ver As Version = Nothing
        If Loading.errCon OrElse Not Version.TryParse(Loading.agr.Trim, ver) Then
            lbVersion.Text = "Không kiểm tra được phiên bản mới."
            LinkLabel1.Visible = True
        ElseIf ver > My.Application.Info.Version Then
            newVersion = Loading.agr.Trim
            lbVersion.Text = "Phiên bản đang dùng: " & My.Application.Info.Version.ToString & vbNewLine & "Đã có phiên bản mới: " & newVersion
            LinkLabel2.Visible = True
        Else
            lbVersion.Text = "Bạn đang dùng phiên bản mới nhất: " & My.Application.Info.Version.ToString
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim up As New Updating(newVersion)
        up.ShowDialog()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://product-site.example/")
    End Sub
End Class
