Partial Class dsTongKho

    Partial Public Class tblTong_KhoDataTable

    End Class

End Class
