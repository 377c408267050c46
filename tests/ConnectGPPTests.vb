Imports System.Net
Imports ConnectGPP

' ConnectGPP against the broker of the HTTP stand-in (accounts: stubs/HttpStandIn/broker/users.txt).
<Collection("HttpStandIn")>
Public Class ConnectGPPTests
    ''' <summary>
    ''' The tests expect the broker to accept this account together with CoSo. Any other facility
    ''' code, such as CS0002 below, is expected to be refused for it.
    ''' </summary>
    Const Usr As String = "nhathuoc1", Pwd As String = "matkhau1", CoSo As String = "CS0001"
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test. So every Fact gets its own client,
    ''' and the password change in WrongPasswordIsRefused does not carry over to the other tests.
    ''' </summary>
    Dim gpp As New KetNoiQuaServer(0) With {.usr = Usr, .pwd = Pwd}
    Dim token As String

    Public Sub New()
        ' The log-in happens once per test, in the constructor. Every test that passes token
        ' relies on this call having succeeded; LogIn checks the token's form, 32 lowercase hex
        ' characters.
        token = gpp.Connect()
    End Sub

    <Fact>
    Public Sub LogIn()
        Assert.True(gpp.CheckForGPPConnection())
        Assert.Equal(200, gpp.errCode)
        Assert.Matches("^[0-9a-f]{32}$", token)
        ' update_dang_nhap answers 209: the broker keeps the log-in, and usr & pwd serves as the token
        Dim gtoken As String = gpp.ConnectFirst(CoSo, "MSSD1")
        ' The expected token is the user and password joined, here "nhathuoc1matkhau1", not a hex
        ' token like the one Connect returns.
        Assert.Equal(Usr & Pwd, gtoken)
        ' The token from ConnectFirst is expected to be accepted for posting, just as the one from
        ' Connect is.
        Assert.Equal(200, gpp.PostPhieunhap(gtoken, New PhieuNhapData.PhieuNhap With {.ma_phieu = "PN0", .ngay_nhap = "20240101"}, CoSo))
        Assert.Equal("OK", gpp.TestConnect(Usr, Pwd, CoSo, 0))
        ' With last argument 1, TestConnect is expected to answer "OK" even for an altered user
        ' and an empty code. With 0, a code the account does not own gives "wrongcode".
        Assert.Equal("OK", gpp.TestConnect(Usr & "!", Pwd, "", 1))
        Assert.Equal("wrongcode", gpp.TestConnect(Usr, Pwd, "CS0002", 0))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        gpp.pwd = "sai"
        ' A refused log-in is expected to give "x", errCode 400 and the broker's message in err.
        ' An unreachable broker gives "" and 504 instead (see BrokerDownGives504), so callers can
        ' tell the two cases apart.
        Assert.Equal("x", gpp.Connect())
        Assert.Equal(400, gpp.errCode)
        Assert.Equal("Tài khoản hoặc mật khẩu không đúng", gpp.err)
        Assert.Equal("x", gpp.ConnectFirst(CoSo, "MSSD1"))
        ' On refusal TestConnect gives an empty string, not the "x" that Connect and ConnectFirst
        ' give.
        Assert.Equal("", gpp.TestConnect(Usr, "sai", CoSo, 0))
    End Sub

    <Fact>
    Public Sub PhieuNhapPostedReplacedDeleted()
        Dim p As New PhieuNhapData.PhieuNhap With {.ma_phieu = "PN1", .ngay_nhap = "20240102",
            .chi_tiet = {New PhieuNhapData.ChiTiet With {.ma_thuoc = "T1", .so_luong = 10}}}
        Assert.Equal(200, gpp.PostPhieunhap(token, p, CoSo))
        p.ghi_chu = "sửa"
        ' The replacement is matched by ma_phieu and carries the changed ghi_chu.
        Assert.Equal(200, gpp.PutPhieunhap(token, p))
        Dim x As New PhieuXoa.PhieuXxoa With {.ma_phieu = "PN1"}
        Assert.Equal(200, gpp.DeletePhieuNhap(token, x, CoSo))
        ' Once deleted, the record is gone: a second delete, here through the overload without a
        ' facility code, and a replace both get 404.
        Assert.Equal(404, gpp.DeletePhieuNhap(token, x))
        Assert.Equal(404, gpp.PutPhieunhap(token, p))
    End Sub

    <Fact>
    Public Sub HoaDonPostedReplacedDeleted()
        Dim h As New PhieuXuatBan.PhieuXBan With {.ma_hoa_don = "HD1", .ngay_ban = "20240102", .ho_ten_khach_hang = "Lan"}
        Assert.Equal(200, gpp.PostPhieuXuatBan(token, h, CoSo))
        Assert.Equal(200, gpp.PutPhieuXuatBan(token, h))
        Assert.Equal(200, gpp.DeletePhieuBan(token, New PhieuXoa.PhieuXxoa With {.ma_phieu = "HD1"}, CoSo))
    End Sub

    <Fact>
    Public Sub PhieuXuatPostedReplacedDeleted()
        Dim p As New PhieuXuatHuyTra.PhieuXHuyTra With {.ma_phieu = "PX1", .ngay_xuat = "20240102", .loai_phieu_xuat = 2}
        Assert.Equal(200, gpp.PostPhieuXuatHuyTra(token, p, CoSo))
        Assert.Equal(200, gpp.PutPhieuXuatHuyTra(token, p))
        Assert.Equal(200, gpp.DeletePhieuXuat(token, New PhieuXoa.PhieuXxoa With {.ma_phieu = "PX1"}, CoSo))
    End Sub

    <Fact>
    Public Sub ThuocAddedChangedViewed()
        Dim t As New ThuocData.ThuocCS With {.ma_thuoc = "TCS1", .ma_co_so = CoSo, .ten_thuoc = "Paracetamol 500mg"}
        Assert.Equal(200, gpp.PostNewThuoc(token, t))
        ' After a successful add, err holds the new drug's code as a JSON fragment, not an error
        ' text.
        Assert.Equal("""ma_thuoc"":""TCS1""", gpp.err)
        t.ten_thuoc = "Paracetamol 650mg"
        Assert.Equal(200, gpp.PutNewThuoc(token, t))
        Assert.Equal(200, gpp.PostXemThuoc(token, "TCS1"))
        ' The viewed record's name comes back in err, which confirms that PutNewThuoc's change was
        ' stored.
        Assert.Contains("Paracetamol 650mg", gpp.err)
        Assert.Equal(404, gpp.PostXemThuoc(token, "KHONGCO"))
    End Sub

    <Fact>
    Public Sub ThongBaoListedForCoSoAndDates()
        Dim tb As GPPTBao.ThongBao = gpp.PostThongbao(token, CoSo, #1/1/2024#, #12/31/2024#)
        Assert.Equal(2, tb.tong_so_thong_bao)
        ' The broker is expected to list exactly these two notices for this facility and span, in
        ' this order.
        Assert.Equal({"TB001", "TB002"}, tb.danh_sach_thong_bao.Select(Function(t) t.ma_thong_bao))
    End Sub

    <Fact>
    Public Sub ServiceErrorsComeBackAsTheirCodes()
        Dim p As New PhieuNhapData.PhieuNhap With {.ma_phieu = "PN9", .ma_co_so = CoSo}
        ' Only the date is missing here. The next lines fix one thing at a time so that each later
        ' code has a single cause: 401 for a token the broker does not know, 403 for a facility
        ' code other than the account's.
        Assert.Equal(400, gpp.PostPhieunhap(token, p)) ' no ngay_nhap
        p.ngay_nhap = "20240103"
        Assert.Equal(401, gpp.PostPhieunhap("sai", p))
        p.ma_co_so = "CS0002"
        Assert.Equal(403, gpp.PostPhieunhap(token, p))
        Assert.Contains("Mã cơ sở không chính xác", gpp.err)
    End Sub

    <Fact>
    Public Sub BrokerDownGives504()
        Dim saved As IWebProxy = WebRequest.DefaultWebProxy
        ' WebRequest.DefaultWebProxy is process-wide, so it is restored in Finally. Sending every
        ' request to a proxy where nothing listens makes each connection fail, and the client is
        ' expected to report that as 504.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:1") ' nothing answers there
        Try
            Assert.False(gpp.CheckForGPPConnection())
            Assert.Equal("", gpp.Connect())
            Assert.Equal(504, gpp.errCode)
            Assert.Equal(504, gpp.PostPhieunhap(token, New PhieuNhapData.PhieuNhap With {.ma_co_so = CoSo}))
            ' PostThongbao gives Nothing rather than an empty notice list, and sets errCode.
            Assert.Null(gpp.PostThongbao(token, CoSo, Today, Today))
            Assert.Equal(504, gpp.errCode)
        Finally
            WebRequest.DefaultWebProxy = saved
        End Try
    End Sub
End Class
