Imports System.Windows.Forms
Imports Fenvaza
Imports MySql.Data.MySqlClient

''' <summary>
''' Starts Fenvaza in the test host as its first start does: no config.bin, so it asks for a usage code (AddCode),
''' given the code that names the test database (t_fenvaza, or the variable TEST_DB), made from the program's schema;
''' the HTTP stand-in serves its web. Dialogs are answered with Answer and their messages kept in Messages.
''' </summary>
Public Class FenvazaApp
    Implements IDisposable
    Public Shared ReadOnly Name As String = If(Environment.GetEnvironmentVariable("TEST_DB"), "t_fenvaza")
    Public Shared ReadOnly Code As String = Middle.Config.Mahoa("fenvaza@" & Name & "@localhost@fenvaza")
    Public Shared Answer As Boolean = True
    Public Shared ReadOnly Messages As New List(Of String)
    Public ReadOnly Main As Global.Fenvaza.Fenvaza
    ''' <summary>What the first start showed: AddCode (given a wrong code, then the code into the same window) and then the log-in window.</summary>
    Public CodeAsked, LogInShown As Boolean
    Private codeWindow As AddCode
    Private ReadOnly web As New StandIn
    Private WithEvents answerer As New Timer With {.Interval = 50, .Enabled = True}

    Public Sub New()
        Sql("DROP DATABASE IF EXISTS " & Name & "; CREATE DATABASE " & Name & " CHARACTER SET utf8; USE " & Name & "; " &
            IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "Fenvaza", "db", "schema.sql")))
        IO.File.Delete(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "config.bin"))
        Main = Global.Fenvaza.My.MyProject.Forms.Fenvaza
        Main.Show()
        LogInShown = Until(Function() Main.fLogin IsNot Nothing AndAlso Main.fLogin.Visible)
        Login("admin", "abc123")
    End Sub

    ''' <summary>Runs SQL on the test database as root and gives the first column of the first row.</summary>
    Public Shared Function Sql(ByVal text As String) As Object
        Using c As New MySqlConnection("server=localhost;uid=root;pwd=YOUR_PASSWORD;database=mysql;Character Set=utf8;Allow User Variables=True")
            c.Open()
            If text.IndexOf("DROP DATABASE") < 0 Then c.ChangeDatabase(Name)
            Return New MySqlCommand(text, c).ExecuteScalar()
        End Using
    End Function

    Public Sub Login(ByVal user As String, ByVal pass As String)
        Main.fLogin.txtUser.Text = user
        Main.fLogin.txtPass.Text = pass
        Main.fLogin.OK.PerformClick()
        Pump()
    End Sub

    ''' <summary>Lets the program handle its pending messages for ms milliseconds.</summary>
    Public Shared Sub Pump(Optional ByVal ms As Integer = 300)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub

    ''' <summary>Lets the program run until cond holds, for ms milliseconds at the most; gives cond.</summary>
    Public Shared Function Until(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 30000) As Boolean
        Dim limit As Date = Now.AddMilliseconds(ms)
        Do Until cond() OrElse Now > limit
            Pump(50)
        Loop
        Return cond()
    End Function

    Private Sub answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf f Is frmDialog Then
                Messages.Add(CType(f, frmDialog).lbMessage.Text)
                f.DialogResult = If(Answer, DialogResult.Yes, DialogResult.No)
            ElseIf f.GetType.Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Answer, DialogResult.Yes, DialogResult.No)
            ElseIf TypeOf f Is AddCode AndAlso f.Visible AndAlso CType(f, AddCode).txtCode.Text = "" Then
                ' the user types a wrong code and confirms it; once it is refused, the usage code into the same window
                CodeAsked = codeWindow Is f
                codeWindow = CType(f, AddCode)
                codeWindow.txtCode.Text = If(CodeAsked, Code, "abc")
                codeWindow.cmdXacNhan.PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answerer.Dispose()
        web.Dispose()
        ' Mono finalizes the forms when the test host ends; frmLogin's Dispose calls Application.Exit,
        ' which disposes the main window and so frmLogin again, without end.
        GC.SuppressFinalize(Main)
        GC.SuppressFinalize(Main.fLogin)
    End Sub
End Class

<CollectionDefinition("Fenvaza")>
Public Class FenvazaCollection
    Implements ICollectionFixture(Of FenvazaApp)
End Class
