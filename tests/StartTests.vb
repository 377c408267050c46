Imports Fenvaza

''' <summary>The start on MariaDB from a saved configuration, the log-in and the rights per mode.</summary>
<Collection("Fenvaza")>
Public Class StartTests
    ''' <summary>
    ''' The fixture of the "Fenvaza" collection, shared by every test class in that collection,
    ''' which xUnit runs one after another.
    ''' </summary>
    Private ReadOnly app As FenvazaApp

    Public Sub New(ByVal app As FenvazaApp)
        Me.app = app
    End Sub

    <Fact>
    Public Sub FirstStartRefusesAWrongCodeThenTakesUsageCodeSavesItAndShowsLogIn()
        ' These flags record what the fixture's start-up already did; the test only reads them.
        Assert.True(app.CodeAsked)
        Assert.True(app.LogInShown)
        Using fs As New IO.FileStream(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "config.bin"), IO.FileMode.Open)
            ' config.bin beside the tests is read back with BinaryFormatter as a Confik; its
            ' CodeDB holds the usage code with dashes, removed before comparing.
            Assert.Equal(FenvazaApp.Code, CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(fs), Confik).CodeDB.Replace("-", ""))
        End Using
    End Sub

    <Fact>
    Public Sub StartOpensMySqlFromSavedConfiguration()
        Assert.IsType(Of MySql.Data.MySqlClient.MySqlConnection)(Connecting.con)
        Assert.Equal(ConnectionState.Open, Connecting.con.State)
        Assert.Contains("Quầy thuốc số 1", app.Main.tsQuaythuoc.Text)
    End Sub

    <Fact>
    Public Sub LogInChecksPasswordAndSetsRightsPerMode()
        ' INSERT IGNORE leaves an existing "quanly" row in place, so the test can run again on the
        ' same database; MD5 stores the password as the program checks it.
        FenvazaApp.Sql("INSERT IGNORE INTO `user` (`user`,`password`,`mode`) VALUES ('quanly',MD5('ql'),3)")
        FenvazaApp.Answer = True
        app.Main.ThoatNguoiDung.PerformClick()
        Assert.False(app.Main.MenuStrip1.Visible)
        app.Login("admin", "wrong")
        ' A wrong password shows lbWrong and leaves the menu hidden.
        Assert.True(app.Main.fLogin.lbWrong.Visible)
        app.Login("quanly", "ql")
        Assert.True(app.Main.BanLe.Enabled)
        ' Mode 3 gets retail sales but not the rights window; the admin log-in below gets both,
        ' plus mnMorong.
        Assert.False(app.Main.PhanQuyen.Enabled)
        app.Main.ThoatNguoiDung.PerformClick()
        app.Login("admin", "abc123")
        Assert.True(app.Main.MenuStrip1.Visible)
        Assert.True(app.Main.PhanQuyen.Enabled)
        Assert.True(app.Main.mnMorong.Enabled)
    End Sub
End Class
