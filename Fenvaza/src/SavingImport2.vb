''' <summary>
''' A modal box that saves each entry of the shared medicine array on a background thread: for
''' entries with a nonzero quantity it reads stock, then runs an add and a log statement through the
''' shared cmd. A second thread copies the index into the progress bar until the worker sets doneRun
''' or runErr, then closes the box with OK. Callers set medicine and typeDB, then call doSaving,
''' which returns False after an error. Afterwards, done and notdone hold the ShowC values of saved
''' and skipped entries. Stop sets stopped, which is checked before each entry.
''' </summary>
Public Class SavingImport2
    'Save frm_import2
    Public Shared medicine() As ThuocKho2
    Public Shared typeDB As String
    Public Shared runErr As Boolean = False
    Public Shared doneRun As Boolean = False
    Public Shared stopped As Boolean = False
    Public Shared done As New List(Of Integer)
    Public Shared notdone As New List(Of Integer)
    ''' <summary>
    ''' Position shared by RunApp, which advances it, and Observe, which mirrors it into the bar.
    ''' </summary>
    Private i As Integer

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' These flags are Shared, so they keep a previous box's values until reset here.
        doneRun = False
        runErr = False
        stopped = False
        cmd.Connection = con
    End Sub
    Public Function doSaving() As Boolean
        ShowDialog()
        If runErr = True Then Return False
        Return True
    End Function
    ' The work starts once the box is shown, as Loading's does: a box ended while Mono shows it breaks its ShowDialog.
    Private Sub Saving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        meOn = True
        tientrinhBar.Maximum = medicine.Length - 1
        Control.CheckForIllegalCrossThreadCalls = False
        Dim t As New Threading.Thread(New Threading.ThreadStart(AddressOf RunApp))
        Dim t1 As New Threading.Thread(New Threading.ThreadStart(AddressOf Observe))
        t.IsBackground = True
        t1.IsBackground = True
        t.Start()
        t1.Start()
    End Sub
    Sub RunApp()

        ' Spins until _onlyOneConnect is 0, then claims it so only one run uses cmd; FormClosed
        ' sets it back to 0.
        While _onlyOneConnect <> 0
        End While
        _onlyOneConnect = 1
        ' Shared lists still hold the previous run's results, so they are emptied first.
        done.Clear()
        notdone.Clear()
        Try
            Dim p() As String
            ' Indexes 0 to Length - 2 are handled: with 5 entries, 0 through 3, matching the bar's
            ' Maximum of 4.
            While stopped = False AndAlso i <> medicine.Length - 1
                ' A zero quantity skips the queries, but the entry still lands in done.
                If medicine(i).ShowSoluong <> 0 Then
                    If medicine(i).ShowTen_hluong.Length > 35 Then
                        Invoke(Sub() lbThuoc.Text = medicine(i).ShowTen_hluong.Substring(0, 35) & "... + " & medicine(i).ShowSoluong)
                    Else
                        Invoke(Sub() lbThuoc.Text = medicine(i).ShowTen_hluong & " + " & medicine(i).ShowSoluong)
                    End If
                    Invoke(New MethodInvoker(AddressOf ChinhLabel))
                    ' Any other typeDB leaves the previous CommandText in cmd.
                    If typeDB = "mysql" Then
                        cmd.CommandText = medicine(i).sql_tonkho_mysql()
                    ElseIf typeDB = "oledb" Then
                        cmd.CommandText = medicine(i).sql_tonkho_ole()
                    End If
                    ' The scalar holds two "|"-separated fields: p(0) feeds sql_add and p(1) feeds
                    ' GhiLog.
                    p = Split(cmd.ExecuteScalar, "|")
                    If p(0) = "" Then 'neu group kho nay chua co hang nay thi do qua group khac tim
                        notdone.Add(medicine(i).ShowC)
                        i += 1
                        Continue While
                    End If
                    cmd.CommandText = medicine(i).sql_add(p(0))
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = medicine(i).GhiLog(p(1))
                    cmd.ExecuteNonQuery()
                End If
                done.Add(medicine(i).ShowC)
                i += 1
            End While

            Invoke(Sub() lbThuoc.Text = "Hoàn thành...")
            Invoke(New MethodInvoker(AddressOf ChinhLabel))
        Catch ex As Exception
            ' Any failure ends the loop; runErr makes doSaving return False and stops Observe.
            runErr = True
            ErrManagement.Err = ex.Message
        End Try
        doneRun = True
    End Sub
    Private Sub ChinhLabel()
        ' Centres the label horizontally within boder.
        Dim d1 As Integer = boder.Width / 2
        Dim d2 As Integer = lbThuoc.Width / 2
        lbThuoc.Left = d1 - d2
    End Sub
    Private Sub Observe()
        Do
            ' Mono's controls may not be drawn from another thread: a changed value is set on the form's.
            If tientrinhBar.Value <> i Then tientrinhBar.Invoke(New MethodInvoker(Sub() tientrinhBar.Value = i))
        Loop While doneRun = False AndAlso runErr = False
        ' The box ends on its own thread, through its DialogResult (it is shown modally).
        Invoke(Sub() DialogResult = DialogResult.OK)
    End Sub
    Private Sub Saving_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Alt+F4 and Escape are swallowed so keys cannot end the box mid-run.
        If e.KeyData = (Keys.Alt Or Keys.F4) Then e.Handled = True
        If e.KeyData = (Keys.Escape) Then e.Handled = True
    End Sub
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        stopped = True
        btnStop.Enabled = False
    End Sub

    Public Shared meOn As Boolean

    Private Sub SavingImport2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        _onlyOneConnect = 0
        meOn = False
    End Sub
End Class
