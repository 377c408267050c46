' HttpStandIn: the project's one HTTP stand-in, not part of Fenvaza. Programs and tests reach it as an
' HTTP proxy (http_proxy=http://127.0.0.1:8080, or the proxy setting of a program's .config), so requests
' come with absolute URIs and the fixed hosts in the code are never called.
'   mono HttpStandIn.exe [port] [wwwroot]      defaults: 8080 and stubs/HttpStandIn/www
' Files:  GET http://HOST/PATH serves the file WWWROOT/HOST/PATH;
'         GET http://HOST/PATH?QUERY serves WWWROOT/HOST/PATH/QUERY (the "?" read as a "/");
'         no such file: 404.
' Broker: requests to the broker's addresses (Broker.Urls) are answered by Broker.vb from the files in
'         the folder "broker" beside WWWROOT.
Imports System.Net.Sockets

Module HttpStandIn
    Dim www As String
    Dim brk As Broker

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8080)
        www = Path.GetFullPath(If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "www"))).TrimEnd("/"c, "\"c)
        brk = New Broker(Path.Combine(Path.GetDirectoryName(www), "broker"))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("HttpStandIn on 127.0.0.1:" & port & ", files from " & www)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Serve(client))
        Loop
    End Sub

    ''' <summary>Answers one request on the connection, then closes it.</summary>
    Private Sub Serve(client As TcpClient)
        Using client
            Try
                Dim ns As NetworkStream = client.GetStream()
                Dim lines As String() = ReadHead(ns).Split({vbCrLf}, StringSplitOptions.None)
                Dim first As String() = lines(0).Split(" "c)
                Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each line As String In lines.Skip(1)
                    Dim p As Integer = line.IndexOf(":")
                    If p > 0 Then headers(line.Substring(0, p).Trim) = line.Substring(p + 1).Trim
                Next
                If headers.ContainsKey("Expect") Then Send(ns, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                Dim body(If(headers.ContainsKey("Content-Length"), CInt(headers("Content-Length")), 0) - 1) As Byte
                Dim got As Integer = 0
                Do While got < body.Length
                    Dim n As Integer = ns.Read(body, got, body.Length - got)
                    If n = 0 Then Exit Do
                    got += n
                Loop
                Dim url As New Uri(If(first(1).StartsWith("/"), "http://" & headers("Host") & first(1), first(1)))

                Dim status As Integer = 200
                Dim answer As Byte()
                If Broker.Serves(url) Then
                    answer = Encoding.UTF8.GetBytes(If(first(0) = "POST", brk.Answer(Encoding.UTF8.GetString(body)), ""))
                Else
                    Dim rel As String = Uri.UnescapeDataString(url.AbsolutePath).TrimStart("/"c)
                    If url.Query <> "" Then rel = rel.TrimEnd("/"c) & "/" & Uri.UnescapeDataString(url.Query.Substring(1))
                    Dim file As String = Path.Combine(www, url.Host, rel)
                    If first(0) = "GET" AndAlso IO.File.Exists(file) Then
                        answer = IO.File.ReadAllBytes(file)
                    Else
                        status = 404 : answer = Encoding.UTF8.GetBytes("no file " & file)
                    End If
                End If
                Send(ns, "HTTP/1.1 " & status & If(status = 200, " OK", " Not Found") & vbCrLf &
                     "Content-Length: " & answer.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                ns.Write(answer, 0, answer.Length)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        End Using
    End Sub

    ''' <summary>Reads the request line and headers, up to the blank line.</summary>
    Private Function ReadHead(ns As NetworkStream) As String
        Dim head As New List(Of Byte)
        Do
            Dim b As Integer = ns.ReadByte()
            If b < 0 Then Exit Do
            head.Add(CByte(b))
            Dim n As Integer = head.Count
            If n >= 4 AndAlso head(n - 4) = 13 AndAlso head(n - 3) = 10 AndAlso head(n - 2) = 13 AndAlso head(n - 1) = 10 Then
                Return Encoding.UTF8.GetString(head.ToArray(), 0, n - 4)
            End If
        Loop
        Return Encoding.UTF8.GetString(head.ToArray())
    End Function

    Private Sub Send(ns As NetworkStream, text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
        ns.Write(bytes, 0, bytes.Length)
    End Sub
End Module
