''' <summary>
''' Shows a modal progress box while each sold medicine in the shared medicine array is checked
''' against warehouse stock and written to the database, and returns how many entries got that far.
''' The constructor resets the shared flags and doSaving shows the box. Once the box is shown,
''' Saving_Load starts two background threads. RunApp walks the array through the shared Connecting
''' command and sets doneRun or runErr. Observe copies the index i into the progress bar until one
''' of those flags is set, then closes the box, and FormClosed releases the connection flag that
''' RunApp claimed.
''' </summary>
Public Class Saving
    Public Shared medicine() As ThuocBan
    Dim numDone As Integer = 0
    Dim i As Integer = 0
    ''' <summary>
    ''' True from the moment the box is shown until it closes.
    ''' </summary>
    Public Shared meOn As Boolean
    ''' <summary>
    ''' The flags are shared, so they are reset here; a value left over from an earlier run would
    ''' make Observe close the box at once.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        doneRun = False
        runErr = False
        Connecting.cmd.Connection = Connecting.con
    End Sub
    ''' <summary>
    ''' Blocks until Observe sets the DialogResult, then returns numDone, which is index + 1 of the
    ''' last entry whose insert ran.
    ''' </summary>
    Public Function doSaving() As Integer
        Me.ShowDialog()
        If runErr Then
            Return numDone
        End If
        Return numDone
    End Function
    ' The work starts once the box is shown, as Loading's does: a box ended while Mono shows it breaks its ShowDialog.
    Private Sub Saving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        meOn = True
        ' The bar's maximum equals the value at which RunApp's loop stops, so the bar is full when
        ' the loop ends.
        tientrinhBar.Maximum = medicine.Length - 1

        ' Both worker threads read the label and progress bar from their threads and change them on
        ' the form's (Invoke).
        Control.CheckForIllegalCrossThreadCalls = False
        Dim RunDB As New Threading.Thread(AddressOf RunApp)
        Dim Observer As New Threading.Thread(AddressOf Observe)
        RunDB.IsBackground = True
        Observer.IsBackground = True
        RunDB.Start()
        Observer.Start()
    End Sub
    Public Shared runErr As Boolean = False
    Public Shared doneRun As Boolean = False
    Private Sub RunApp()
        ' Waits until no other user holds the shared connection, then claims it; FormClosed sets
        ' it back to 0.
        While Connecting._onlyOneConnect <> 0 : End While
        Connecting._onlyOneConnect = 1
        ' The label and ListThuoc (which the sale window shows) are changed on the form's thread: under
        ' Mono, changes from this thread break the drawing.
        ' tmp records the last step reached and is written to the log and the error code.
        Dim tmp As Integer
        Try
            tmp = 0
            While i <> medicine.Length - 1
                tmp = 1
                ' Entries with nothing sold are passed over without any database call.
                If medicine(i).ShowSlban = 0 Then
                    tmp = 2
                    i += 1
                    tmp = 3
                Else : tmp = 5
                    If medicine(i).ShowTen_hluong.Length > 45 Then
                        tmp = 6
                        Invoke(Sub() lbThuoc.Text = medicine(i).ShowTen_hluong.Substring(0, 45) + "...")
                        tmp = 7
                    Else : tmp = 8
                        Invoke(Sub() lbThuoc.Text = medicine(i).ShowTen_hluong)
                        tmp = 9
                    End If
                    tmp = 10
                    Invoke(New MethodInvoker(AddressOf ChinhLabel))
                    tmp = 11
                    ' The single ? placeholder takes the one parameter added next.
                    Connecting.cmd.CommandText = "Select soluong From " & Multi.dsthuoc_kho & " Where mathuoc=?"
                    Connecting.cmd.Parameters.Clear()
                    Connecting.cmd.Parameters.AddWithValue("@mathuoc", medicine(i).ShowMathuoc)
                    tmp = 12
                    Dim SlCu As Long = Connecting.cmd.ExecuteScalar
                    Connecting.cmd.Parameters.Clear()
                    tmp = 13
                    ' Stock is reconciled when sold + remaining differs from the stored amount:
                    ' e.g. stored 10, sold 3, remaining 5 gives 8 ≠ 10, so Fix_soluong gets 10 − 3
                    ' = 7. If stored stock is below the sold amount, the entry is skipped and
                    ' nothing is written for it.
                    If medicine(i).ShowSlban + medicine(i).ShowSoluong <> SlCu Then
                        tmp = 14
                        If SlCu < medicine(i).ShowSlban Then
                            i += 1
                            Continue While
                        End If
                        medicine(i).Fix_soluong(SlCu - medicine(i).ShowSlban)
                        tmp = 15
                    End If
                    tmp = 16
                    Connecting.cmd.CommandText = medicine(i).sql_new
                    tmp = 17
                    Connecting.cmd.ExecuteNonQuery()
                    ' Counted after the insert succeeds and before the update, so a failed update
                    ' still counts this entry.
                    numDone = i + 1
                    tmp = 18
                    Connecting.cmd.CommandText = medicine(i).sql_update
                    tmp = 19
                    Connecting.cmd.ExecuteNonQuery()
                    tmp = 20
                    i += 1
                    tmp = 21
                End If
            End While
            tmp = 22
            Invoke(Sub() lbThuoc.Text = "Hoàn thành...")
            tmp = 23
            Invoke(New MethodInvoker(AddressOf ChinhLabel))
            tmp = 24
            ' The sale list is cleared and refilled on the form's thread so it matches the rows
            ' just written.
            Invoke(Sub() Connecting.dtSet.Tables("ListThuoc").Clear())
            tmp = 25
            Invoke(Sub() Connecting.adapter1.Fill(Connecting.dtSet, "ListThuoc"))
            tmp = 26
        Catch ex As Exception
            ' The log holds the step code, both SQL texts of the current entry and the full
            ' exception.
            Dim E As String = tmp & vbNewLine & medicine(i)?.sql_new & vbNewLine & medicine(i)?.sql_update & vbNewLine & ex.Message & vbNewLine & ex.ToString
            ErrorRecord(E)
            runErr = True
            ErrManagement.Err = "Mã lỗi: " & tmp & vbNewLine & "Lỗi đã được ghi file, vui lòng gửi file đó về cho tác giả" & vbNewLine & "Đường dẫn file ghi lỗi:" & vbNewLine & My.Application.Info.DirectoryPath & "\Error\LoiGianDoanDuLieu.txt"
        End Try
        ' Set on both paths so Observe always leaves its loop.
        doneRun = True
    End Sub
    ''' <summary>
    ''' Centres the label in boder: a box 400 wide and a label 100 wide give Left = 200 − 50 = 150.
    ''' </summary>
    Private Sub ChinhLabel()
        Dim a As Integer = boder.Width / 2
        Dim b As Integer = lbThuoc.Width / 2
        lbThuoc.Left = a - b
    End Sub
    Private Sub Observe()
        Do
            ' Set on the form's thread and only when changed: Mono's ProgressBar repaints on every set of
            ' Value, and repaints from this thread break Mono's drawing.
            If tientrinhBar.Value <> i Then Invoke(Sub() tientrinhBar.Value = i)
        Loop Until doneRun OrElse runErr
        ' The box ends on its own thread, through its DialogResult (it is shown modally).
        Invoke(Sub() DialogResult = DialogResult.OK)
    End Sub

    ''' <summary>
    ''' Marks Alt+F4 and Escape as handled while the save runs.
    ''' </summary>
    Private Sub Saving_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = (Keys.F4 Or Keys.Alt) Then
            e.Handled = True
        ElseIf e.KeyData = Keys.Escape Then
            e.Handled = True
        End If
    End Sub

    Private Sub ErrorRecord(ByVal e As String)
        Try
            If Not System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\Error") Then
                System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Error")
            End If
            Dim streamWriter As System.IO.StreamWriter
            Dim strPath As String = My.Application.Info.DirectoryPath & "\Error\LoiGianDoanDuLieu.txt"
            ' CreateText overwrites the file, so only the latest error is kept.
            streamWriter = System.IO.File.CreateText(strPath)
            With streamWriter
                .WriteLine(e)
                .Flush()
                .Close()
            End With
        Catch
            MsgBox("Lỗi ghi")
        End Try
    End Sub

    Private Sub Saving_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Frees the connection flag that RunApp claimed and marks the box as gone.
        Connecting._onlyOneConnect = 0
        meOn = False
    End Sub
End Class
