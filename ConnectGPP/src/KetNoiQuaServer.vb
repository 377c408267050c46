Imports System.Net
Imports Newtonsoft.Json
''' <summary>
''' Each request goes to the broker URL chosen in the constructor. A DT4Server packs the domain,
''' resource, verb, token and body into one string, and a Post2Server sends it. Results land in the
''' public err, errCode, erx and rescode fields. Read them right after a call, because the next call
''' overwrites some of them.
''' </summary>
Public Class KetNoiQuaServer
    ''' <summary>
    ''' Sent inside each payload as its domain= piece; broker is the URL the payload is sent to.
    ''' </summary>
    Dim domain As String
    Dim broker As String
    Dim _brokerNum As Integer

    ''' <summary>
    ''' Resource paths placed in each payload's res= piece; the delete methods append
    ''' /ma_co_so/ma_phieu to them.
    ''' </summary>
    Dim rsource_login As String
    Dim rsource_updatelogin As String
    Dim rsource_phieunhap As String
    Dim rsource_phieuxuatban As String
    Dim rsource_phieuxuat_huytra As String
    Dim rsource_thuoc As String
    Dim rsource_thongbao As String

    ''' <summary>
    ''' Suffixes appended to rsource_thuoc to pick the drug operation.
    ''' </summary>
    Dim themthuoc As String
    Dim suathuoc As String
    Dim xemthuoc As String
    Dim xoathuoc As String

    ''' <summary>
    ''' Credentials that Connect and ConnectFirst put in the login body; set them before calling
    ''' either.
    ''' </summary>
    Public usr As String = ""
    Public pwd As String = ""
    Public token As String = ""
    Public data As String = ""

    ''' <summary>
    ''' erx holds the last caught exception message, err the last error or reply text, errCode the
    ''' last result code. Each call sets only some of them, so values from an earlier call can
    ''' remain.
    ''' </summary>
    Public erx As String
    Public err As String
    Public errCode As Integer
    ''' <summary>
    ''' Set only by CheckForGPPConnection, when opening the broker URL throws.
    ''' </summary>
    Public BrokerErr As String
    ''' <summary>
    ''' TestConnect stores its login reply in TestRespons1.
    ''' </summary>
    Public TestRespons1, TestRespons2 As String

    ''' <summary>
    ''' brokerNum 0, 1 and 3 each pick a broker URL. Any other value, 2 included, leaves broker
    ''' empty, so CheckForGPPConnection then returns False at once.
    ''' </summary>
    Public Sub New(ByVal brokerNum As Integer)
        _brokerNum = brokerNum
        If brokerNum = 0 Then
            broker = "http://broker.example/api/" 'old server
        ElseIf brokerNum = 1 Then
            broker = "http://203.0.113.10/api/" 'new server
        ElseIf brokerNum = 3 Then
            broker = "http://203.0.113.10/apitest127/" 'test server
        Else
            broker = ""
        End If
        ' The resource paths below travel in the payload next to this domain, not in the broker
        ' URL.
        domain = "https://duocquocgia.com.vn"
        rsource_login = "/api/tai_khoan/dang_nhap"
        rsource_updatelogin = "/api/tai_khoan/update_dang_nhap"
        rsource_phieunhap = "/api/lien_thong/phieu_nhap"
        rsource_phieuxuatban = "/api/lien_thong/hoa_don"
        rsource_phieuxuat_huytra = "/api/lien_thong/phieu_xuat"
        rsource_thuoc = "/api/lien_thong/thuoc_co_so"
        rsource_thongbao = "/api/lien_thong/thong_bao_nha_thuoc"

        themthuoc = "/them_thuoc"
        suathuoc = "/cap_nhat_thuoc"
        xemthuoc = "/xem_thuoc"
        xoathuoc = "/xoa_thuoc"
    End Sub
    ReadOnly Property GetBroker As String
        Get
            Return broker
        End Get
    End Property
    ''' <summary>
    ''' Succeeds as soon as the broker URL can be opened for reading. The stream is disposed unread,
    ''' so nothing in the reply's content is checked.
    ''' </summary>
    Public Function CheckForGPPConnection() As Boolean
        If broker = "" Then
            Return False
        End If
        Try
            Using WebClient1 As New WebClient
                Using Stream1 As IO.Stream = WebClient1.OpenRead(broker)
                    Return True '2016.08.19
                End Using
            End Using
        Catch exp As Exception
            BrokerErr = exp.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs on a fresh instance for broker brkNum, so this instance's broker, credentials and error
    ''' fields stay untouched apart from TestRespons1. It returns "" on a failed login, "OK" on
    ''' success, "wrongcode" when the facility code is rejected, and the broker's error text
    ''' otherwise.
    ''' </summary>
    Public Function TestConnect(ByVal u As String, ByVal p As String, ByVal m As String, brkNum As Integer) As String
        Dim gppnet As New KetNoiQuaServer(brkNum)
        Dim tkn As String = ""
        Dim nee As Boolean : Dim p1 As PhieuNhapData.PhieuNhap
        TestConnect = ""
        ' A "!" after the first character skips the facility-code probe. For example, "abc!" gives
        ' nee True and user "abc", while "!abc" only loses the mark, because IndexOf returns 0
        ' there.
        If u.IndexOf("!") > 0 Then nee = True
        u = u.Replace("!", "")
        gppnet.usr = u
        gppnet.pwd = p
        tkn = gppnet.Connect()
        TestRespons1 = gppnet.XStrResponse
        ' Connect returns "" on failure and "x" for a 400 reply; both end the test with an empty
        ' result.
        If tkn = "" Or tkn = "x" Then
            Exit Function
        End If
        If nee = True Then
            TestConnect = "OK"
            Exit Function
        End If
        ' Default result, kept by the 400-with-message and 403 branches below.
        TestConnect = "wrongcode"
        ' Probe document with only the facility code and a fixed date set; the status mapped below
        ' decides the result.
        p1 = New PhieuNhapData.PhieuNhap
        p1.ma_co_so = m : p1.ngay_nhap = "20190101"
        gppnet.PostPhieunhap(tkn, p1) '401 wrong token, usr/pwd, 403 wrong macoso, 400 wrong body
        If gppnet.errCode = 400 And gppnet.err.IndexOf("Mã cơ sở không chính xác") > -1 Then
            Exit Function
        End If
        If gppnet.errCode = 403 Then Exit Function
        If gppnet.errCode = 401 Then TestConnect = "" : Exit Function
        ' errCode here is what SClient parsed from the reply, or 504 when the send did not return
        ' 200.
        If gppnet.errCode = 200 Then TestConnect = "OK" : Exit Function
        TestConnect = gppnet.err
    End Function
#Region "Verify, User/Pass + token"
    ''' <summary>
    ''' The X properties expose the pieces of the last request recorded through StrRQlogin. Each
    ''' keeps its key= prefix, e.g. Xres reads "res=/api/tai_khoan/dang_nhap" after Connect.
    ''' </summary>
    ReadOnly Property Xdomain As String
        Get
            Return _domain
        End Get
    End Property

    ReadOnly Property Xres As String
        Get
            Return _res
        End Get
    End Property

    ReadOnly Property Xaction As String
        Get
            Return _action
        End Get
    End Property

    ReadOnly Property Xtoken As String
        Get
            Return _token
        End Get
    End Property

    ReadOnly Property Xdata As String
        Get
            Return _data
        End Get
    End Property

    ReadOnly Property Xtask As String
        Get
            Return _task
        End Get
    End Property

    ''' <summary>
    ''' Splits a MakeData string on "&amp;" into the six pieces in MakeData's order. A string with
    ''' fewer than six pieces throws IndexOutOfRangeException.
    ''' </summary>
    Private WriteOnly Property StrRQlogin As String
        Set(value As String)
            Dim arr() As String = Split(value, "&")
            _domain = arr(0) : _res = arr(1) : _action = arr(2) : _token = arr(3) : _data = arr(4) : _task = arr(5)
        End Set
    End Property
    ''' <summary>
    ''' Raw text of the last reply stored by Connect, SClient, PostThongbao, PostNewThuoc or
    ''' PutNewThuoc; ConnectFirst's second request does not update it.
    ''' </summary>
    ReadOnly Property XStrResponse As String
        Get
            Return _StrResponse
        End Get
    End Property

    Private _domain, _res, _action, _token, _data, _task As String
    ''' <summary>
    ''' Declared without As, so it is typed Object; XStrResponse returns it as a String.
    ''' </summary>
    Private _StrResponse
    ''' <summary>
    ''' Status returned by the last SendRequest call.
    ''' </summary>
    Public rescode As Integer
    ''' <summary>
    ''' Logs in with Connect, then posts usr, pwd, the facility code and mssd to the update-login
    ''' resource unless the login answered "x". An empty login result still goes through this step.
    ''' When the update reply's second space-separated word is "209", the method returns usr &amp;
    ''' pwd instead of the login token.
    ''' </summary>
    Public Function ConnectFirst(savemacoso As String, mssd As String) As String
        Dim gtoken2 As String = Connect()
        If gtoken2 <> "x" Then
            Dim postdt As New Post2Server(broker)
            Dim dt4 As New DT4Server(domain)
            dt4.res = rsource_updatelogin : dt4.action = "POST" : dt4._task = "_login"
            ' Plain concatenation, e.g. usr "ab" and pwd "12" give "ab12".
            Dim gtoken As String = usr & pwd
            dt4.data = "{""usr"":""" & usr & """,""pwd"":""" & pwd & """,""gtoken"":""" & gtoken &
                    """,""macoso"":""" & savemacoso & """,""mssd"":""" & mssd & """}"
            postdt.postdata = dt4.MakeData
            rescode = postdt.SendRequest(0)
            If rescode = 200 Then
                Dim arrResp As String() = Nothing
                ' If ThayTheJson cannot split the reply, the login token is kept as the result.
                Try
                    arrResp = ThayTheJson(postdt.stringResponse)
                Catch ex As Exception
                    Return gtoken2
                End Try
                If arrResp(2) = "209" Then gtoken2 = gtoken
            End If
        End If
        Return gtoken2
    End Function
    ''' <summary>
    ''' Sends the login body and reads the reply two ways: Newtonsoft gives code, message and token,
    ''' and ThayTheJson gives the second space-separated word. It returns the token on code 200 and
    ''' "x" when that word is "400". It returns "" for any other code, or when either parse throws;
    ''' in that case errCode is 504 and erx holds the exception.
    ''' </summary>
    Public Function Connect() As String
        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_login : dt4.action = "POST" : dt4._task = "_login"
        dt4.data = "{""usr"":""" & usr & """,""pwd"":""" & pwd & """}"
        postdt.postdata = dt4.MakeData
        ' Recorded so that the X properties show this request.
        StrRQlogin = postdt.postdata
        rescode = postdt.SendRequest(0)
        _StrResponse = postdt.stringResponse
        Dim strToken As TokenData.TokenResponse = Nothing : Dim arrResp As String()
        Try
            ' XuLyTextResponse drops everything before the first "{", so text ahead of the JSON
            ' never reaches the deserializer.
            strToken = JsonConvert.DeserializeObject(Of TokenData.TokenResponse)(XuLyTextResponse(postdt.stringResponse))
            arrResp = ThayTheJson(postdt.stringResponse)
        Catch ex As Exception
            errCode = 504 : err = "Broker thất bại trong việc lấy dữ liệu" : erx = ex.Message
            Return ""
        End Try
        If strToken.code = 200 Then
            errCode = 200 : Return strToken.data.token
        Else
            ' Tests the word from the raw reply, not strToken.code, so a "400" there yields "x"
            ' whatever the JSON code says.
            If arrResp(2) = "400" Then
                errCode = 400 : err = strToken.message : Return "x"
            Else
                errCode = strToken.code : err = strToken.message : Return ""
            End If

        End If
    End Function
    ''' <summary>
    ''' Keeps the text from the first "{" on, e.g. "abc {"code":1}" becomes "{"code":1}". Without a
    ''' "{", IndexOf gives -1 and Substring throws ArgumentOutOfRangeException, which each caller
    ''' catches.
    ''' </summary>
    Private Function XuLyTextResponse(txt As String) As String
        Dim rtn As String = txt
        rtn = rtn.Substring(rtn.IndexOf("{"))
        Return rtn
    End Function
    ''' <summary>
    ''' Returns three strings. Element 0 is the JSON code, and element 1 the token text from the
    ''' third comma piece; both are set only when the JSON splits into exactly four comma pieces.
    ''' Element 2 is the second space-separated word of the raw reply. A reply with no space makes
    ''' strSp(1) throw IndexOutOfRangeException.
    ''' </summary>
    Private Function ThayTheJson(ByVal strdt As String) As String()
        Dim strJson As String = XuLyTextResponse(strdt)
        Dim strSp() As String = strdt.Split(" ")
        Dim _wsloginResponse2(2) As String : _wsloginResponse2(0) = "0" : _wsloginResponse2(1) = "" : _wsloginResponse2(2) = "" '2019.10.10
        _wsloginResponse2(2) = strSp(1)
        Dim strArr2() As String = strJson.Split(",")
        ' Any other piece count leaves elements 0 and 1 at "0" and "", while element 2 is already
        ' set.
        If strArr2.Length <> 4 Then Return _wsloginResponse2
        _wsloginResponse2(0) = strArr2(0).Replace("{""code"":", "").Trim
        ' Non-numeric code text falls back to "0".
        If IsNumeric(_wsloginResponse2(0)) = False Then _wsloginResponse2(0) = "0"
        ' Strips the data/token key prefix and every double quote, leaving the bare token text.
        _wsloginResponse2(1) = strArr2(2).Replace("""data"":{""token"":", "").Replace("""", "").Trim
        Return _wsloginResponse2
    End Function
#End Region
#Region "Phieu nhap"
    ''' <summary>
    ''' macoso fills the document's ma_co_so only when that field is empty; in VB, Nothing also
    ''' compares equal to "". The change is made on the caller's object. The return value and
    ''' errCode come from SClient.
    ''' </summary>
    Public Function PostPhieunhap(ByVal token As String, ByVal phieunhapData As PhieuNhapData.PhieuNhap, Optional macoso As String = "") As Integer

        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_phieunhap : dt4.action = "POST" : dt4._task = "_post" : dt4.token = token
        If phieunhapData.ma_co_so = "" And macoso <> "" Then phieunhapData.ma_co_so = macoso
        dt4.data = JsonConvert.SerializeObject(phieunhapData)
        Return SClient(postdt, dt4)
    End Function

    ''' <summary>
    ''' Same as PostPhieunhap, but sent with PUT.
    ''' </summary>
    Public Function PutPhieunhap(ByVal token As String, ByVal phieunhapData As PhieuNhapData.PhieuNhap, Optional macoso As String = "") As Integer

        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_phieunhap : dt4.action = "PUT" : dt4._task = "_put" : dt4.token = token
        If phieunhapData.ma_co_so = "" And macoso <> "" Then phieunhapData.ma_co_so = macoso
        dt4.data = JsonConvert.SerializeObject(phieunhapData)
        Return SClient(postdt, dt4)
    End Function
#End Region
#Region "Phieu xuat ban"
    ''' <summary>
    ''' Mirrors PostPhieunhap for PhieuXBan documents at the hoa_don resource.
    ''' </summary>
    Public Function PostPhieuXuatBan(ByVal token As String, ByVal phieuxuatban As PhieuXuatBan.PhieuXBan, Optional macoso As String = "") As Integer

        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_phieuxuatban : dt4.action = "POST" : dt4._task = "_post" : dt4.token = token
        If phieuxuatban.ma_co_so = "" And macoso <> "" Then phieuxuatban.ma_co_so = macoso
        dt4.data = JsonConvert.SerializeObject(phieuxuatban)
        Return SClient(postdt, dt4)
    End Function
    ''' <summary>
    ''' PUT form of PostPhieuXuatBan.
    ''' </summary>
    Public Function PutPhieuXuatBan(ByVal token As String, ByVal phieuxuatban As PhieuXuatBan.PhieuXBan, Optional macoso As String = "") As Integer

        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_phieuxuatban : dt4.action = "PUT" : dt4._task = "_put" : dt4.token = token
        If phieuxuatban.ma_co_so = "" And macoso <> "" Then phieuxuatban.ma_co_so = macoso
        dt4.data = JsonConvert.SerializeObject(phieuxuatban)
        Return SClient(postdt, dt4)
    End Function

    ''' <summary>
    ''' Sends no body; the document is named in the path. For example, ma_co_so "C1" and ma_phieu
    ''' "P9" give res "/api/lien_thong/hoa_don/C1/P9". The macoso fill-in must run before the path
    ''' is built.
    ''' </summary>
    Public Function DeletePhieuBan(ByVal token As String, ByVal phieuxoa As PhieuXoa.PhieuXxoa, Optional macoso As String = "") As Integer

        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        If phieuxoa.ma_co_so = "" And macoso <> "" Then phieuxoa.ma_co_so = macoso
        dt4.res = rsource_phieuxuatban & "/" & phieuxoa.ma_co_so & "/" & phieuxoa.ma_phieu
        dt4.action = "DELETE" : dt4._task = "_delete" : dt4.token = token
        dt4.data = ""
        Return SClient(postdt, dt4)
    End Function
#End Region
#Region "Phiếu xuất hủy, trả"
    ''' <summary>
    ''' Mirrors PostPhieunhap for PhieuXHuyTra documents at the phieu_xuat resource.
    ''' </summary>
    Public Function PostPhieuXuatHuyTra(ByVal token As String, ByVal phieuxuat_huytra As PhieuXuatHuyTra.PhieuXHuyTra, Optional macoso As String = "") As Integer

        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_phieuxuat_huytra : dt4.action = "POST" : dt4._task = "_post" : dt4.token = token
        If phieuxuat_huytra.ma_co_so = "" And macoso <> "" Then phieuxuat_huytra.ma_co_so = macoso
        dt4.data = JsonConvert.SerializeObject(phieuxuat_huytra)
        Return SClient(postdt, dt4)
    End Function
    ''' <summary>
    ''' PUT form of PostPhieuXuatHuyTra.
    ''' </summary>
    Public Function PutPhieuXuatHuyTra(ByVal token As String, ByVal phieuxuat_huytra As PhieuXuatHuyTra.PhieuXHuyTra, Optional macoso As String = "") As Integer

        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_phieuxuat_huytra : dt4.action = "PUT" : dt4._task = "_put" : dt4.token = token
        If phieuxuat_huytra.ma_co_so = "" And macoso <> "" Then phieuxuat_huytra.ma_co_so = macoso
        dt4.data = JsonConvert.SerializeObject(phieuxuat_huytra)
        Return SClient(postdt, dt4)
    End Function
#End Region

    ''' <summary>
    ''' Same path pattern as DeletePhieuBan, under the phieu_nhap resource.
    ''' </summary>
    Public Function DeletePhieuNhap(ByVal token As String, ByVal phieuxoa As PhieuXoa.PhieuXxoa, Optional macoso As String = "") As Integer

        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        If phieuxoa.ma_co_so = "" And macoso <> "" Then phieuxoa.ma_co_so = macoso
        dt4.res = rsource_phieunhap & "/" & phieuxoa.ma_co_so & "/" & phieuxoa.ma_phieu
        dt4.action = "DELETE" : dt4._task = "_delete" : dt4.token = token
        dt4.data = ""
        Return SClient(postdt, dt4)
    End Function

    ''' <summary>
    ''' Same path pattern under phieu_xuat, the resource PostPhieuXuatHuyTra uses.
    ''' </summary>
    Public Function DeletePhieuXuat(ByVal token As String, ByVal phieuxoa As PhieuXoa.PhieuXxoa, Optional macoso As String = "") As Integer

        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        If phieuxoa.ma_co_so = "" And macoso <> "" Then phieuxoa.ma_co_so = macoso
        dt4.res = rsource_phieuxuat_huytra & "/" & phieuxoa.ma_co_so & "/" & phieuxoa.ma_phieu
        dt4.action = "DELETE" : dt4._task = "_delete" : dt4.token = token
        dt4.data = ""
        Return SClient(postdt, dt4)
    End Function
    ''' <summary>
    ''' The body is built by concatenation rather than JsonConvert, with mathuocQG inserted as is;
    ''' SClient handles the result.
    ''' </summary>
    Public Function PostXemThuoc(ByVal token As String, ByVal mathuocQG As String) As Integer
        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_thuoc & xemthuoc : dt4.action = "POST" : dt4._task = "_post" : dt4.token = token
        dt4.data = "{""ma_thuoc"":""" & mathuocQG & """,}"
        Return SClient(postdt, dt4)
    End Function
    ''' <summary>
    ''' Requests the notices for macoso between frm and tox, each date sent as yyyyMMdd. It returns
    ''' the deserialized ThongBao on a 200 reply and Nothing with errCode 504 on any other status.
    ''' When parsing fails it returns Nothing with only erx set. Unlike SClient, it never copies the
    ''' reply's own code into errCode.
    ''' </summary>
    Public Function PostThongbao(ByVal token As String, ByVal macoso As String, ByVal frm As Date, ByVal tox As Date) As GPPTBao.ThongBao
        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_thongbao : dt4.action = "POST" : dt4._task = "_post" : dt4.token = token
        dt4.data = "{""ma_co_so"":""" & macoso & """,""tu_ngay"":""" & Format(frm, "yyyyMMdd") & """,""den_ngay"":""" & Format(tox, "yyyyMMdd") & """}"
        postdt.postdata = dt4.MakeData
        StrRQlogin = postdt.postdata
        rescode = postdt.SendRequest(406900)
        Try
            _StrResponse = postdt.stringResponse
        Catch ex As Exception
            erx = ex.Message
        End Try
        Dim thongbaoresponse As GPPTBao.ThongBao = Nothing
        If rescode = 200 Then
            Try
                thongbaoresponse = JsonConvert.DeserializeObject(Of GPPTBao.ThongBao)(XuLyTextResponse(postdt.stringResponse))
                Return thongbaoresponse
            Catch ex As Exception
                erx = ex.Message : Return Nothing
            End Try
        Else
            errCode = 504 : err = "Thất bại trong việc giao tiếp với broker" : Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Shared send step: packs dt, records the request and reply, and on a 200 send parses the
    ''' reply's second space-separated word as the result. That value also goes to errCode, and the
    ''' full reply to err. For example, "a 201 b" returns 201, and a reply of two words or fewer
    ''' returns 0. A non-numeric word returns -1 and leaves errCode and err unchanged. A send that
    ''' is not 200 returns 504.
    ''' </summary>
    Private Function SClient(ByVal client As Post2Server, ByVal dt As DT4Server) As Integer
        client.postdata = dt.MakeData()
        StrRQlogin = client.postdata
        rescode = client.SendRequest(0)
        ' Any exception while reading the reply is kept in erx instead of escaping.
        Try
            _StrResponse = client.stringResponse
        Catch ex As Exception
            erx = ex.Message
        End Try
        If rescode = 200 Then
            Dim res As Int32
            Try
                res = CType(htmlReturn(client.stringResponse), Int32) : errCode = res : err = client.stringResponse : Return res
            Catch ex As Exception
                Return -1
            End Try
        Else
            errCode = 504 : err = "Thất bại trong việc giao tiếp với broker"
        End If
        Return errCode
    End Function

    ''' <summary>
    ''' Reads its result with htmlReturn2 instead of htmlReturn, and err gets the last piece of the
    ''' split reply rather than the whole reply.
    ''' </summary>
    Public Function PostNewThuoc(ByVal token As String, ByVal newthuoc As ThuocData.ThuocCS) As Integer
        Dim postdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_thuoc & themthuoc : dt4.action = "POST" : dt4._task = "_post" : dt4.token = token
        dt4.data = JsonConvert.SerializeObject(newthuoc)
        postdt.postdata = dt4.MakeData
        StrRQlogin = postdt.postdata
        rescode = postdt.SendRequest(0)
        Try
            _StrResponse = postdt.stringResponse
        Catch ex As Exception
            erx = ex.Message
        End Try
        If rescode = 200 Then
            Try
                ' For example, "X 201 {ok}" loses its "}" and splits on "{" into "X 201 " and
                ' "ok". The first piece has a space, so errCode is 201 and err is "ok". A reply
                ' "ok 201" has no brace and splits on spaces; res(0) "ok" has no space, so res(1)
                ' gives 201 and err is "201".
                Dim res = htmlReturn2(postdt.stringResponse)
                If res(0).IndexOf(" ") > 0 Then
                    Dim arr = res(0).Split(" ")
                    errCode = CType(arr(1), Integer)
                Else
                    errCode = CType(res(1), Integer)
                End If
                err = res(res.Length - 1)
                Return errCode
            Catch ex As Exception
                err = "Không tạo được thuốc liên thông riêng"
                Return -1
            End Try
        Else
            errCode = 504
            err = "Thất bại trong việc giao tiếp với broker"

        End If
        Return errCode
    End Function

    ''' <summary>
    ''' Same result handling as SClient, written out inline for the cap_nhat_thuoc suffix.
    ''' </summary>
    Public Function PutNewThuoc(ByVal token As String, ByVal newthuoc As ThuocData.ThuocCS) As Integer
        Dim putdt As New Post2Server(broker)
        Dim dt4 As New DT4Server(domain)
        dt4.res = rsource_thuoc & suathuoc : dt4.action = "PUT" : dt4._task = "_put" : dt4.token = token
        dt4.data = JsonConvert.SerializeObject(newthuoc)
        putdt.postdata = dt4.MakeData
        StrRQlogin = putdt.postdata
        rescode = putdt.SendRequest(0)
        Try
            _StrResponse = putdt.stringResponse
        Catch ex As Exception
            erx = ex.Message
        End Try
        If rescode = 200 Then
            Try
                Dim res = htmlReturn(putdt.stringResponse) : errCode = CType(res, Integer) : err = putdt.stringResponse
                Return errCode
            Catch ex As Exception
                Return -1
            End Try
        Else
            errCode = 504 : err = "Thất bại trong việc giao tiếp với broker"
        End If
        Return errCode
    End Function
    ''' <summary>
    ''' Returns the second space-separated word when there are at least three words, otherwise "0";
    ''' e.g. "a b" gives "0".
    ''' </summary>
    Private Function htmlReturn(ByVal html As String) As String
        Dim arr As String() = html.Split(" ")
        If arr.Length > 2 Then Return arr(1)
        Return "0"
    End Function
    ''' <summary>
    ''' A "{" after the first character removes every "}" and splits on "{". Otherwise, including a
    ''' "{" at index 0, the text splits on spaces.
    ''' </summary>
    Private Function htmlReturn2(ByVal html As String) As String()
        Dim res As String()
        If html.IndexOf("{") > 0 Then
            html = html.Replace("}", "")
            res = html.Split("{")
        Else
            res = html.Split(" ")
        End If
        Return res
    End Function
End Class
''' <summary>
''' Carries the six request pieces; every field but domain starts as "".
''' </summary>
Public Class DT4Server
    Public domain, res, action, token, data, _task As String
    Public Sub New(ByVal dm As String)
        domain = dm : res = "" : action = "" : token = "" : data = "" : _task = ""
    End Sub
    ''' <summary>
    ''' Joins the pieces as key=value with "&amp;" in the fixed order StrRQlogin relies on; arr(0)
    ''' is never filled. For example, domain "d", res "/r", action "POST", data "{}", _task "_post"
    ''' and no token give
    ''' "domain=d&amp;res=/r&amp;action=POST&amp;token=&amp;data={}&amp;_task=_post".
    ''' </summary>
    Public Function MakeData() As String
        Dim str As String = ""
        Dim arr(6) As String
        arr(1) = "domain=" & domain : arr(2) = "res=" & res : arr(3) = "action=" & action : arr(4) = "token=" & token

        arr(5) = "data=" & data : arr(6) = "_task=" & _task
        For i As Integer = 1 To 6
            str &= arr(i) & "&"
        Next
        ' Removes the trailing "&" left by the loop; the string always holds the six pieces here,
        ' so the check always passes.
        If str.Length > 0 Then str = str.Substring(0, str.Length - 1)
        Return str
    End Function
End Class
