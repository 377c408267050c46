''' <summary>
''' Tracks one discount amount per sales row and their running sum in tien; the indexer's setter
''' swaps the old amount for the new one in the sum, so TotalDis follows each change. ReDim takes an
''' upper bound, so the array has num_row + 1 slots.
''' </summary>
Public Class Discount
    Private num_row As Integer
    Private tien As Long
    Private matHang() As Long

    Public Sub New(ByVal number_ofrow As Integer)
        tien = 0
        num_row = number_ofrow
        ReDim matHang(number_ofrow)
    End Sub

    Public Sub AddNew()
        num_row += 1
        ReDim Preserve matHang(num_row)
    End Sub

    Public Sub RemoveHang(ByVal id As Integer)
        tien -= matHang(id)
        num_row -= 1
        Dim src As Integer
        Dim temp(num_row) As Long
        src = 0
        ' Copies every slot except id, shifting later ones down: with slots 0..3 and id 1, temp
        ' gets slots 0, 2, 3.
        For i As Integer = 0 To num_row
            If i <> id Then
                temp(i) = matHang(src)
            Else
                src += 1
                temp(i) = matHang(src)
            End If
            src += 1
        Next
        ReDim matHang(num_row)
        Array.Copy(temp, matHang, NumRow + 1)
    End Sub

    Default Public Property DiscountItem(ByVal index As Integer) As Long
        Get
            Return matHang(index)
        End Get
        Set(ByVal value As Long)
            tien -= matHang(index)
            matHang(index) = value
            tien += matHang(index)
        End Set
    End Property

    Public ReadOnly Property TotalDis() As Long
        Get
            Return tien
        End Get
    End Property

    Public ReadOnly Property NumRow() As Long
        Get
            Return num_row
        End Get
    End Property
End Class
