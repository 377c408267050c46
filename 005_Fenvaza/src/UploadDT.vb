Partial Class UploadDATA
    Private Sub UploadDT(ByVal code As Object)
    End Sub
End Class
