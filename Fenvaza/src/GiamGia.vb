''' <summary>
''' Lets the user enter a money discount for one row of frmBanLe.tableBanLe. On OK the row's old
''' discount is added back to frmBanLe.tongTien, the line total and ghichu note are rebuilt, and the
''' new discount is stored in frmBanLe.Disc and subtracted again. On load the form reads its
''' previous amount back from the note it wrote.
''' </summary>
Public Class GiamGia
    Private Sub TextBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox1.Validating
        If Not (IsNumeric(TextBox1.Text)) Then
            TextBox1.Text = "0"
        Else
            Try
                Dim value As Long = CLng(TextBox1.Text)
            Catch ex As Exception
                TextBox1.Text = "0"
            End Try
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim reduction As Long

        Try
            reduction = CLng(Me.TextBox1.Text)
        Catch
            reduction = 0
        End Try

        Dim thanhTien As Long
        ' Disc is created on first use, sized from the table's current row count.
        If frmBanLe.Disc Is Nothing Then
            frmBanLe.Disc = New Discount(frmBanLe.tableBanLe.Rows.Count)
        End If
        With frmBanLe.tableBanLe.Rows(index)
            ' For 2 units at 10000 with a 5000 reduction, thanhTien is 15000.
            thanhTien = CLng(.Item("slban")) * CLng(.Item("dongia")) - reduction
            If (thanhTien < 0) Then
                Dim dlg As New frmDialog("Không thể giảm giá nhiều hơn giá của mặt hàng này!")
                Me.Close()
            Else
                frmBanLe.tongTien += frmBanLe.Disc(index)

                .Item("thanhtien_thuc") = CLng(.Item("slban")) * CLng(.Item("dongia"))
                .Item("ghichu") = ""

                .Item("ghichu") = ""
                frmBanLe.Disc(index) = 0
                If (reduction > 0) Then
                    .Item("thanhtien_thuc") = thanhTien
                    ' Writes a note such as "Giảm 5000 đ"; the appended ghichu is the empty string
                    ' set just above.
                    .Item("ghichu") = "Giảm " & reduction & " đ" & .Item("ghichu").ToString
                    frmBanLe.Disc(index) = reduction
                End If
                frmBanLe.tongTien -= frmBanLe.Disc(index)
                Fenvaza.FBanLe.hienTongTien()
                Me.Close()
            End If
        End With

    End Sub

    Private Sub GiamGia_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Closed after this message: under Mono, Deactivate also comes while btnOK's Close runs, and a
        ' second Close inside it breaks the MDI parent.
        BeginInvoke(New MethodInvoker(AddressOf Close))
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
    Private index As Integer
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal ind As Integer)
        Me.New()
        ' index must be set before Show, because Show raises Load, which reads this row. The first
        ' argument goes to Top and the second to Left.
        index = ind
        Me.MdiParent = Fenvaza
        Me.Show()
        Me.Top = x
        Me.Left = y
    End Sub
    Private Sub GiamGia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ghichu As String
        ghichu = frmBanLe.tableBanLe.Rows(index).Item("ghichu").ToString
        If (ghichu = "") Then Exit Sub
        Dim arr As String()
        ' Splitting "Giảm 5000 đ" on spaces puts the amount in arr(1).
        arr = Split(ghichu, " ")
        Me.TextBox1.Text = arr(1)
    End Sub
End Class
