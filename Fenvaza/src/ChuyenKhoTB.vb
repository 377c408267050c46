Public Class ChuyenKhoTB

    Private Sub ChuyenKhoTB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the notice's bottom edge 30 px above FenvaZa's bottom edge.
        Me.Top = FenvaZa.Top + FenvaZa.Height - Me.Height - 30
        Me.Left = FenvaZa.Left + 380
    End Sub

End Class
