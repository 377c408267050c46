Namespace PhieuXuatHuyTra
''' <summary>
''' PostPhieuXuatHuyTra and PutPhieuXuatHuyTra serialize the whole object; an empty ma_co_so is
''' filled from their macoso argument.
''' </summary>
<Serializable()>
Public Class PhieuXHuyTra


    Public ma_phieu As String

    Public ma_co_so As String

    Public ngay_xuat As String

    Public loai_phieu_xuat As Integer

    Public ghi_chu As String

    Public ten_co_so_nhan As String

    Public chi_tiet As ChiTiet()

End Class

''' <summary>
''' Same fields as PhieuNhapData.ChiTiet, but a separate type, so the two can't be swapped.
''' </summary>
<Serializable()>
Public Class ChiTiet

    Public ma_thuoc As String

    Public ten_thuoc As String

    Public so_lo As String

    Public ngay_san_xuat As String

    Public han_dung As String

    Public so_dklh As String

    Public so_luong As Long

    Public don_gia As Long

    Public don_vi_tinh As String

End Class
End Namespace
