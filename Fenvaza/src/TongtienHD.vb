''' <summary>
''' The notice of an invoice's total, made from ChuyenKhoTB: the invoice in the top box
''' (TextBox1), its total below (TextBox3).
''' </summary>
Public Class TongtienHD
    Inherits ChuyenKhoTB

    Friend ReadOnly Property TextBox1 As TextBox
        Get
            Return TextBox2
        End Get
    End Property
End Class
