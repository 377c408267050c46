' Broker: the HTTP stand-in's replacement for the drug-data broker and the national service behind it,
' not part of Fenvaza. It takes the broker's form as ConnectGPP's DT4Server.MakeData joins it (domain, res,
' action, token, data, _task; not encoded) and answers as the broker does: with the service's raw answer,
' "HTTP/1.1 <code> <reason>", a header, a blank line and the JSON. Accounts come from broker/users.txt,
' notices from broker/thong_bao.json; what is posted is kept in memory while the stand-in runs.
Public Class Broker
    Public Shared ReadOnly Urls As String() = {"http://broker.example/api/", "http://203.0.113.10/api/", "http://203.0.113.10/apitest127/"}
    Const LienThong As String = "/api/lien_thong/"
    ' phieu resource -> its key field and its date field
    Shared ReadOnly Phieu As New Dictionary(Of String, String()) From {
        {LienThong & "phieu_nhap", {"ma_phieu", "ngay_nhap"}},
        {LienThong & "hoa_don", {"ma_hoa_don", "ngay_ban"}},
        {LienThong & "phieu_xuat", {"ma_phieu", "ngay_xuat"}}}
    Dim folder As String
    Dim tokens As New Dictionary(Of String, String())   ' token -> account: user, password, ma_co_so
    Dim kept As New Dictionary(Of String, JObject)      ' "<resource>/<ma_co_so>/<key>" -> phieu or thuoc

    Public Sub New(dataFolder As String)
        folder = dataFolder
    End Sub

    Public Shared Function Serves(url As Uri) As Boolean
        Return Urls.Contains(url.GetLeftPart(UriPartial.Path))
    End Function

    Public Function Answer(form As String) As String
        Dim f As New Dictionary(Of String, String)
        For Each field As String In form.Split("&"c)
            Dim p As Integer = field.IndexOf("=")
            If p > 0 Then f(field.Substring(0, p)) = field.Substring(p + 1)
        Next
        Dim body As JObject
        Try
            body = If(Value(f, "data") = "", New JObject, JObject.Parse(f("data")))
        Catch ex As Exception
            Return Reply(400, "Dữ liệu không đúng định dạng")
        End Try
        SyncLock kept
            Return Service(Value(f, "res"), Value(f, "action"), Value(f, "token"), body)
        End SyncLock
    End Function

    Private Function Service(res As String, action As String, token As String, body As JObject) As String
        If res = "/api/tai_khoan/dang_nhap" OrElse res = "/api/tai_khoan/update_dang_nhap" Then
            Dim acc As String() = Account(Value(body, "usr"), Value(body, "pwd"))
            If acc Is Nothing Then Return Reply(400, "Tài khoản hoặc mật khẩu không đúng")
            Dim update As Boolean = res.EndsWith("update_dang_nhap")
            ' update_dang_nhap keeps the log-in at the broker: its gtoken serves as a token from then on
            Dim tkn As String = If(update, Value(body, "gtoken"), Guid.NewGuid().ToString("N"))
            If tkn = "" Then Return Reply(400, "Thiếu gtoken")
            tokens(tkn) = acc
            Return Reply(If(update, 209, 200), "Đăng nhập thành công", New JObject From {{"token", tkn}, {"token_type", "bearer"}})
        End If
        If Not tokens.ContainsKey(token) Then Return Reply(401, "Token không hợp lệ")
        Dim macoso As String = tokens(token)(2)

        For Each kind In Phieu
            If res = kind.Key AndAlso (action = "POST" OrElse action = "PUT") Then
                If Value(body, "ma_co_so") <> macoso Then Return Reply(403, "Mã cơ sở không chính xác")
                If Value(body, kind.Value(1)) = "" Then Return Reply(400, "Thiếu " & kind.Value(1))
                Dim key As String = res & "/" & macoso & "/" & Value(body, kind.Value(0))
                If action = "PUT" AndAlso Not kept.ContainsKey(key) Then Return Reply(404, "Không có phiếu " & key)
                kept(key) = body
                Return Reply(200, "Thành công", New JObject From {{kind.Value(0), Value(body, kind.Value(0))}})
            ElseIf action = "DELETE" AndAlso res.StartsWith(kind.Key & "/") Then
                If res.Substring(kind.Key.Length + 1).Split("/"c)(0) <> macoso Then Return Reply(403, "Mã cơ sở không chính xác")
                If Not kept.Remove(res) Then Return Reply(404, "Không có phiếu " & res)
                Return Reply(200, "Đã xóa")
            End If
        Next

        Dim thuoc As String = LienThong & "thuoc_co_so/"
        If res = thuoc & "them_thuoc" OrElse res = thuoc & "cap_nhat_thuoc" Then
            If Value(body, "ma_co_so") <> macoso Then Return Reply(403, "Mã cơ sở không chính xác")
            If Value(body, "ma_thuoc") = "" OrElse Value(body, "ten_thuoc") = "" Then Return Reply(400, "Thiếu ma_thuoc hoặc ten_thuoc")
            Dim key As String = thuoc & macoso & "/" & Value(body, "ma_thuoc")
            If res.EndsWith("cap_nhat_thuoc") AndAlso Not kept.ContainsKey(key) Then Return Reply(404, "Không có thuốc " & key)
            kept(key) = body
            Return Reply(200, "Thành công", New JObject From {{"ma_thuoc", Value(body, "ma_thuoc")}})
        ElseIf res = thuoc & "xem_thuoc" Then
            Dim key As String = thuoc & macoso & "/" & Value(body, "ma_thuoc")
            If Not kept.ContainsKey(key) Then Return Reply(404, "Không có thuốc " & key)
            Return Reply(200, "Thành công", kept(key))
        ElseIf res = LienThong & "thong_bao_nha_thuoc" Then
            If Value(body, "ma_co_so") <> macoso Then Return Reply(403, "Mã cơ sở không chính xác")
            Dim tu As String = Value(body, "tu_ngay"), den As String = Value(body, "den_ngay")
            Dim list As New JArray(JArray.Parse(IO.File.ReadAllText(Path.Combine(folder, "thong_bao.json"))).
                Where(Function(t) Value(t, "ma_co_so") = macoso AndAlso
                          String.CompareOrdinal(Left(Value(t, "ngay_gui"), 8), tu) >= 0 AndAlso
                          String.CompareOrdinal(Left(Value(t, "ngay_gui"), 8), den) <= 0))
            Return Reply(200, New JObject From {{"code", 200}, {"tong_so_thong_bao", list.Count}, {"danh_sach_thong_bao", list}})
        End If
        Return Reply(404, "Không có tài nguyên " & res)
    End Function

    ''' <summary>The account of users.txt ("user password ma_co_so" a line) with this user and password.</summary>
    Private Function Account(usr As String, pwd As String) As String()
        For Each line As String In IO.File.ReadAllLines(Path.Combine(folder, "users.txt"))
            Dim acc As String() = line.Split({" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
            If acc.Length = 3 AndAlso Not line.StartsWith("#") AndAlso acc(0) = usr AndAlso acc(1) = pwd Then Return acc
        Next
        Return Nothing
    End Function

    Private Shared Function Value(o As JToken, name As String) As String
        Return If(o.Value(Of String)(name), "")
    End Function

    Private Shared Function Value(d As Dictionary(Of String, String), name As String) As String
        Return If(d.ContainsKey(name), d(name), "")
    End Function

    Private Function Reply(code As Integer, message As String, Optional data As JToken = Nothing) As String
        Return Reply(code, New JObject From {{"code", code}, {"message", message}, {"data", data}})
    End Function

    Private Function Reply(code As Integer, json As JObject) As String
        Dim reason As String = New Dictionary(Of Integer, String) From {
            {200, "OK"}, {209, "Updated"}, {400, "Bad Request"}, {401, "Unauthorized"}, {403, "Forbidden"}, {404, "Not Found"}}(code)
        Return "HTTP/1.1 " & code & " " & reason & vbCrLf & "Content-Type: application/json; charset=utf-8" & vbCrLf & vbCrLf &
            json.ToString(Newtonsoft.Json.Formatting.None)
    End Function
End Class
