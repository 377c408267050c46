''' <summary>
''' Base for the stock and sale item classes, holding the code, name and quantity that subclasses
''' fill, with only the name exposed.
''' </summary>
Public Class Thuoc

    Protected mathuoc As String
    Protected ten_hluong As String '<=100
    Protected soluong As Long
    Public ReadOnly Property ShowTen_hluong() As String
        Get
            Return ten_hluong
        End Get
    End Property

End Class
