Namespace ThuocData
''' <summary>
''' Serialized whole as the body of PostNewThuoc and PutNewThuoc; unlike the document types, no
''' method fills its ma_co_so.
''' </summary>
<Serializable()>
Public Class ThuocCS


    Public ma_thuoc As String

    Public ma_co_so As String

    Public ten_thuoc As String

    Public so_dang_ky As String

    Public ten_hoat_chat As String

    Public ham_luong As String

    Public dong_goi As String

    Public hang_san_xuat As String

    Public nuoc_san_xuat As String

    Public don_vi_tinh As String


End Class
End Namespace
