Imports ConnectionX

Public Class ConnectionXTests
    <Fact>
    Public Sub ModuleTestReadsUser()
        Dim c As New ConnectionX.ConnectionX("mysql")
        c.dbhost = "localhost" : c.dbname = "mnphar" : c.dbuser = "root" : c.dbpass = "YOUR_PASSWORD"
        Assert.True(c.DoConnect())
        Dim g As New GetDATAraw(c)
        g.sql = "Select 1+1"
        Assert.Equal(2L, CLng(g.GetScalar))
    End Sub
End Class
