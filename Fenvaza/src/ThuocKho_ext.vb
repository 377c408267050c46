''' <summary>
''' Extends the stock-intake item with four extra descriptive fields and inserts them with the base
''' columns. MyBase.New runs first, so the base fields are filled and truncated before these are
''' read.
''' </summary>
Public Class ThuocKho_ext
    Inherits ThuocKho
    Private quycach, sodangky, nhacungcap, nhasanxuat As String
    Sub New(ByVal row As DataRow, ByVal nguoinhapthuoc As String, Optional ByVal madon As String = "")
        MyBase.New(row, nguoinhapthuoc, madon)
        ' These fields get the same quote and backslash stripping as the base text fields, so
        ' sql_new embeds them unescaped. Unlike ten_hluong, they are not length-limited.
        quycach = row.Item("quycach").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
        sodangky = row.Item("sodangky").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
        nhacungcap = row.Item("nhacungcap").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
        nhasanxuat = row.Item("nhasanxuat").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
    End Sub
    ''' <summary>
    ''' Each class keeps its own copy because the base one is Private Shared and cannot be reached
    ''' from here.
    ''' </summary>
    Private Shared Function EscapeText(ByVal s As String) As String
        If String.IsNullOrEmpty(s) Then Return s
        If db.typeDB = "mysql" Then Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(s)
        Return s.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Repeats the full base column list instead of calling MyBase.sql_new, so any column change in
    ''' ThuocKho must be copied here.
    ''' </summary>
    Overrides Function sql_new() As String
        Dim sql As String
        sql = "Insert into " + Dsthuoc_kho + "(mathuoc, ten_hluong, thanhphan, nhom, solo, donvi, soluong, " _
            + "handung, giagoc, dongia, ngaynhap, thongtin, doc, quycach, sodangky, nhacungcap, nhasanxuat) Values('" + EscapeText(mathuoc) + "', '" + ten_hluong + "', '" _
            + thanhphan + "', " + nhom.ToString + ", '" + solo + "', '" + donvi + "'," + soluong.ToString + ", '" _
            + handung + "', " + giagoc.ToString + ", " + dongia.ToString + ", '" + ngaynhap + "', '" _
            + EscapeText(nguoinhap) + "', '" + frmNhapKho.warn_num.ToString + "', '" _
            + quycach + "', '" + sodangky + "', '" + nhacungcap + "', '" + nhasanxuat + "')"
        Return sql
    End Function

End Class
