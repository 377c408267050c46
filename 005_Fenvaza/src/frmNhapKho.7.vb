Partial Public Class frmNhapKho
    Friend Sub commissionLoadNgaynhap()
    End Sub
End Class
