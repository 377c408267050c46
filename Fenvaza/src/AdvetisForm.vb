' Shows an advertising and notice panel behind the other windows, filled from remote text files.
' On load, a background thread downloads an ad configuration and, for a mysql database, an expiry
' record and a customer name. Meanwhile Timer1 polls the AppDone flag. The first tick after the
' downloads finish shows the greeting, expiry text, link icons, counter page and ad page, and
' caches the ad HTML. A later tick refreshes the ad when the cache had changed and then stops the
' timer.
Imports System.Net
Imports System.IO
Public Class AdvetisForm

    ''' <summary>
    ''' Address of the ad page taken from the configuration. If it stays empty, the later tick stops
    ''' the timer.
    ''' </summary>
    Private url As String = ""
    ''' <summary>
    ''' Set by SaveHtml to "yes" when the cached page differed and "no" when it matched. It stays
    ''' empty when no cache file existed, and then the later ticks leave the timer running.
    ''' </summary>
    Private rf As String = ""
    Private webClient As New WebClient
    Private var(0) As String
    Private result As String = ""
    Private result_exp As String = ""
    Private customer As String = ""
    ''' <summary>
    ''' The timer returns early while this is False. That covers the background download and the
    ''' first display tick, whose DoEvents calls could otherwise re-enter Timer1_Tick.
    ''' </summary>
    Private AppDone As Boolean = True
    Private linktoHelp As String = ""
    Private linktoLike As String = ""
    Private Sub AdvetisForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 25
        Me.Left = 5
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 15
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 105

        Me.Top = 5
        Me.Left = 5

        ' The downloads run on a background thread so the form stays responsive. A background
        ' thread does not keep the process alive on exit.
        Me.SendToBack()
        Dim t As New System.Threading.Thread(AddressOf RunApp)
        t.IsBackground = True
        t.Start()
        Timer1.Enabled = True
    End Sub

    Private Sub RunApp()
        AppDone = False
        Try
            ' Any download failure or empty body becomes "none", which the timer treats as nothing
            ' to show.
            result = webClient.DownloadString("http://notices.example/fenvaza_adv/adx.txt")
        Catch ex As Exception
            result = "none"
        End Try
        If result = "" Then result = "none"


        ' The expiry and customer files exist only for mysql and are named after CodeDB.
        If Connecting.db.typeDB = "mysql" Then
            Try
                result_exp = webClient.DownloadString("http://notices.example/exp/" + Connecting.db.CodeDB + ".txt")
            Catch ex As Exception
                result_exp = "none"
            End Try
            If result_exp = "" Then result_exp = "none"

            Try
                ' The encoding set here stays on the shared client for any later downloads.
                webClient.Encoding = System.Text.Encoding.UTF8
                customer = webClient.DownloadString("http://notices.example/_mssd/i.php?ms=" + Connecting.db.CodeDB)

            Catch ex As Exception
                customer = "none"
            End Try

            ' Only the text after the first "~" is kept, so "12~An" becomes "An". Nothing after
            ' the "~" ends up as "none".
            If customer.IndexOf("~") > -1 Then
                customer = customer.Substring(customer.IndexOf("~") + 1)
            End If
            If customer = "" Then customer = "none"

        End If
        AppDone = True
    End Sub
    ''' <summary>
    ''' Downloads the ad page a second time and compares it with the "cache" file in the application
    ''' folder. A match sets rf to "no" and keeps the file. Otherwise the page is written to the
    ''' file, and rf is set to "yes" only if an older copy existed. Exceptions reach the caller,
    ''' which ignores them.
    ''' </summary>
    Private Sub SaveHtml()
        Dim web As WebClient = New WebClient
        Dim html As String = web.DownloadString(url)
        Dim menu As String
        If File.Exists(My.Application.Info.DirectoryPath & "\cache") = True Then
            Dim sw As StreamReader = File.OpenText(My.Application.Info.DirectoryPath & "\cache")
            menu = sw.ReadToEnd
            sw.Close()
            If menu = html Then
                rf = "no"
                Exit Sub
            Else
                rf = "yes"
            End If
        End If
        Dim os As StreamWriter = New StreamWriter(My.Application.Info.DirectoryPath & "\cache")
        os.Write(html)
        os.Close()
    End Sub

    Private Sub WebAdv_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebAdv.Resize
        ' Whenever the ad browser resizes, a maximized form is put back to normal size.
        If WindowState = FormWindowState.Maximized Then WindowState = FormWindowState.Normal
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If Not AppDone Then
            Exit Sub
        End If
        ' An interval of 100 marks the first display pass. Switching to 2000 sends later ticks to
        ' the refresh branch.
        If Timer1.Interval = 100 Then
            AppDone = False
            Timer1.Interval = 2000
            'For exp
            If Connecting.db.typeDB = "mysql" Then
                If Not customer = "none" Then
                    lbEXP.Text = "Xin chào " + customer
                    lbEXP.Visible = True
                End If
                'exp
                If Not result_exp = "none" Then
                    ' The first line holds the begin date and the second the end date, both parsed
                    ' with CType.
                    Dim arr() As String = Split(result_exp, vbNewLine)
                    Dim dtB As DateTime = CType(arr(0), DateTime)
                    Dim dtE As DateTime = CType(arr(1), DateTime)
                    Dim dtNow As DateTime = Now
                    ' Days are counted from today's midnight. An end date ten days ahead gives 10,
                    ' and a past end date is clamped to 0.
                    Dim tp As TimeSpan = dtE.Subtract(dtNow.Date)
                    Dim ndayLeft As Integer = tp.TotalDays
                    If ndayLeft < 0 Then ndayLeft = 0

                    ' The label Tag is a template in which @ is the begin date, # the end date and
                    ' $ the days left. If a greeting is already shown, the text goes on a new line
                    ' after it.
                    If lbEXP.Text = "" Then
                        lbEXP.Text = lbEXP.Tag.ToString.Replace("@", Format(dtB, "dd/MM/yyyy")).Replace("#", Format(dtE, "dd/MM/yyyy")).Replace("$", ndayLeft.ToString)
                    Else
                        lbEXP.Text &= vbNewLine + lbEXP.Tag.ToString.Replace("@", Format(dtB, "dd/MM/yyyy")).Replace("#", Format(dtE, "dd/MM/yyyy")).Replace("$", ndayLeft.ToString)
                    End If
                    lbEXP.Visible = True
                End If
            End If

            If result = "none" Then
                Timer1.Enabled = False
                Exit Sub
            End If


            If result = "" Then Exit Sub
            var = Split(result, vbNewLine)
            If var.Length < 5 Then
                Timer1.Enabled = False
                Exit Sub 'sai du lieu
            End If


            If IsWebLink(var(3)) Then
                linktoHelp = var(3)
                picHelp.Visible = True
            End If
            If IsWebLink(var(4)) Then
                linktoLike = var(4)
                picFace.Visible = True
            End If

            Try
                ' The Try absorbs the missing line when exactly five lines arrived.
                If IsNumeric(var(5)) Then
                    ' Puts the count in place of the "x" placeholder.
                    txtLike.Text = txtLike.Text.Replace("x", var(5))
                    txtLike.Visible = True
                    picLike.Visible = True
                End If
            Catch : End Try

            If var(0).Substring(0, 1) = "1" Then
                WebCount.Navigate(var(0).Substring(2))
                Application.DoEvents()
            End If

            If Connecting.db.typeDB = "oledb" Then
                If Not Multi.mtp.multiFuction Then
                    If var(1).Substring(0, 1) = "1" Then
                        WebAdv.Visible = True
                        url = var(1).Substring(2)
                    End If
                Else
                    If var(2).Substring(0, 1) = "1" Then
                        WebAdv.Visible = True
                        url = var(2).Substring(2)
                    End If
                End If

            ElseIf Connecting.db.typeDB = "mysql" Then
                If var(2).Substring(0, 1) = "1" Then
                    WebAdv.Visible = True
                    url = var(2).Substring(2)
                End If
            End If
            ' The page is cached after navigating. If caching fails, rf stays empty.
            If url <> "" Then
                WebAdv.Navigate(url)
                Application.DoEvents()
                Try
                    SaveHtml()
                Catch ex As Exception : End Try
            End If
            AppDone = True
        Else
            If url = "" Then
                Timer1.Enabled = False
                Exit Sub
            End If
            ' Second phase: the ad reloads once when its HTML changed, and the timer then stops.
            If rf = "yes" Then
                WebAdv.Refresh()
                Timer1.Enabled = False
            ElseIf rf = "no" Then
                Timer1.Enabled = False
            End If


        End If
    End Sub

    Private Sub AdvetisForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Every activation pushes the form back behind other windows.
        Me.SendToBack()
    End Sub

    ''' <summary>
    ''' Accepts only absolute http or https addresses. It is checked again before Process.Start, so
    ''' the click handlers open only such links.
    ''' </summary>
    Private Function IsWebLink(ByVal link As String) As Boolean
        Dim u As Uri = Nothing
        Return Uri.TryCreate(link, UriKind.Absolute, u) AndAlso (u.Scheme = Uri.UriSchemeHttp OrElse u.Scheme = Uri.UriSchemeHttps)
    End Function

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        If Not IsWebLink(linktoHelp) Then Exit Sub
        System.Diagnostics.Process.Start(linktoHelp)
    End Sub

    Private Sub picFace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFace.Click
        If Not IsWebLink(linktoLike) Then Exit Sub
        System.Diagnostics.Process.Start(linktoLike)
    End Sub
End Class
