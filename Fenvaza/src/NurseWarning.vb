''' <summary>
''' Slides a notice up from below the primary screen's working area at its left edge, showing four
''' counts, with a dotted placeholder for any count of zero. On load it sets windownWarning.form_on
''' and starts two timers. Timer1 raises the form 4 px per tick until it reaches its stop position,
''' and Timer2 polls the shared command_to_close flag so other code can close it. Closing clears
''' form_on, and the checkbox copies its state into the shared nowarning flag.
''' </summary>
Public Class NurseWarning
    Dim none As String
    Dim stoppoitn As Integer
    Public Shared command_to_close As Boolean
    Public Shared nowarning As Boolean
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        command_to_close = False
        none = "......................................."
        ' The final top edge puts the form's bottom 18 px above the working area's bottom; for
        ' example, a working height of 1040 and a form height of 200 give 822.
        stoppoitn = Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 18
    End Sub
    Public Sub New(ByVal ghHan As Integer, ByVal dhHan As Integer, ByVal ghSL As Integer, ByVal dhSL As Integer)
        ' Chains to the parameterless constructor so that none and stoppoitn are set before the
        ' labels are filled.
        Me.New()
        If ghHan = 0 Then
            txtGanhethan.Text = none
        Else
            ' Each label reads as its Tag prefix, then the count, then " mã".
            txtGanhethan.Text = txtGanhethan.Tag.ToString & ghHan & " mã"
        End If
        If dhHan = 0 Then
            txtDahethan.Text = none
        Else
            txtDahethan.Text = txtDahethan.Tag.ToString & dhHan & " mã"
        End If
        If ghSL = 0 Then
            txtGanhetSL.Text = none
        Else
            txtGanhetSL.Text = txtGanhetSL.Tag.ToString & ghSL & " mã"
        End If
        If dhSL = 0 Then
            txtDahetSL.Text = none
        Else
            txtDahetSL.Text = txtDahetSL.Tag.ToString & dhSL & " mã"
        End If
        HienForm()
    End Sub
    Private Sub HienForm()
        ' Starts 50 px below the working area so that Timer1 can slide it into view.
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height + 50
        Me.Left = 5
        Show()
    End Sub
    Private Sub NurseWarning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        windownWarning.form_on = True
        Timer1.Enabled = True
        Timer2.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Top = Me.Top - 4
        ' The 4 px steps can pass stoppoitn by up to 3 px before the timer stops.
        If Me.Top <= stoppoitn Then : Timer1.Enabled = False : End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        windownWarning.form_on = False
        Me.Close()
    End Sub

    Private Sub NurseWarning_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        windownWarning.form_on = False
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If command_to_close = True Then : Me.Close() : End If
    End Sub

    Private Sub NurseWarning_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Keeps the notice above other windows after it loses focus.
        Me.TopMost = True
    End Sub

    Private Sub ckNowarning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckNowarning.CheckedChanged
        If ckNowarning.Checked = True Then : nowarning = True : Else : nowarning = False : End If
    End Sub
End Class
