Imports System.Windows.Forms
Imports Fenvaza

''' <summary>Every form of the program opens: New, Show and Close, so a missing resource or a broken designer fails.</summary>
<Collection("Fenvaza")>
Public Class FormsTests
    Private ReadOnly app As FenvazaApp

    Public Sub New(ByVal app As FenvazaApp)
        Me.app = app
        NurseWarning.nowarning = True
        FenvazaApp.Until(Function() Not Global.Fenvaza.My.MyProject.Forms.frmRemindUpdate.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub EveryFormOpens()
        Dim failed As New List(Of String)
        Dim current As Type = Nothing
        ' An exception in a form's Load comes here (Mono would otherwise ask whether to end the program).
        Dim loadFailed As Threading.ThreadExceptionEventHandler = Sub(s, e) failed.Add(current.Name & ": " & e.Exception.Message)
        AddHandler Application.ThreadException, loadFailed
        ' Not opened alone: the main window and its log-in (whose Dispose ends the program) are the running
        ' program; TimKhachHang shows itself from New over the sale's buyers.
        Dim skipped As Type() = {GetType(Global.Fenvaza.Fenvaza), GetType(frmLogin), GetType(TimKhachHang), GetType(frmChangeDrug3)}
        ' Made only: the popups over a row of their window (the sale, the import); the workers and the splash
        ' screen start their work (a copy, a save, an update, the connection) as soon as they show;
        ' frmDsKhachHang is opened by no window; frmDulieuOffline is the offline mode's.
        Dim madeOnly As Type() = {GetType(GiamGia), GetType(Thaydoi), GetType(frmChangeSL), GetType(frmChangeDrug),
            GetType(CopyDonthuoc), GetType(Deleting), GetType(Saving), GetType(Exporting), GetType(SavingImport), GetType(SavingImport2),
            GetType(Updating), GetType(SplashScreen), GetType(frmDsKhachHang), GetType(frmDulieuOffline)}
        ' The prescriptions' look-up (frmChangeDrug3) opens from its window only, below its list.
        current = GetType(frmChangeDrug3)
        app.Main.DonThuoc.PerformClick()
        Settle()
        app.Main.FDonThuoc.btnTimkiem.PerformClick()
        Settle()
        app.Main.FDonThuoc.Close()
        ' A form that asks for something at once (a file dialog, a notice) is answered with Cancel.
        Using cancel As New Timer With {.Interval = 100, .Enabled = True}
            AddHandler cancel.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(o) o.Modal AndAlso Not TypeOf o Is Loading).ToList.ForEach(Sub(o) o.DialogResult = DialogResult.Cancel)
            For Each t As Type In GetType(Global.Fenvaza.Fenvaza).Assembly.GetTypes()
                If Not GetType(Form).IsAssignableFrom(t) OrElse t.IsAbstract OrElse t.GetConstructor(Type.EmptyTypes) Is Nothing OrElse skipped.Contains(t) Then Continue For
                current = t
                Try
                    Dim f As Form = CType(Activator.CreateInstance(t), Form)
                    If madeOnly.Contains(t) Then
                        f.Dispose()
                        Continue For
                    End If
                    f.Show()
                    Settle()
                    f.Close()
                    Settle()
                Catch ex As Exception
                    failed.Add(t.Name & ": " & If(ex.InnerException, ex).Message)
                End Try
            Next
        End Using
        RemoveHandler Application.ThreadException, loadFailed
        Assert.True(failed.Count = 0, String.Join(vbLf, failed))
    End Sub

    ''' <summary>Waits until no Loading of the program runs (its work holds the shared connection).</summary>
    Private Shared Sub Settle()
        FenvazaApp.Pump(100)
        FenvazaApp.Until(Function() Not Loading.meOn AndAlso Connecting._onlyOneConnect = 0, 20000)
    End Sub
End Class
