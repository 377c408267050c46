Public Class SavingImport
    'Save frm_import
    Public Shared medicine()
    Public Shared runErr As Boolean = False
    Public Shared doneRun As Boolean = False
    Public Shared stopped As Boolean = False
    Private i As Integer

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        doneRun = False
        runErr = False
        stopped = False
        cmd.Connection = con
    End Sub
    ''' <summary>
    ''' Blocks until Observe closes the form, then returns False only if RunApp caught an error; a
    ''' stopped run still returns True.
    ''' </summary>
    Public Function doSaving() As Boolean
        ShowDialog()
        If runErr = True Then Return False
        Return True
    End Function
    ' The work starts once the box is shown, as Loading's does: a box ended while Mono shows it breaks its ShowDialog.
    Private Sub Saving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        meOn = True
        ' The loop ends when i reaches Length - 1, so the bar is full exactly when the loop
        ' finishes.
        tientrinhBar.Maximum = medicine.Length - 1
        ' Lets RunApp and Observe read the label and progress bar from their own threads; they change
        ' them on the form's (Invoke), as under Mono changes from their threads break the drawing.
        Control.CheckForIllegalCrossThreadCalls = False
        Dim t As New Threading.Thread(New Threading.ThreadStart(AddressOf RunApp))
        Dim t1 As New Threading.Thread(New Threading.ThreadStart(AddressOf Observe))
        t.IsBackground = True
        t1.IsBackground = True
        t.Start()
        t1.Start()
    End Sub
    Sub RunApp()
        ' Waits until no other run holds the shared command, then claims it; FormClosed releases
        ' the claim.
        While _onlyOneConnect <> 0
        End While
        _onlyOneConnect = 1
        Dim drIn As DataRow
        Dim xx As String
        Try
            ' Stop is checked only between items, so an item already started is completed first.
            While stopped = False AndAlso i <> medicine.Length - 1
                ' Names over 45 characters show their first 45 plus "...", 48 in all.
                If medicine(i).ShowTen_hluong.Length > 45 Then
                    Invoke(Sub() lbThuoc.Text = medicine(i).ShowTen_hluong.Substring(0, 45) & "...")
                Else
                    Invoke(Sub() lbThuoc.Text = medicine(i).ShowTen_hluong)
                End If
                Invoke(New MethodInvoker(AddressOf ChinhLabel))
                cmd.CommandText = medicine(i).sql_check
                xx = cmd.ExecuteScalar
                ' A non-empty result means the item already exists; it is skipped and stays in
                ' tblImport.
                If xx <> "" Then
                    i += 1
                    Continue While
                Else
                    cmd.CommandText = medicine(i).sql_new
                    cmd.ExecuteNonQuery()
                    ' xoa bo trong tblImport
                    drIn = dtSet.Tables("tblImport").Rows.Find(medicine(i).ShowKey)
                    drIn.Delete()
                    i += 1
                End If
            End While
            Invoke(Sub() lbThuoc.Text = "Hoàn thành...")
            Invoke(New MethodInvoker(AddressOf ChinhLabel))

            'Refresh dataset
            cmd.CommandText = "Select mathuoc from " & Multi.dsthuoc_kho & ""
            ImportExcel.adapterx.SelectCommand = cmd
            If dtSet.Tables("tblMathuoc") IsNot Nothing Then dtSet.Tables("tblMathuoc").Clear()
            ImportExcel.adapterx.Fill(dtSet, "tblMathuoc")
        Catch ex As Exception
            runErr = True
            ErrManagement.Err = ex.Message
            Try
                cmd.CommandText = "Select mathuoc from " & Multi.dsthuoc_kho & ""
                ImportExcel.adapterx.SelectCommand = cmd
                If dtSet.Tables("tblMathuoc") IsNot Nothing Then dtSet.Tables("tblMathuoc").Clear()
                ImportExcel.adapterx.Fill(dtSet, "tblMathuoc")
            Catch
            End Try

        End Try
        ' Set even after an error, so Observe always ends and closes the form.
        doneRun = True
    End Sub
    Private Sub ChinhLabel()
        ' Centres the label. With a 299 panel and a 47 label, 149.5 rounds to 150 and 23.5 to 24,
        ' so Left = 126.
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
        If e.KeyData = (Keys.Alt Or Keys.F4) Then e.Handled = True
        If e.KeyData = (Keys.Escape) Then e.Handled = True
    End Sub
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        stopped = True
        btnStop.Enabled = False
    End Sub

    Public Shared meOn As Boolean

    Private Sub SavingImport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        _onlyOneConnect = 0
        meOn = False
    End Sub
End Class
