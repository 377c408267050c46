Imports ConnectionX

''' <summary>
''' Connects to a database of the kind given at construction, "mysql" or "oledb", by turning a code
''' string into ConnectionX settings. For mysql, a stored usecode is passed through Giaima. When
''' usecode is empty, shortcode is sent to a web service instead, and the text after the first "~"
''' in the reply becomes the code, which is kept in usecode through Mahoa. CodeToConect fills in the
''' connection fields, opens the connection and sets _doneCon. CloseConnect works on that same conx,
''' so it assumes GetToConnect has already run.
''' </summary>
Public Class ConfigTest
    Inherits Config
    Private _typoOfdb As String
    Public Sub New(typeofdb As String)
        MyBase.New(typeofdb)
        _typoOfdb = typeofdb
    End Sub
    Public Overrides Sub GetToConnect()
        If _typoOfdb = "mysql" Then
            Dim result As String
            If usecode = "" Then
                If shortcode = "" Then
                    Throw New ArgumentException("nocode")
                End If
                Dim lgMa As String = ""
                Try
                    Dim client As New System.Net.WebClient
                    lgMa = client.DownloadString("http://config.example/_mssd/?ms=" & shortcode)
                Catch ex As Exception
                    ' Only a WebException that carries a server response is swallowed; lgMa then
                    ' stays empty and ends in the "nocode" exception below. Any other failure
                    ' propagates.
                    If TryCast(ex, System.Net.WebException)?.Response Is Nothing Then Throw
                End Try
                ' For a reply such as "x~abc", the code becomes "abc". A reply with no "~" is
                ' treated as no code.
                If lgMa.IndexOf("~") > -1 Then
                    lgMa = lgMa.Substring(lgMa.IndexOf("~") + 1)
                Else
                    lgMa = ""
                End If
                result = lgMa
                If result <> "" Then
                    ' The fetched code is stored through Mahoa, so later calls take the Giaima
                    ' branch and skip the web request.
                    usecode = Mahoa(result)
                    CodeToConect(result)
                Else
                    Throw New ArgumentException("nocode")
                End If
            Else
                result = Giaima(usecode)
                CodeToConect(result)
            End If

        ElseIf _typoOfdb = "oledb" Then
            If usecode = "" Then
                Throw New ArgumentException("nofile")
            End If
            CodeToConect(usecode)
        End If
    End Sub
    Private Sub CodeToConect(code As String)
        conx = New ConnectionX.ConnectionX(_typoOfdb, 3306, False, False, "")
        If (_typoOfdb = "mysql") Then
            Dim dCode As Dictionary(Of String, String) = New Dictionary(Of String, String)
            ' After MakeCodeOut(code, 18), the parts are read in the order user@name@host@pass. A
            ' result with fewer than four "@"-separated parts throws an index error here.
            Dim arrCode() As String = Split(MakeCodeOut(code, 18), "@")
            dCode.Add("host", IPAdr(arrCode(2), True))
            dCode.Add("user", arrCode(0))
            dCode.Add("name", arrCode(1))
            dCode.Add("pass", arrCode(3))
            conx.dbhost = dCode("host")
            conx.dbname = dCode("name")
            conx.dbuser = dCode("user")
            conx.dbpass = dCode("pass")
        ElseIf (_typoOfdb = "oledb") Then
            conx.dbpass = "DB_PASSWORD_PLACEHOLDER"
            ' A code starting with "/" or "\" is taken as relative and prefixed with path. Empty
            ' codes never reach this point because GetToConnect rejects them.
            If (code(0) = "/" Or code(0) = "\") Then
                conx.dbname = path & code
            Else
                conx.dbname = code
            End If
        End If
        conx.DoConnect(False)
        _doneCon = True
    End Sub
    Public Sub CloseConnect()
        conx.CloseConnection()
    End Sub
End Class
