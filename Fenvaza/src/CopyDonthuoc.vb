Imports System.Threading

Public Class CopyDonthuoc
    Dim listC As List(Of Integer)
    Private appR As New Thread(New ThreadStart(AddressOf RunApp))
    Private appO As New Thread(New ThreadStart(AddressOf Observe))
    Private i As Integer = 0
    Private stopx As Boolean
    Public Shared meOn As Boolean
    Public Shared runErr As Boolean = False
    Public Shared doneRun As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' These flags are Shared, so each new dialog must reset them.
        doneRun = False
        runErr = False
    End Sub

    Public Sub New(ByVal lstVal As List(Of Integer))
        Me.New()
        listC = lstVal
        ' Shown modally, so this constructor returns only after the dialog closes.
        ShowDialog()
    End Sub
    Private Sub RunApp()
        ' Spins until no other copy holds the shared connection flag. FormClosed releases it by
        ' setting it back to 0.
        While Connecting._onlyOneConnect <> 0 'Nếu có một kết nối khác diễn ra thì
            'không làm gì cả
        End While
        Connecting._onlyOneConnect = 1
        Try
            For Each num As Integer In listC
                ' Cancel is checked only between items, so the current CopyDon call always
                ' finishes.
                If stopx Then Exit For
                DonThuoc.CopyDon(num)
                i += 1
            Next
        Catch ex As Exception
            ErrManagement.Err = ex.Message
            runErr = True
        End Try
        ' Set after success, cancel or error alike, so Observe always leaves its loop.
        doneRun = True
    End Sub
    Private Sub Observe()
        Do
            ' Set on the form's thread and only when changed: Mono's ProgressBar repaints on every set of
            ' Value, and repaints from this thread break Mono's drawing.
            If tientrinhBar.Value <> i Then Invoke(Sub() tientrinhBar.Value = i)
            If doneRun Then Exit Do
            If runErr Then Exit Do
        Loop
        ' The box ends on its own thread, through its DialogResult (it is shown modally).
        Invoke(Sub() DialogResult = DialogResult.OK)
    End Sub
    Private Sub Saving_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = (Keys.F4 Or Keys.Alt) Then
            e.Handled = True
        ElseIf e.KeyData = Keys.Escape Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnHuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHuy.Click
        stopx = True
    End Sub

    Private Sub Exporting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Connecting._onlyOneConnect = 0
        meOn = False
        If runErr Then MsgBox(ErrManagement.Err, MsgBoxStyle.Critical, "Lỗi copy")
    End Sub

    ' The work starts once the box is shown, as Loading's does: a box ended while Mono shows it breaks its ShowDialog.
    Private Sub CopyDonthuoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        meOn = True
        ' i counts copied items, so the bar runs from 0 to Count.
        tientrinhBar.Maximum = listC.Count
        appR.IsBackground = True
        appO.IsBackground = True
        appR.Start()
        appO.Start()
    End Sub

End Class
