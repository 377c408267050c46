''' <summary>
''' Edits the opening-stock quantity of one row in the intake statistics grid through a small popup
''' form. The constructor copies the row's code, quantity, info string, lot and name into shared
''' fields and shows the form at the mouse position. Clicking the button checks the new number, then
''' runs the "sua_dau_ky" command through a modal Loading dialog. _SuaDauky works only from the
''' shared fields, so it does not depend on this form instance. After the run finishes without
''' error, the grid cell and totals are refreshed.
''' </summary>
Public Class ChangeSLN
    Dim Shared sl As Long
    Dim Shared ma As String
    Dim Shared thongtin As String
    Dim Shared idr As Integer
    Dim Shared solo, ten_hluong As String
    Dim Shared slxx As Long
    Dim Shared u As String
    ''' <summary>
    ''' While True, losing focus to the Loading dialog or a message box does not close the form.
    ''' </summary>
    Dim deact As Boolean
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal dgvr As DataGridViewRow, ByVal rowID As Integer)
        Me.New()
        ma = dgvr.Cells("mathuoc").Value
        sl = ExExcel.XoaDau(dgvr.Cells("slnhap").Value)
        thongtin = dgvr.Cells("thongtin").Value
        idr = rowID
        solo = dgvr.Cells("solo").Value
        ten_hluong = dgvr.Cells("ten_hluong").Value
        Location = MousePosition
        Show(Fenvaza)
    End Sub
    Private Sub ChangeSLN_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        ' Clicking elsewhere closes the popup unless an update is in progress.
        If deact = False Then Me.Close()
    End Sub
    Private Sub ChangeSLN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSL.Text = sl
        txtSL.SelectionStart = txtSL.Text.Length 'put the caret at the end
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim LD As Loading
        If Not IsNumeric(txtSL.Text) Then
            Exit Sub
        End If
        ' An unchanged value closes the form without touching the database.
        If ExExcel.XoaDau(txtSL.Text) = sl Then
            Me.Close()
            Exit Sub
        End If
        deact = True
        slxx = ExExcel.XoaDau(txtSL.Text)
        u = Fenvaza.userx
        ' thongtin needs at least 44 characters: a 25-character prefix plus a 19-character
        ' quantity field padded with "~".
        If thongtin.Length < 44 Then
            MsgBox("Không thể chỉnh sửa dữ liệu nhập này!")
            Me.Close()
            Exit Sub
        End If
        LD = New Loading
        LD.Command = "sua_dau_ky"
        LD.RunLoadModal()
        ' On error, catchException has already closed the form, so the grid keeps its old value.
        If catchException() Then Exit Sub
        Fenvaza.FThongKeNhapKho.DGV1.Rows(idr).Cells("slnhap").Value = slxx
        Fenvaza.FThongKeNhapKho.ReCongTong()
        deact = False
        Me.Close()
    End Sub
    Friend Sub _SuaDauky()
        Dim loai As String
        Dim thongtin2, thongtin3, sn As String
        Dim ss As Long
        ' Any text after the 44th character is carried over unchanged.
        If thongtin.Length > 44 Then
            thongtin2 = thongtin.Substring(44)
        Else
            thongtin2 = ""
        End If
        loai = thongtin.Substring(0, 25)
        thongtin3 = thongtin.Substring(25, 19).Replace("~", "")
        Connecting.cmd.Parameters.Clear()
        Connecting.cmd.CommandText = "Select soluong from " & Multi.dsthuoc_kho & " where mathuoc=?"
        Connecting.cmd.Parameters.AddWithValue("@mathuoc", ma)
        Dim n As Integer = Connecting.cmd.ExecuteScalar
        Connecting.cmd.Parameters.Clear()
        ' Stock moves by the difference between the new and old opening quantities. For example,
        ' stored 100, old 30, new 50 gives 100 - 30 + 50 = 120.
        ss = n - (ExExcel.XoaDau(thongtin3)) + slxx
        thongtin3 = slxx.ToString
        ' Pads the quantity back to 19 characters. For example, "50" is followed by 17 "~".
        For i As Integer = 1 To 19 - slxx.ToString.Length
            thongtin3 &= "~"
        Next
        Connecting.cmd.CommandText = "Update " & Multi.dsthuoc_kho & " set soluong=" & ss & ", thongtin=? where mathuoc=?"
        Connecting.cmd.Parameters.AddWithValue("@thongtin", loai & thongtin3 & thongtin2)
        Connecting.cmd.Parameters.AddWithValue("@mathuoc", ma)
        Connecting.cmd.ExecuteNonQuery()
        Connecting.cmd.Parameters.Clear()

        sn = Multi.dsnhomthuoc.Substring(11)
        ' sn goes into the SQL unquoted, so an empty value becomes 0.
        If sn = "" Then sn = "0"
        Connecting.cmd.CommandText = "INSERT INTO WriteLog(date_change, code, name, lot, field_name, old_value, new_value, method, user_do, db) " & _
                    "VALUES ('" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',?,?,?,'Số lượng nhập đầu kỳ'," & sl & "," & slxx & ",1,?," & sn & ")"
        Connecting.cmd.Parameters.AddWithValue("@code", ma)
        Connecting.cmd.Parameters.AddWithValue("@name", ten_hluong)
        Connecting.cmd.Parameters.AddWithValue("@lot", solo)
        Connecting.cmd.Parameters.AddWithValue("@user_do", u)
        Connecting.cmd.ExecuteNonQuery()
        Connecting.cmd.Parameters.Clear()
    End Sub
    Private Function catchException() As Boolean
        ' Polls the Loading flags without pausing and returns only once doneRun or runErr is set.
        While True
            If Loading.runErr = True Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            ElseIf Loading.doneRun = True And Loading.runErr = False Then
                Return False
            End If
        End While
    End Function
End Class
