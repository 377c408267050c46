Imports Fenvaza

''' <summary>
''' Closing the main window, in a second application domain: the program there starts from the config.bin that the
''' first start wrote, as a later start does, and its close leaves the running program of the other tests alone.
''' </summary>
<Collection("Fenvaza")>
Public Class CloseTests
    Public Sub New(ByVal app As FenvazaApp)
    End Sub

    ''' <summary>The main window's close, then Application.Exit (as Mono ends the program on an error in a window).</summary>
    <Fact>
    Public Sub ClosingMainWindowOrExitWithSaleOpenClosesSaleAsItsCodeMeans()
        For Each byExit In {False, True}
            Dim domain = AppDomain.CreateDomain("close" & byExit, Nothing, AppDomain.CurrentDomain.SetupInformation)
            Dim run = CType(domain.CreateInstanceAndUnwrap(GetType(ClosingRun).Assembly.FullName, GetType(ClosingRun).FullName), ClosingRun)
            Assert.Equal("main closed: True; no second main window: True; ticks saved: True True", run.CloseWithSaleOpen(byExit))
        Next
    End Sub
End Class

''' <summary>Runs in a second domain: log-in, Xuất hàng → Bán lẻ with its two ticks, then the main window's close or the exit.</summary>
Public Class ClosingRun
    Inherits MarshalByRefObject

    Public Function CloseWithSaleOpen(ByVal byExit As Boolean) As String
        NurseWarning.nowarning = True
        Dim main = Global.Fenvaza.My.MyProject.Forms.Fenvaza
        main.Show()
        FenvazaApp.Until(Function() main.fLogin IsNot Nothing AndAlso main.fLogin.Visible)
        main.fLogin.txtUser.Text = "admin"
        main.fLogin.txtPass.Text = "abc123"
        main.fLogin.OK.PerformClick()
        FenvazaApp.Pump(1000)
        main.BanLe.PerformClick()
        FenvazaApp.Pump(2500)
        main.FBanLe.ckNoEmp.Checked = True
        main.FBanLe.ckNoExp.Checked = True
        If byExit Then Windows.Forms.Application.Exit() Else main.Close()
        FenvazaApp.Pump(1000)
        Dim saved As Confik
        Using fs As New IO.FileStream(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "config.bin"), IO.FileMode.Open)
            saved = CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(fs), Confik)
        End Using
        Return "main closed: " & main.IsDisposed & "; no second main window: " & (Global.Fenvaza.My.MyProject.Forms.m_Fenvaza Is main) &
            "; ticks saved: " & saved.ckNoEmp_set & " " & saved.ckNoExp_set
    End Function
End Class
