Public Class TracuuVT
    Friend Sub commissionTracuuVT(ByVal all As Boolean)
    End Sub
    Friend Sub commissionTraLS()
    End Sub
End Class
