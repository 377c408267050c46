Namespace PhieuXuatBan
''' <summary>
''' PostPhieuXuatBan and PutPhieuXuatBan serialize the whole object, each field name becoming a JSON
''' key; those methods fill an empty ma_co_so from their macoso argument.
''' </summary>
<Serializable()>
Public Class PhieuXBan

    Public ma_hoa_don As String

    Public ma_co_so As String

    Public ma_don_thuoc_quoc_gia As String

    Public ngay_ban As String

    Public ho_ten_nguoi_ban As String

    Public ho_ten_khach_hang As String

    ''' <summary>
    ''' Written as a JSON array; Nothing is written as null.
    ''' </summary>
    Public hoa_don_chi_tiet As HoaDonChiTiet()

End Class
<Serializable()>
Public Class HoaDonChiTiet

    Public ma_thuoc As String

    Public ten_thuoc As String

    Public so_lo As String

    Public ngay_san_xuat As String

    Public han_dung As String

    Public don_vi_tinh As String

    Public ham_luong As String

    Public duong_dung As String

    Public lieu_dung As String

    Public so_dang_ky As String

    Public so_luong As Long

    Public don_gia As Long

    Public thanh_tien As Long

    Public ty_le_quy_doi As Integer

End Class
End Namespace
