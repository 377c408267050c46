Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports SendEmail

Public Class SendEmailTests
    <Fact>
    Public Sub RefusesWithoutReceptorOrContent()
        ' Port 1 is never reached in this test: SenMailX is expected to refuse before sending and
        ' to report the reason through meserr and runerr.
        Dim m As New MailX("shop@example.com", "", "127.0.0.1", 1, dev:=True)
        ' SetMultiRecepter returns False here because neither "not an address" nor the empty
        ' string counts as a receptor, so the later send has none.
        Assert.False(m.SetMultiRecepter("not an address", ""))
        m.SetMailContent("s", "b")
        Assert.False(m.SenMailX())
        Assert.Equal("No receptor yet", m.meserr)
        Assert.True(m.runerr)

        ' A second instance has a receptor but never gets SetMailContent, so the send stops at the
        ' content check instead.
        Dim n As New MailX("shop@example.com", "", "127.0.0.1", 1, dev:=True)
        n.Set1Receipter("an@example.com")
        Assert.False(n.SenMailX())
        Assert.Equal("No content yet", n.meserr)
    End Sub

    <Fact>
    Public Sub MyDecodeUndoesThreeRounds()
        ' Each round is UTF-8 then Base64.
        Dim enc = Function(s As String) Convert.ToBase64String(Encoding.UTF8.GetBytes(s))
        ' The "=" padding is swapped for "mnp" after the first and second rounds but not after the
        ' third, so MyDecode must decode, restore "=" from the marker and decode again, three
        ' times.
        Dim code = enc(enc(enc("mật khẩu1").Replace("=", "mnp")).Replace("=", "mnp"))
        Assert.Equal("mật khẩu1", MyDecode(code, "mnp"))
        ' Input that is not Base64 gives an empty string rather than an exception.
        Assert.Equal("", MyDecode("not base64!", "mnp"))
    End Sub

    <Fact>
    Public Sub SendsToSinkSkippingBadAndRepeatedReceptors()
        ' Port 0 lets the system choose a free port; it is read and the listener released so the
        ' sink process can bind it.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim box = Path.Combine(Path.GetTempPath(), "sink" & Guid.NewGuid.ToString("N"))
        ' aiosmtpd with the Mailbox handler stores each received message in a Maildir at box,
        ' whose "new" folder is read below.
        Dim sink = Process.Start(New ProcessStartInfo("aiosmtpd", "-n -l 127.0.0.1:" & port & " -c aiosmtpd.handlers.Mailbox " & box) With {.UseShellExecute = False})
        Try
            ' The sink listens some time after it starts, so connecting is retried up to 50 times,
            ' 100 ms apart, about 5 s in all.
            For i = 1 To 50
                Try
                    Using c As New TcpClient("127.0.0.1", port) : End Using
                    Exit For
                Catch ex As SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            Dim m As New MailX("shop@example.com", "", "127.0.0.1", port)
            Assert.True(m.SetMultiRecepter("an@example.com", "bad", "an@example.com", "bich@example.com"))
            m.SetCC("boss@example.com")
            m.SetMailContent("Stock", "<b>low</b>")
            ' meserr becomes the failure text if the send fails.
            Assert.True(m.SenMailX(), m.meserr)
            ' Single also proves exactly one message arrived, not one per receptor.
            Dim got = File.ReadAllText(Directory.GetFiles(Path.Combine(box, "new")).Single)
            Assert.Contains("To: an@example.com, bich@example.com" & vbLf, got)
            ' X-RcptTo is the envelope list the Mailbox handler writes, so the CC receptor appears
            ' here although the To header lists only the two direct receptors.
            Assert.Contains("X-RcptTo: an@example.com, bich@example.com, boss@example.com", got)
            Assert.Contains("Subject: Stock", got)
        Finally
            ' Inside Finally, so the sink process and its mailbox are removed even when an
            ' assertion fails.
            sink.Kill()
            If Directory.Exists(box) Then Directory.Delete(box, True)
        End Try
    End Sub
End Class
