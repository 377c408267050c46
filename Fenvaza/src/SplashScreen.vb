Public NotInheritable Class SplashScreen
    Dim tick As Boolean = False
    Dim loadFormx As New Loading

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label1.Text = My.Application.Info.Version.ToString
        Me.Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Only the first tick starts the connection; later ticks just check its state.
        If Not tick Then
            tick = True
            If Connecting.typeOfConnect = "mysql" Then
                loadFormx = New Loading
                loadFormx.Command = "firstconnect"
                loadFormx.RunLoad()
            Else
                Connecting.connect()
            End If
        End If
        ' AddCode is shown once, as a dialog: under Mono a dialog within the splash's (its message) leaves a
        ' modeless form unable to take the focus.
        If Loading.errCon Then Loading.errCon = False : AddCode.ShowDialog()
        ' This runs before the Open check below, so once the bar reaches 5 the form closes on the
        ' next tick, about 1000 ms later.
        If Me.ProgressBar1.Value = 5 Then
            Timer1.Enabled = False
            Me.Close()
        End If
        ' The first connect's box ends by itself once its work is done, also when it failed.
        If Connecting.con.State = ConnectionState.Open Then
            ProgressBar1.Value = 5
            Timer1.Interval = 1000
        End If
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' A failing Close is ignored so Application.Exit is always reached.
        Try
            Connecting.con.Close()
        Catch
        End Try
        Application.Exit()
    End Sub

    Private Sub MainLayoutPanel_MouseClick(sender As Object, e As MouseEventArgs) Handles MainLayoutPanel.MouseClick
        If AddCode.loadForm IsNot Nothing Then
            If AddCode.loadForm.TopMost = False Then AddCode.loadForm.TopMost = True
        End If
    End Sub

End Class
