''' <summary>
''' Shows a modal retry prompt that closes itself when Label3's countdown reaches zero, or at once
''' through the button, which sets cancel. The numbered constructor blocks in ShowDialog, so callers
''' read cancel once it returns.
''' </summary>
Public Class Tryloginform
    Inherits System.Windows.Forms.Form


    Friend cancel As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(value As Integer)
        Me.New()
        Me.Label2.Text = "đang cố gắng đăng nhập lại lần " + value.ToString + "..."
        cancel = False
        MyBase.ShowDialog()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Label3 must hold integer text. Starting at 3, the form closes on the third tick.
        Label3.Text = CInt(Label3.Text) - 1

        If Label3.Text = "0" Then
            Timer1.Enabled = False
            ReLog()
        End If
    End Sub

    Private Sub ReLog()
        Me.Close()
    End Sub

    Private Sub Tryloginform_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        cancel = True
        Me.Close()
    End Sub
End Class
