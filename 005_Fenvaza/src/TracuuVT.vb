Public Class TracuuVT
    Inherits Form
    Friend Sub commissionTracuuVT(ByVal all As Boolean)
    End Sub
    Friend Sub commissionTraLS()
    End Sub
End Class
