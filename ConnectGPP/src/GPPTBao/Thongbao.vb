Namespace GPPTBao
''' <summary>
''' Target of PostThongbao's deserialization; Newtonsoft matches these field names to the reply's
''' JSON keys, ignoring case.
''' </summary>
<Serializable()>
Public Class ThongBao

    Public code As Integer

    Public tong_so_thong_bao As Integer

    Public danh_sach_thong_bao As DanhSachThongBao()

End Class
''' <summary>
''' One entry of danh_sach_thong_bao; dates stay unparsed strings.
''' </summary>
<Serializable()>
Public Class DanhSachThongBao

    Public ma_thong_bao As String

    Public ma_co_so As String

    Public tieu_de As String

    Public noi_dung As String

    Public ngay_gui As String

    Public noi_gui As String

    Public danh_sach_duong_dan_tep As String()

End Class

End Namespace
