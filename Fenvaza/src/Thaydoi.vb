''' <summary>
''' A popup child window of Fenvaza that lists the rows of the shared FImportExcel2.dtv view whose
''' ten_hluong matches one value. Clicking a row copies its columns into row ind of tblImport2. The
''' constructor stores the name and index before Show, Load then filters and binds the grid, and the
''' form closes itself once it loses focus.
''' </summary>
Public Class Thaydoi

    Private ten_hluong_var As String
    Private ind As Integer
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal tenhluong As String, ByVal indx As Integer)
        Me.New()
        ' Khơi tạo
        Me.MdiParent = Fenvaza
        ' Set before Show because Show raises Load, which reads this value.
        Me.ten_hluong_var = tenhluong
        Me.ind = indx

        Me.Show()
        ' x sets Top and y sets Left.
        Me.Top = x
        Me.Left = y


    End Sub
    Private Sub Thaydoi_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub
    Private Sub Thaydoi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Text = Me.Text & " " & ten_hluong_var

       
        ' Hiển thị
        Fenvaza.FImportExcel2.dtv.RowFilter = "ten_hluong='" & Replace(ten_hluong_var, "'", "''") & "'"

        DGV.AutoGenerateColumns = False

        ' The filter stays on the shared view after this form closes.
        DGV.DataSource = Fenvaza.FImportExcel2.dtv 

        ' Vô hiệu hoá sắp xếp
        Dim i As Integer
        For i = 0 To DGV.Columns.Count - 1
            DGV.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub
    Private Sub DGV_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick


        ' A RowIndex of -1 is a header click.
        If e.RowIndex = -1 Then Exit Sub


        ' Truyền lên tblImport2
        With Fenvaza.FImportExcel2.DtsImport.Tables("tblImport2")
            .Rows(ind)("ten_hluong_them") = DGV.Item("ten_hluong_them", e.RowIndex).Value
            .Rows(ind)("solo_them") = DGV.Item("solo_them", e.RowIndex).Value
            .Rows(ind)("donvi_them") = DGV.Item("donvi_them", e.RowIndex).Value
            ' CDate throws on an empty or non-date cell.
            .Rows(ind)("handung_them") = Format(CDate(DGV.Item("handung_them", e.RowIndex).Value), "yyyy-MM-dd")
            ' Under en-US culture, N0 turns 12345.6 into "12,346".
            .Rows(ind)("tonkho") = Format(DGV.Item("tonkho", e.RowIndex).Value, "N0")
            .Rows(ind)("mathuoc_them") = DGV.Item("mathuoc_them", e.RowIndex).Value
            .Rows(ind)("giagoc_them") = DGV.Item("giagoc_them", e.RowIndex).Value
            .Rows(ind)("dongia_them") = DGV.Item("dongia_them", e.RowIndex).Value
            .Rows(ind)("thongtin") = DGV.Item("thongtin", e.RowIndex).Value
        End With


    End Sub
End Class
