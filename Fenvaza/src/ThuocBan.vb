''' <summary>
''' Builds the SQL for recording one sale. The constructor copies a DataRow into fields. sql_new
''' inserts the sale into the table named by dsthuoc_ban, and sql_update writes the quantity and
''' sale time back to the stock table named by dsthuoc_kho. Fix_soluong must be called before
''' sql_update to write a changed stock level, since soluong otherwise still holds the value read
''' from the row.
''' </summary>
Public Class ThuocBan
    Inherits Thuoc
    Private ngayban As String
    Private slban As Integer
    Private hoadonID, ghichu As String
    Private nguoiban, nguoimua As String
    Private tienvon, thanhtien_thuc As Long
    Private done As Integer
    Public ReadOnly Property ShowMathuoc() As String
        Get
            Return mathuoc
        End Get
    End Property
    Public ReadOnly Property ShowSlban() As Integer
        Get
            Return slban
        End Get
    End Property
    Public ReadOnly Property ShowSoluong() As Long
        Get
            Return soluong
        End Get
    End Property
    Public ReadOnly Property ShowHoadonID() As String
        Get
            Return hoadonID
        End Get
    End Property
    Sub New(ByVal row As DataRow, ByVal nguoimuax As String)
        ' ngayban is kept as text in yyyy-MM-dd HH:mm:ss form so both statements can quote it
        ' directly.
        ngayban = Format(row.Item("ngayban"), "yyyy-MM-dd HH:mm:ss") : mathuoc = row.Item("mathuoc").ToString
        ten_hluong = row.Item("ten_hluong").ToString.Replace("'", "").Replace("""", "").Replace("\", "")
        slban = CInt(row.Item("slban")) : hoadonID = row.Item("hoadonID").ToString
        ghichu = row.Item("ghichu").ToString : nguoiban = row.Item("nguoiban").ToString
        nguoimua = nguoimuax
        tienvon = CLng(row.Item("tienvon")) : thanhtien_thuc = CLng(row.Item("thanhtien_thuc"))
        ' CInt and CLng throw on DBNull, so these numeric columns must be filled in the row.
        done = CInt(row.Item("done")) : soluong = CLng(row.Item("soluong"))
    End Sub


    Public Sub Fix_soluong(ByVal sl As Long)
        soluong = sl
    End Sub
    Private Shared Function EscapeText(ByVal s As String) As String
        If String.IsNullOrEmpty(s) Then Return s
        If db.typeDB = "mysql" Then Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(s)
        ' Other providers only need single quotes doubled, so O'Neil becomes O''Neil; Nothing or
        ' empty input is returned unchanged.
        Return s.Replace("'", "''")
    End Function
    Public Function sql_new() As String
        Dim sql As String
        sql = "Insert into " + Dsthuoc_ban + "(ngayban, mathuoc, slban, hoadonID, ghichu, nguoiban, nguoimua, tienvon, thanhtien_thuc, done) " _
               + "Values('" + EscapeText(ngayban) + "', '" + EscapeText(mathuoc) + "', " + slban.ToString + ", '" + EscapeText(hoadonID) + "', '" + EscapeText(ghichu) + "', '" _
               + EscapeText(nguoiban) + "','" + EscapeText(nguoimua) + "', " + tienvon.ToString + ", " + thanhtien_thuc.ToString + ", " + done.ToString + ")"
        Return sql
    End Function
    Public Function sql_update() As String
        Dim sql As String
        sql = "Update " + Dsthuoc_kho + " Set soluong=" + soluong.ToString + ", daban='" + EscapeText(ngayban) + "' where mathuoc='" + EscapeText(mathuoc) + "'"
        Return sql
    End Function
End Class
