''' <summary>
''' Deletes each sold-medicine record in the shared med array from the sold-medicine table and adds
''' its sold quantity back to stock, while a modal box shows progress. doSaving shows the box, and
''' its Shown handler starts two background threads: RunApp does the database work on the shared
''' Connecting.cmd, and Observe copies the counter i into the progress bar. RunApp first waits until
''' Connecting._onlyOneConnect is 0 and then sets it to 1; FormClosed sets it back to 0. Observe
''' closes the box once doneRun or runErr is set, and doSaving reports failure through runErr, with
''' the message left in ErrManagement.Err.
''' </summary>
Public Class Deleting
    Public Shared med() As MedicineSold
    ''' <summary>
    ''' Counts handled entries, skipped ones included, so it ends at med.Length, which is the bar's
    ''' Maximum.
    ''' </summary>
    Dim i As Integer = 0
    Public Shared meOn As Boolean
#Region "New"
    Public Sub New()
        InitializeComponent()
        ' Both flags are Shared, so a new box clears flags left by the previous one; otherwise
        ' Observe would close the box at once.
        doneRun = False
        runErr = False
    End Sub
#End Region

    ''' <summary>
    ''' Blocks until Observe sets DialogResult, and returns False only when RunApp caught an
    ''' exception.
    ''' </summary>
    Public Function doSaving() As Boolean
        Me.ShowDialog()
        If runErr Then : Return False
        Else : Return True
        End If
    End Function
#Region "Thread"
    ' The work starts once the box is shown, as Loading's does: a box ended while Mono shows it breaks its ShowDialog.
    Private Sub Saving_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        meOn = True
        tientrinhBar.Maximum = med.Length
        CheckForIllegalCrossThreadCalls = False
        Dim appR As New Threading.Thread(AddressOf RunApp)
        Dim appO As New Threading.Thread(AddressOf Observe)
        appR.IsBackground = True
        appO.IsBackground = True
        appR.Start()
        appO.Start()
    End Sub

    Private Sub RunApp()
        ' Busy-waits until no other box holds the shared command, then claims it by setting the
        ' flag to 1.
        While True
            If Connecting._onlyOneConnect = 0 Then
                Exit While
            End If
        End While
        Connecting._onlyOneConnect = 1
        Try
            For x As Integer = 0 To med.Length - 1
                If med(x) Is Nothing Then : i += 1
                    Continue For
                End If
                If med(i).ten_hluong.Length > 45 Then : Invoke(Sub() lbThuoc.Text = med(i).ten_hluong.Substring(0, 45) & "...")
                Else : Invoke(Sub() lbThuoc.Text = med(i).ten_hluong)
                End If
                Invoke(New MethodInvoker(AddressOf ChinhLabel))
                Connecting.cmd.Parameters.Clear()
                Connecting.cmd.CommandText = "select stt from " & Multi.dsthuoc_ban & " where stt=?"
                Connecting.cmd.Parameters.AddWithValue("@stt", med(x).stt)
                ' VB compares a Nothing string as equal to "", so a stt with no row in the sold
                ' table (ExecuteScalar gives Nothing) is skipped without any change to stock.
                Dim tontai As String = _
                Connecting.cmd.ExecuteScalar()
                If tontai = "" Then : i += 1
                    Continue For
                End If

                Connecting.cmd.Parameters.Clear()
                Connecting.cmd.CommandText = "select soluong from " & Multi.dsthuoc_kho & " where mathuoc=?"
                Connecting.cmd.Parameters.AddWithValue("@mathuoc", If(med(x).mathuoc, ""))
                Dim soluongTrongKho As Integer = Connecting.cmd.ExecuteScalar
                ' For example, 10 in stock and slban 3 gives soluongMoi 13, which is written back.
                Dim soluongMoi As Integer = soluongTrongKho + med(x).slban
                ' Parameters are not cleared before this command, so the @mathuoc value added
                ' above still fills its single placeholder.
                Connecting.cmd.CommandText = "Update " & Multi.dsthuoc_kho & " set soluong=" & soluongMoi & " where mathuoc=?"
                Connecting.cmd.ExecuteNonQuery()

                Connecting.cmd.Parameters.Clear()
                ' The sold row is removed only after its quantity has been put back in stock.
                Connecting.cmd.CommandText = "delete from " & Multi.dsthuoc_ban & " where stt=?"
                Connecting.cmd.Parameters.AddWithValue("@stt", med(x).stt)
                Connecting.cmd.ExecuteNonQuery()
                i+= 1
            Next
            Invoke(Sub() lbThuoc.Text = "Hoàn thành...")
            Invoke(New MethodInvoker(AddressOf ChinhLabel))
        Catch ex As Exception
            runErr = True
            ErrManagement.Err = ex.Message
        End Try
        ' Runs after a failure too, so the next user of the shared command starts with no
        ' parameters.
        If Connecting.cmd IsNot Nothing Then Connecting.cmd.Parameters.Clear()
        doneRun = True
    End Sub

    Private Sub ChinhLabel()
        ' Centres the label inside boder: a width of 400 and a label of 120 give Left = 200 - 60 =
        ' 140.
        Dim nua_1 As Integer = boder.Width/2
        Dim nua_2 As Integer = lbThuoc.Width / 2
        lbThuoc.Left = nua_1 - nua_2
    End Sub
    Private Sub Observe()
        While True
            ' Set on the form's thread and only when changed: Mono's ProgressBar repaints on every set of
            ' Value, and repaints from this thread break Mono's drawing.
            If tientrinhBar.Value <> i Then Invoke(Sub() tientrinhBar.Value = i)
            ' Checked after the bar update, so the final value of i is shown before the box
            ' closes.
            If doneRun Then : Exit While
            ElseIf runErr Then : Exit While
            End If
        End While
        ' The box ends on its own thread, through its DialogResult (it is shown modally).
        Invoke(Sub() DialogResult = DialogResult.OK)
    End Sub
#End Region

    Private Sub Saving_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Alt+F4 and Escape key presses are marked handled.
        If e.KeyData = (Keys.Alt Or Keys.F4) Then
            e.Handled = True
        ElseIf e.KeyData = Keys.Escape Then
            e.Handled = True
        End If
    End Sub

#Region "Variable Declaration"
    Public Shared runErr As Boolean = False
    Public Shared doneRun As Boolean = False
#End Region

    Private Sub Deleting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Frees the shared command for the next box waiting in RunApp.
        Connecting._onlyOneConnect = 0
        meOn = False
    End Sub
End Class
