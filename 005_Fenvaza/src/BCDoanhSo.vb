Public Class BCDoanhSo
    Friend Sub commissionLoadDoanhSo()
    End Sub
End Class
