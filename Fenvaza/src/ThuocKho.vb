''' <summary>
''' Turns one row of a stock-intake grid into SQL for the stock table named by dsthuoc_kho. The
''' constructor cleans and truncates text, formats dates and numbers, and packs the entering user,
''' quantity and order code into one padded string. sql_check tests whether the code already exists,
''' and the overridable sql_new inserts the item. ThuocKho_ext overrides sql_new to add columns and
''' reads these protected fields.
''' </summary>
Public Class ThuocKho
    Inherits Thuoc
    Protected thanhphan As String ' <= 50
    Protected nhom As Integer
    Protected solo As String
    Protected donvi As String
    Protected handung As String
    Protected giagoc As Long
    Protected dongia As Long
    Protected ngaynhap As String
    Protected nguoinhap As String
    Protected doc As String
    Protected c As Integer

    Public ReadOnly Property ShowKey() As Integer
        Get
            Return c
        End Get
    End Property
    Sub New(ByVal row As DataRow, ByVal nguoinhapthuoc As String, Optional ByVal madon As String = "")
        mathuoc = row.Item("mathuoc").ToString
        ' Quotes and backslashes are stripped here so sql_new can embed these text fields without
        ' escaping them.
        ten_hluong = row.Item("ten_hluong").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
        ' Truncation holds the name to 100 characters and thanhphan to 50, as the field notes
        ' require.
        If ten_hluong.Length > 100 Then ten_hluong = ten_hluong.Substring(0, 100)
        thanhphan = row.Item("thanhphan").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
        If thanhphan.Length > 50 Then thanhphan = thanhphan.Substring(0, 50)
        nhom = CInt(row.Item("nhom"))
        solo = row.Item("solo").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
        donvi = row.Item("donvi").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
        soluong = XoaDau(CStr(row.Item("soluong")))
        handung = Format(CDate(row.Item("handung")), "yyyy-MM-dd")
        giagoc = XoaDau(CStr(row.Item("giagoc")))
        dongia = XoaDau(CStr(row.Item("dongia")))
        ngaynhap = Format(Now, "yyyy-MM-dd")
        ' The user name is forced to exactly 24 characters: longer names become 21 characters plus
        ' "...", and shorter ones are padded with ~.
        If nguoinhapthuoc.Length > 24 Then
            nguoinhapthuoc = nguoinhapthuoc.Substring(0, 21) + "..."
        Else
            For t As Integer = 1 To 24 - nguoinhapthuoc.Length
                nguoinhapthuoc += "~"
            Next
        End If
        Dim sl As String = CStr(row.Item("soluong"))
        For t As Integer = 1 To 19 - sl.Length
            sl += "~"
        Next
        ' Example: user "An", quantity "50" and order "D1" give "An" plus 22 ~, then ~, then "50"
        ' plus 17 ~, then ~D1. Quantity text longer than 19 characters is neither padded nor cut.
        nguoinhap = nguoinhapthuoc + "~" + sl + "~" + madon
        doc = "0"
        ' c comes from the row's c column and is exposed through ShowKey.
        c = CInt(row.Item("c"))
    End Sub
    Private Shared Function EscapeText(ByVal s As String) As String
        If String.IsNullOrEmpty(s) Then Return s
        If db.typeDB = "mysql" Then Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(s)
        Return s.Replace("'", "''")
    End Function
    Public Function sql_check() As String
        Dim sql As String
        sql = "Select mathuoc From " + Dsthuoc_kho + " Where mathuoc='" + EscapeText(mathuoc) + "'"
        Return sql
    End Function
    Public Overridable Function sql_new() As String
        Dim sql As String
        ' The thongtin column receives the packed nguoinhap string, and the doc column receives
        ' frmNhapKho.warn_num.
        sql = "Insert into " + Dsthuoc_kho + "(mathuoc, ten_hluong, thanhphan, nhom, solo, donvi, soluong, " _
            + "handung, giagoc, dongia, ngaynhap, thongtin, doc) Values('" + EscapeText(mathuoc) + "', '" + ten_hluong + "', '" _
            + thanhphan + "', " + nhom.ToString + ", '" + solo + "', '" + donvi + "'," + soluong.ToString + ", '" _
            + handung + "', " + giagoc.ToString + ", " + dongia.ToString + ", '" + ngaynhap + "', '" _
            + EscapeText(nguoinhap) + "', '" + frmNhapKho.warn_num.ToString + "')"
        Return sql
    End Function
End Class
