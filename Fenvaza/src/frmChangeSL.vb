''' <summary>
''' Popup for editing the quantity (slban) of one retail row, opened at the mouse position with the
''' current value selected. The new value reaches the sale form only through FBanLe.DoiSO in the
''' Deactivate handler; Enter just closes the popup and refocuses the sale form.
''' </summary>
Public Class frmChangeSL
    Private Sub frmChangeSL_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Fenvaza.FBanLe.DoiSO(ind)
        Me.Close()
    End Sub
    Public Sub New()
        'Phương thức này được yêu cầu bởi Windows Form Designer
        InitializeComponent()
    End Sub
    Private ind As Integer
    Public Sub New(ByVal index As Integer)
        Me.New()
        ind = index
        changeSL.Text = frmBanLe.tableBanLe.Rows(ind).Item("slban")
        Me.Location = MousePosition
        Me.changeSL.SelectionLength = changeSL.Text.Length
        Me.Show()
    End Sub

    Private Sub changeSL_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles changeSL.Validating, Label1.Validating
        If Not (IsNumeric(changeSL.Text)) Then
            ' Non-numeric input is replaced by the row's stored quantity.
            changeSL.Text = frmBanLe.tableBanLe.Rows(ind).Item("slban")
        End If
    End Sub

    Private Sub changeSL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles changeSL.KeyDown
        If e.KeyCode = Keys.Return Then
            Me.Close()
            Fenvaza.FBanLe.Focus()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub
End Class
