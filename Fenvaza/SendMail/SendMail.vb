Namespace SendMail
    ''' <summary>
    ''' The program's mail, sent by SendEmail's MailX through the mail server that the program's
    ''' .config names (mailHost, mailPort, mailUser, mailPass). In dev mode MailX also lists the mail
    ''' on the console and takes mailPass as written.
    ''' </summary>
    Public Class SendEmail
        Public mailFrom As String = ""
        Public mailTo As String = ""
        Public mailSubject As String = ""
        Public mailBody As String = ""
        Private dev As Boolean

        Public Sub New(ByVal dev As Boolean)
            Me.dev = dev
        End Sub

        Public Function DoSendMail() As Boolean
            Dim settings As Specialized.NameValueCollection = Configuration.ConfigurationManager.AppSettings
            Dim mail As New Global.SendEmail.MailX(settings("mailUser"), settings("mailPass"), settings("mailHost"), CInt(settings("mailPort")), False, mailFrom, "Fenvaza", dev)
            mail.Set1Receipter(mailTo)
            mail.SetMailContent(mailSubject, mailBody)
            Return mail.SenMailX()
        End Function
    End Class
End Namespace
