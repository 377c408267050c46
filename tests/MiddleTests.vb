Imports Middle
Imports MySql.Data.MySqlClient

' Middle on its own database t_middle, made here; the shortcode goes through the HTTP stand-in's
' config route (stubs/HttpStandIn/www/config.example/_mssd/ms=TMIDDLE).
<Collection("HttpStandIn")>
Public Class MiddleTests
    Implements IDisposable
    ''' <summary>
    ''' The constructor's usecode and the assertion in ConfigShortcodeReadsUsageCodeFromConfigServer
    ''' both derive from this one text, so changing it means the config route must return the
    ''' matching usage code for TMIDDLE.
    ''' </summary>
    Const Text As String = "root@t_middle@localhost@YOUR_PASSWORD" ' user@name@host@pass

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from these same four tables
    ''' and rows; the DROP before each CREATE replaces tables left by an earlier run.
    ''' </summary>
    Public Sub New()
        ' The connection names no database because t_middle may not exist yet; the batch creates
        ' it and then switches to it with USE.
        Using c As New MySqlConnection("server=localhost;uid=root;pwd=YOUR_PASSWORD")
            c.Open()
            ' The expected values below come from these rows: HD1 has two db-1 rows of total 100
            ' paying 30 and 20, HD2 pays its 80 in full, and HD3 is in db 2; Table1 row 1 lacks
            ' ten_hluong and row 2 lacks mathuoc.
            Call New MySqlCommand("CREATE DATABASE IF NOT EXISTS t_middle; USE t_middle; " &
                "DROP TABLE IF EXISTS Congno_nhap, Dsncungcap, `user`, Table1; " &
                "CREATE TABLE Dsncungcap (id INT PRIMARY KEY, `name` VARCHAR(50)); " &
                "CREATE TABLE `user` (id INT PRIMARY KEY, `user` VARCHAR(50), ten_user VARCHAR(50)); " &
                "CREATE TABLE Congno_nhap (hd VARCHAR(20), ngaynhap DATE, tong DOUBLE, tra DOUBLE, userlog INT, userdate DATETIME, ncc INT, db INT); " &
                "CREATE TABLE Table1 (id INT PRIMARY KEY, mathuoc VARCHAR(20), ten_hluong VARCHAR(50)); " &
                "INSERT INTO Dsncungcap VALUES (1, 'Cong ty A'), (2, 'Cong ty B'); " &
                "INSERT INTO `user` VALUES (1, 'an', ''), (2, 'binh', 'Binh Tran'); " &
                "INSERT INTO Congno_nhap VALUES ('HD1','2024-01-02',100,30,1,'2024-01-02',1,1), ('HD1','2024-01-02',100,20,1,'2024-01-05',1,1), " &
                "('HD2','2024-01-03',80,80,2,'2024-01-03',2,1), ('HD3','2024-01-04',50,0,2,'2024-01-04',2,2); " &
                "INSERT INTO Table1 VALUES (1,'T1',NULL), (2,NULL,'H2'), (3,'T3','H3')", c).ExecuteNonQuery()
        End Using
        ' the "mysql" usecode path: usecode keeps Mahoa of the usage code, itself Mahoa of the text
        Call New ConfigTest("mysql") With {.usecode = Config.Mahoa(Config.Mahoa(Text))}.GetToConnect()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Funct.MidCloseConnect()
    End Sub

    <Fact>
    Public Sub ConfigShortcodeReadsUsageCodeFromConfigServer()
        ' Closes the connection the constructor made, so GetToConnect has to connect from the
        ' shortcode alone.
        Funct.MidCloseConnect()
        Dim cfg As New ConfigTest("mysql") With {.shortcode = "TMIDDLE"}
        cfg.GetToConnect()
        ' The shortcode resolves to the same usage code the constructor set directly; the Table1
        ' count of 3 then proves the connection reaches t_middle.
        Assert.Equal(Config.Mahoa(Config.Mahoa(Text)), cfg.usecode)
        Assert.Equal(3L, New Func4Import().GetTable1_Count(conx))
        ' An unknown shortcode and a config with neither shortcode nor usecode both end in an
        ' ArgumentException whose message is "nocode".
        Assert.Equal("nocode", Assert.Throws(Of ArgumentException)(Sub() Call New ConfigTest("mysql") With {.shortcode = "KHONGCO"}.GetToConnect()).Message)
        Assert.Equal("nocode", Assert.Throws(Of ArgumentException)(Sub() Call New ConfigTest("mysql").GetToConnect()).Message)
    End Sub

    <Fact>
    Public Sub Funct6NonhapListsDebtsOfItsDb()
        Dim f As New Funct6Nonhap(1)
        Dim ds As New DataSet
        Assert.True(f.GetAdap1(ds, "no")) ' HD1 still owes 100 - 30 - 20; HD3 is of db 2
        Assert.Equal(1, ds.Tables("no").Rows.Count)
        Assert.Equal({"HD1", "50", "an"}, {"hd", "MinOfno", "FirstOfuserlog"}.Select(Function(c) ds.Tables("no").Rows(0)(c).ToString))
        f.cmd = "cmdx3"
        ' Row 0 of this table is HD2, the db-1 invoice whose 80 is paid in full.
        Assert.True(f.GetAdap3(ds, "paid"))
        Assert.Equal({"HD2", "Binh Tran"}, {"hd", "FirstOfuserlog"}.Select(Function(c) ds.Tables("paid").Rows(0)(c).ToString))
        ' The sql field holds a condition fragment that starts with AND; with it, GetAdap13 must
        ' return exactly one row.
        f.sql = "AND hd = 'HD2'"
        Assert.True(f.GetAdap13(ds, "one"))
        Assert.Equal("HD2", ds.Tables("one").Rows.Cast(Of DataRow).Single()("hd"))
    End Sub

    <Fact>
    Public Sub Func4ImportReadsTable1()
        Dim f As New Func4Import
        Dim tbl As New DataTable
        Assert.Equal(3L, f.GetTable1_Count(conx))
        Assert.True(f.GetDSthuocmau(tbl, conx))
        ' GetDSthuocmau keeps rows 1 and 3, the ones that have a mathuoc. GetMasterTbl keeps rows
        ' 2 and 3, the ones that have a ten_hluong. Each drops the row whose column is NULL.
        Assert.Equal({1, 3}, tbl.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("id"))))
        Assert.True(f.GetMasterTbl(tbl, conx))
        Assert.Equal({2, 3}, tbl.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("id"))))
        ' Once Table1 is dropped, the count reports -1 and leaves a message in err instead of
        ' throwing.
        Call New MySqlCommand("DROP TABLE Table1", conx.conx).ExecuteNonQuery()
        Assert.Equal(-1L, f.GetTable1_Count(conx))
        Assert.NotEqual("", f.err)
    End Sub
End Class
