Imports System.Net

''' <summary>
''' Starts the HTTP stand-in (stubs/HttpStandIn, copied beside the tests) on a free port and sends the
''' run's web requests to it as their proxy, so no fixed host of the code is called.
''' </summary>
Public Class StandIn
    Implements IDisposable
    Public ReadOnly Port As Integer
    Dim proc As Process
    Dim proxy, before As IWebProxy

    Public Sub New()
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start() : Port = CType(l.LocalEndpoint, IPEndPoint).Port : l.Stop()
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        Dim www As String = IO.Path.GetFullPath(IO.Path.Combine(here, "..", "..", "..", "..", "stubs", "HttpStandIn", "www"))
        proc = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(here, "HttpStandIn.exe") & """ " & Port & " """ & www & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        proc.StandardOutput.ReadLine() ' its first line says it listens
        before = WebRequest.DefaultWebProxy
        proxy = New WebProxy("http://127.0.0.1:" & Port)
        WebRequest.DefaultWebProxy = proxy
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' another collection's stand-in may still be running: its proxy comes back
        If WebRequest.DefaultWebProxy Is proxy Then WebRequest.DefaultWebProxy = before
        proc.Kill()
        proc.Dispose()
    End Sub
End Class

<CollectionDefinition("HttpStandIn")>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandIn)
End Class
