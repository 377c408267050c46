''' <summary>
''' Builds SQL for adding incoming quantity to an item already in stock. The constructor reads the
''' item from the _them columns, and for expiry, cost and price it uses the _them value whenever the
''' edited cell holds the marker text. sql_tonkho_ole and sql_tonkho_mysql read the current stock
''' and lot. sql_add combines a given old quantity with the incoming one, and GhiLog builds a
''' WriteLog record.
''' </summary>
Public Class ThuocKho2
    Inherits Thuoc
    Private soluong_new As Long
    Private nguoinhap, thongtin_new As String
    Private c As Integer
    Private handung As String
    Private giagoc As Long
    Private dongia As Long
    Private d As String
    Sub New(ByVal row As DataRow, ByVal nguoinhapthuoc As String)
        mathuoc = row.Item("mathuoc_them").ToString : ten_hluong = row.Item("ten_hluong_them").ToString
        soluong = XoaDau(CStr(row.Item("soluong")))
        nguoinhap = nguoinhapthuoc
        c = CInt(row.Item("c"))
        ' When the cell holds the marker text, the value comes from the matching _them column
        ' instead; giagoc and dongia below follow the same rule.
        If row.Item("handung").ToString = "<Như cũ>" Then
            handung = Format(CDate(row.Item("handung_them")), "yyyy-MM-dd")
        Else
            handung = Format(CDate(row.Item("handung")), "yyyy-MM-dd")
        End If
        If row.Item("giagoc").ToString = "<Như cũ>" Then
            giagoc = XoaDau(CStr(row.Item("giagoc_them")))
        Else
            giagoc = XoaDau(CStr(row.Item("giagoc")))
        End If
        If row.Item("dongia").ToString = "<Như cũ>" Then
            dongia = XoaDau(CStr(row.Item("dongia_them")))
        Else
            dongia = XoaDau(CStr(row.Item("dongia")))
        End If
        ' The prefix "Dsnhomthuoc" is 11 characters, so "Dsnhomthuoc3" yields "3" and an empty
        ' suffix yields "0". SetDB must have run first, or Substring is called on Nothing.
        d = Dsnhomthuoc.Substring(11)
        If d = "" Then d = "0"
    End Sub
    Public ReadOnly Property ShowSoluong() As Long
        Get
            Return soluong
        End Get
    End Property
    Public ReadOnly Property ShowC() As Integer
        Get
            Return c
        End Get
    End Property


    Private Shared Function EscapeText(ByVal s As String) As String
        If String.IsNullOrEmpty(s) Then Return s
        If db.typeDB = "mysql" Then Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(s)
        Return s.Replace("'", "''")
    End Function
    Public Function sql_tonkho_ole() As String
        Dim sql As String
        ' & concatenates in the non-MySQL dialect, giving text such as 120|L01 (quantity, then
        ' lot). Rows whose del is set are skipped.
        sql = "Select soluong & '|' & solo as soluonglo From " + Dsthuoc_kho + " Where mathuoc='" + mathuoc.Replace("'", "''") + "' and del is null"
        Return sql
    End Function
    Public Function sql_tonkho_mysql() As String
        Dim sql As String
        ' ifnull keeps a missing lot from making the whole value NULL, so the result is still
        ' 120|.
        sql = "Select Concat(soluong,'|',ifnull(solo,'')) as soluonglo From " + Dsthuoc_kho + " Where mathuoc='" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(mathuoc) + "' and del is null"
        Return sql
    End Function
    Public Function sql_add(ByVal sl_cu As Long) As String
        ' Example: 30 incoming with sl_cu 120 writes soluong = 150, and handung, giagoc and dongia
        ' are overwritten with this row's values.
        soluong_new = soluong + sl_cu
        Dim sql As String
        sql = "Update " + Dsthuoc_kho + " Set soluong =" + soluong_new.ToString _
            + " , handung='" + EscapeText(handung) + "', giagoc=" + giagoc.ToString _
            + ", dongia=" + dongia.ToString _
            + " Where mathuoc='" + EscapeText(mathuoc) + "'"
        Return sql
    End Function


    Public Function GhiLog(ByVal solox As String) As String
        Dim a As String = dongia.ToString
        ' field_name receives dongia as text, cut to 20 characters, old_value receives giagoc, and
        ' new_value receives the incoming soluong. db receives the numeric suffix taken from d.
        If a.Length > 20 Then a = a.Substring(0, 20)
        Dim sql As String = "INSERT INTO WriteLog(date_change, code, name, lot, field_name, old_value, new_value, method, user_do, db) VALUES"
        sql += "('" + Format(Now, "yyyy-MM-dd HH:mm:ss") + "','" + EscapeText(mathuoc) + "','" + _
                    EscapeText(ten_hluong) + "','" + EscapeText(solox) + "','" + a + "','" + giagoc.ToString + "','" + soluong.ToString + "',3,'" + EscapeText(nguoinhap) + "'," + CInt(d).ToString + ")"
        Return sql
    End Function
End Class
