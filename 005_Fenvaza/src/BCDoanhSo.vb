Public Class BCDoanhSo
    Inherits Form
    Friend Sub commissionLoadDoanhSo()
    End Sub
End Class
