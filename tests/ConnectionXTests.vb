Imports ConnectionX
Imports MySql.Data.MySqlClient

' Runs against the local MariaDB in the tests' own database t_connx; each test starts from two rows.
Public Class ConnectionXTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit makes a new instance per test and calls Dispose after it. So each test gets its own
    ''' open connection, closed again at its end.
    ''' </summary>
    Private ReadOnly c As ConnectionX.ConnectionX

    Public Sub New()
        ' The table is dropped and rebuilt for each test. Row 1 holds a name and qty 5; row 2 has
        ' only its id and NULL everywhere else.
        Run("CREATE DATABASE IF NOT EXISTS t_connx; DROP TABLE IF EXISTS t_connx.item; " &
            "CREATE TABLE t_connx.item (id INT PRIMARY KEY, name VARCHAR(20), qty DOUBLE, pic BLOB); " &
            "INSERT INTO t_connx.item VALUES (1, 'aspirin', 5, NULL), (2, NULL, NULL, NULL)")
        c = Conn()
        c.DoConnect()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        c.CloseConnection()
    End Sub

    ''' <summary>
    ''' Set-up and checks go through a connection of their own, outside ConnectionX, so what
    ''' ConnectionX wrote is read back independently. ExecuteScalar returns the first column of the
    ''' first row; for COUNT(*) that is a Long, hence the 1L comparisons.
    ''' </summary>
    Private Shared Function Run(sql As String) As Object
        Using m As New MySqlConnection("server=localhost;uid=root;pwd=YOUR_PASSWORD")
            m.Open()
            Return New MySqlCommand(sql, m).ExecuteScalar()
        End Using
    End Function

    Private Shared Function Conn() As ConnectionX.ConnectionX
        ' The tests expect "mysql" to select the provider; an unknown name such as "sqlite" is
        ' expected to make DoConnect throw ArgumentException.
        Dim x As New ConnectionX.ConnectionX("mysql")
        x.dbhost = "localhost" : x.dbname = "t_connx" : x.dbuser = "root" : x.dbpass = "YOUR_PASSWORD"
        Return x
    End Function

    <Fact>
    Public Sub OpensAndRefusesWhatIsNotDeclared()
        Assert.True(c.StillConnect())
        ' Each call builds a fresh connection, blanks one setting, and returns the message
        ' DoConnect throws. xUnit's Assert.Throws requires exactly Exception, not a subclass of
        ' it.
        Dim refused = Function(undeclare As Action(Of ConnectionX.ConnectionX)) As String
                          Dim x = Conn()
                          undeclare(x)
                          Return Assert.Throws(Of Exception)(Function() x.DoConnect()).Message
                      End Function
        Assert.Equal("Name of database is not declared", refused(Sub(x) x.dbname = ""))
        Assert.Equal("Password is not declared", refused(Sub(x) x.dbpass = ""))
        Assert.Equal("User is not declared", refused(Sub(x) x.dbuser = ""))
        Assert.Equal("Host is not declared", refused(Sub(x) x.dbhost = ""))
        Assert.Throws(Of ArgumentException)(Function() New ConnectionX.ConnectionX("sqlite").DoConnect())
    End Sub

    <Fact>
    Public Sub GetDATArawReads()
        Dim g As New GetDATAraw(c)
        g.sql = "SELECT name FROM item WHERE id = 2"
        ' A NULL name is expected to come back as "", not as Nothing or DBNull; GetArrayRow and
        ' GetArrayCol below do the same.
        Assert.Equal("", g.GetScalar())
        ' sql is indexed by slot, and GetScalar's second argument picks slot 1. The list fills
        ' @a0, @a1 and so on in order, so @a0 = 4.5 selects only row 1, whose qty is 5.
        g.sql(1) = "SELECT name FROM item WHERE qty > @a0"
        Assert.Equal("aspirin", g.GetScalar(New List(Of Double) From {4.5}, 1))
        g.sql = "SELECT id, name, qty FROM item WHERE id = 2"
        Assert.Equal(New Object() {2, "", ""}, CType(g.GetArrayRow(), Object()))
        g.sql = "SELECT name FROM item ORDER BY id"
        Assert.Equal(New Object() {"aspirin", ""}, CType(g.GetArrayCol(), Object()))
        g.sql = "SELECT name FROM item WHERE id = 9"
        ' A query with no rows gives Nothing rather than an empty array.
        Assert.Null(g.GetArrayCol())
        g.sql = "SELECT id, name FROM item WHERE id = 1"
        Assert.Equal("aspirin", g.GetDictionary()("name"))
        g.sql = "SELECT * FROM item"
        Dim t As New DataTable
        g.FillTable(t, "id")
        ' Filling the same table a second time, keyed on id, is expected to add no rows, so it
        ' still holds 2.
        g.FillTable(t, "id")
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal(5.0, t.Rows.Find(1)("qty"))
        g.sql = "SELECT nothere FROM item"
        ' Server errors come back as a plain Exception whose message carries the server's text,
        ' here naming the missing column.
        Assert.Contains("nothere", Assert.Throws(Of Exception)(Function() g.GetScalar()).Message)
        g.sql = ""
        ' An empty command is refused with this message before anything is sent.
        Assert.Equal("Sql command is empty", Assert.Throws(Of Exception)(Function() g.GetDictionary()).Message)
    End Sub

    <Fact>
    Public Sub EditDATArawWrites()
        Dim e As New EditDATAraw(c)
        e.sql = "UPDATE item SET qty = 7 WHERE id = 1"
        Assert.Equal(1, e.EditReturn())
        e.sql = "INSERT INTO item (id, qty) VALUES (@a0, @a1)"
        ' With these extra arguments a 0 for @a1 is stored as NULL (checked on the first Run
        ' below). The same insert without them keeps the 0 (second Run).
        Assert.True(e.EditDB(New List(Of Double) From {3, 0}, 0, True))
        Assert.True(e.EditDB(New List(Of Double) From {4, 0}))
        Assert.Equal(1L, Run("SELECT COUNT(*) FROM t_connx.item WHERE id = 3 AND qty IS NULL"))
        Assert.Equal(0.0, Run("SELECT qty FROM t_connx.item WHERE id = 4"))
        ' EditDBwithByte and EditDBwithText are expected to bind their value to the parameters
        ' named @a99 and @t99.
        e.sql = "UPDATE item SET pic = @a99 WHERE id = 1"
        Assert.True(e.EditDBwithByte(New Byte() {1, 2, 3}))
        e.sql = "UPDATE item SET name = @t99 WHERE id = 1"
        Assert.True(e.EditDBwithText("thuốc ho"))
        Assert.Equal(New Byte() {1, 2, 3}, Run("SELECT pic FROM t_connx.item WHERE id = 1"))
        ' The qty of 7 comes from the earlier UPDATE; the Vietnamese text must survive the round
        ' trip unchanged.
        Assert.Equal("thuốc ho|7", Run("SELECT CONCAT(name, '|', qty) FROM t_connx.item WHERE id = 1"))
        e.sql = "INSERT INTO item (id) VALUES (1)"
        ' Inserting id 1 again breaks the primary key, and the server's duplicate-key message
        ' comes back in a plain Exception.
        Assert.Contains("Duplicate", Assert.Throws(Of Exception)(Function() e.EditDB()).Message)
    End Sub

    <Fact>
    Public Sub EditMultiSQLRunsTheStatementsAsOne()
        Dim e As New EditDATAraw(c)
        ' Slots 2 and 3 are joined into one command, so slot 2 ends in ";" to keep the two
        ' statements apart. The parameters are numbered across both: @a0 is 9 and @a1 is 2.
        e.sql(2) = "UPDATE item SET qty = @a0 WHERE id = 1;"
        e.sql(3) = "DELETE FROM item WHERE id = @a1"
        Assert.True(e.EditMultiSQL(2, 3, New List(Of Double) From {9, 2}))
        ' "9|1" means row 1 now has qty 9 and row 2 was deleted.
        Assert.Equal("9|1", Run("SELECT CONCAT(SUM(qty), '|', COUNT(*)) FROM t_connx.item"))
        e.sql(2) = "DELETE FROM item"
        ' The range 2 to 4 includes slot 4, which was never set, so the whole call is refused. The
        ' count below shows that slot 2's DELETE did not run either.
        Assert.Equal("Sql command is empty", Assert.Throws(Of Exception)(Function() e.EditMultiSQL(2, 4)).Message)
        Assert.Equal(1L, Run("SELECT COUNT(*) FROM t_connx.item"))
    End Sub
End Class
