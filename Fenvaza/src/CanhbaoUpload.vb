''' <summary>
''' Yes/no dialog: Button1 sets the shared answer flag True and closes, while Button2 closes and
''' leaves it False.
''' </summary>
Public Class CanhbaoUpload
    Friend Shared answer As Boolean
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        answer = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub CanhbaoUpload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on each load so an earlier True never carries into a new showing.
        answer = False
    End Sub
End Class
