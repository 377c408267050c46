Imports ConnectionX

''' <summary>
''' The shared connection that ConfigTest opens and Funct and its helpers read.
''' </summary>
Public Module SharedConnection
    Public conx As ConnectionX.ConnectionX
End Module

''' <summary>
''' The configuration of a connection and its usage code. A usage code carries the database's
''' user, name, host and password as "user@name@host@pass" in Base64 (Mahoa); dashes in it are
''' only for reading and are dropped. Saved with the program's settings, so it is serialisable.
''' </summary>
<Serializable()>
Public Class Config
    Public usecode As String = ""
    Public shortcode As String = ""
    Public path As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
    Protected _doneCon As Boolean
    Protected _typeOfDB As String

    Public Sub New(typeofdb As String)
        _typeOfDB = typeofdb
    End Sub

    ''' <summary>Opens the connection the configuration names; each kind of configuration says how.</summary>
    Public Overridable Sub GetToConnect()
    End Sub

    Public Shared Function Mahoa(text As String) As String
        Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(text))
    End Function

    ''' <summary>Reverses Mahoa; text that is no Base64 gives "".</summary>
    Public Shared Function Giaima(text As String) As String
        Try
            Return System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(text))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads a usage code into "user@name@host@pass". A code shorter than minLength, or one that
    ''' does not hold those four parts, gives "".
    ''' </summary>
    Public Shared Function MakeCodeOut(code As String, minLength As Integer) As String
        If code Is Nothing OrElse code.Trim.Length < minLength Then Return ""
        Dim text As String = Giaima(code.Trim.Replace("-", ""))
        If Split(text, "@").Length <> 4 Then Return ""
        Return text
    End Function

    ''' <summary>The host's IPv4 address when resolve is set and the name resolves; the host as given otherwise.</summary>
    Public Shared Function IPAdr(host As String, resolve As Boolean) As String
        If Not resolve Then Return host
        Try
            For Each adr As Net.IPAddress In Net.Dns.GetHostAddresses(host)
                If adr.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then Return adr.ToString
            Next
        Catch ex As Exception
        End Try
        Return host
    End Function
End Class
