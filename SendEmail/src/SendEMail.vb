' Sends HTML email over SMTP, with a helper that unpacks an encoded password. MyDecode is called
' by the MailX constructor unless dev mode is on. A caller builds a MailX, then sets recipients
' with SetMultiRecepter or Set1Receipter and the text with SetMailContent; SenMailX refuses to
' send until both have been done. Failures in SenMailX do not propagate: they are recorded in the
' public conerr, runerr and meserr fields and reported as False.
Imports System.Net
Imports Microsoft.VisualBasic
Imports System.Net.Mail
Public Module SendEMail
    ''' <summary>
    ''' Applies three rounds of UTF-8 Base64 decoding. After each of the first two rounds, every
    ''' occurrence of key is turned into "=", and the result must be valid Base64 for the next
    ''' round. Any decode failure makes the function return an empty string rather than throw.
    ''' </summary>
    Public Function MyDecode(ByVal code As String, ByVal key As String) As String
        Dim tempcode As String = code
        Dim codesthree As String
        Dim codestwo As String
        Dim codesone As String
        Try
            codesthree = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(tempcode))
            tempcode = codesthree.Replace(key, "=")
            codestwo = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(tempcode))
            tempcode = codestwo.Replace(key, "=")
            codesone = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(tempcode))

            Return codesone
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Class MailX
        Private SmtpServer As SmtpClient
        Private mail As MailMessage
        ''' <summary>
        ''' Set by SenMailX when a send fails and cleared nowhere in this class, so after several
        ''' sends they reflect every earlier failure.
        ''' </summary>
        Public conerr As Boolean = False
        Public runerr As Boolean = False
        Public meserr As String = ""
        Public done As Boolean = False
        ''' <summary>
        ''' These two flags gate SenMailX. Only the recipient setters and SetMailContent set them.
        ''' </summary>
        Private setRecept As Boolean
        Private setMContent As Boolean
        Private dev As Boolean
        Public Sub New(ByVal hostmail As String, ByVal passmail As String, ByVal hostsmtp As String, ByVal Optional port As Integer = 25, ByVal Optional Ssl As Boolean = False, ByVal Optional fromm As String = "", ByVal Optional fromname As String = "", ByVal Optional dev As Boolean = False)

            SmtpServer = New SmtpClient
            ' Outside dev mode, passmail is expected to be in the encoded form MyDecode accepts.
            ' If decoding fails, the credential gets an empty password.
            SmtpServer.Credentials = New Net.NetworkCredential(hostmail, If(Not dev, MyDecode(passmail, "mnp"), passmail))
            SmtpServer.Port = port
            SmtpServer.EnableSsl = Ssl
            SmtpServer.Host = hostsmtp
            Me.dev = dev

            mail = New MailMessage
            ' The sender falls back to hostmail when fromm is empty. It also falls back when fromm
            ' does not parse, and in that case fromname is dropped.
            If fromm = "" Then
                If fromname <> "" Then
                    mail.From = New MailAddress(hostmail, fromname)
                Else
                    mail.From = New MailAddress(hostmail)
                End If
            Else
                Dim addr As MailAddress
                Try
                    If fromname <> "" Then
                        addr = New MailAddress(fromm, fromname)
                    Else
                        addr = New MailAddress(fromm)
                    End If
                    mail.From = addr
                Catch ex As Exception
                    mail.From = New MailAddress(hostmail)
                End Try

            End If
            mail.BodyEncoding = System.Text.Encoding.UTF8
            mail.IsBodyHtml = True
        End Sub
        Public Function SetReplyTo(ByVal adr As String) As Boolean
            Try
                Dim adre As MailAddress = New MailAddress(adr)
                mail.ReplyTo = adre
                Return True
            Catch ex As Exception
                Return False
            End Try

        End Function
        Public Function SetMultiRecepter(ParamArray ByVal mailadr As String()) As Boolean
            mail.To.Clear()
            setRecept = False
            For i As Integer = 0 To mailadr.Length - 1
                Dim adre As MailAddress
                Try
                    adre = New MailAddress(mailadr(i))
                Catch ex As Exception
                    Continue For
                End Try
                If mail.To.IndexOf(adre) > -1 Then Continue For
                mail.To.Add(adre)
                setRecept = True
            Next
            If mail.To.Count > 0 Then Return True Else Return False
        End Function
        Public Function Set1Receipter(ByVal adr As String) As Boolean
            ' Clearing happens before validation, so an invalid address still wipes any earlier
            ' recipients and leaves setRecept False.
            mail.To.Clear()
            setRecept = False
            Dim adre As MailAddress = Nothing
            Try
                adre = New MailAddress(adr)
            Catch ex As Exception
                Return False
            End Try
            mail.To.Add(adre)
            setRecept = True
            Return True
        End Function
        ''' <summary>
        ''' CC and BCC do not set setRecept, so a message with only CC or BCC addresses cannot be
        ''' sent.
        ''' </summary>
        Public Function SetCC(ParamArray ByVal mailadr As String()) As Boolean
            mail.CC.Clear()
            For i As Integer = 0 To mailadr.Length - 1
                Dim adre As MailAddress
                Try
                    adre = New MailAddress(mailadr(i))
                Catch ex As Exception
                    Continue For
                End Try
                If mail.CC.IndexOf(adre) > -1 Then Continue For
                mail.CC.Add(adre)
            Next
            If mail.CC.Count > 0 Then Return True Else Return False
        End Function
        Public Function SetBCC(ParamArray ByVal mailadr As String()) As Boolean
            mail.Bcc.Clear()
            For i As Integer = 0 To mailadr.Length - 1
                Dim adre As MailAddress
                Try
                    adre = New MailAddress(mailadr(i))
                Catch ex As Exception
                    Continue For
                End Try
                If mail.Bcc.IndexOf(adre) > -1 Then Continue For
                mail.Bcc.Add(adre)
            Next
            If mail.Bcc.Count > 0 Then Return True Else Return False
        End Function
        Public Sub SetMailContent(ByVal subject As String, ByVal body As String)
            mail.Subject = subject
            mail.Body = body
            setMContent = True
        End Sub
        ''' <summary>
        ''' The recipient check runs before the content check, so meserr names the first missing
        ''' step.
        ''' </summary>
        Public Function SenMailX() As Boolean
            Try
                If setRecept = False Then Throw New Exception("No receptor yet")
                If setMContent = False Then Throw New Exception("No content yet")
                ' Dev mode only adds a console dump of the addresses and content. The message is
                ' still really sent below with the same SmtpClient.
                If dev Then
                    'For dev 
                    Console.Write("To:" & vbNewLine)
                    For i As Integer = 0 To mail.To.Count - 1
                        Console.Write(mail.To(i).ToString & "; ")
                    Next
                    If mail.CC.Count > 0 Then
                        Console.Write(vbNewLine)
                        Console.Write("CC:" & vbNewLine)
                        For u As Integer = 0 To mail.CC.Count - 1
                            Console.Write(mail.CC(u).ToString & ";")
                        Next
                    End If
                    If mail.Bcc.Count > 0 Then
                        Console.Write(vbNewLine)
                        Console.Write("BCC:" & vbNewLine)
                        For o As Integer = 0 To mail.Bcc.Count - 1
                            Console.Write(mail.Bcc(o).ToString & ";")
                        Next
                    End If
                    Console.Write(vbNewLine)
                    Console.Write("Content:" & vbNewLine)

                    Console.WriteLine(mail.Subject)
                    Console.WriteLine(mail.Body)
                End If
                ' The progress arrow is printed on every attempt, and "OK" follows only if Send
                ' returns without throwing.
                Console.Write(vbNewLine & "|------------->...")
                SmtpServer.Send(mail)
                Console.Write("OK" & vbNewLine)
                Return True
            Catch ex As Exception
                meserr = ex.Message
                ' Authentication errors are told apart only by this substring of the exception
                ' message. Every other failure, including the two missing-setup checks above, sets
                ' runerr.
                If meserr.IndexOf("Client was not authenticated") > -1 Then
                    conerr = True
                Else : runerr = True
                End If
                Return False
            End Try
        End Function
    End Class
End Module
