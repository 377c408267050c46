''' <summary>
''' Stock look-up ("Tra vật tư"): finds the counter's items by code or name, in stock only or all
''' of them ("load_tra_cuu", "load_tra_cuu_all"), and shows the sales of the chosen item
''' ("load_tra_lich_su"). Loading runs the commission subs on its own thread, so what they need and
''' give passes through Shared fields and dtSet ("TracuuVT", "TraLichSu").
''' </summary>
Public Class TracuuVT
    Inherits Form
    ''' <summary>
    ''' Set on the UI thread before each load and read by the commission subs, which have no other
    ''' way to get the search text or the chosen item code.
    ''' </summary>
    Private Shared tim As String, ma As String
    Friend WithEvents txtTim As New TextBox With {.Location = New Point(12, 12), .Width = 300}
    Friend WithEvents chkAll As New CheckBox With {.Text = "Cả mã đã hết số lượng", .Location = New Point(324, 12), .AutoSize = True}
    Friend WithEvents btnTim As New Button With {.Text = "Tra cứu", .Location = New Point(500, 10), .Size = New Size(90, 26)}
    Friend WithEvents DGV As New DataGridView With {.Location = New Point(12, 44), .Size = New Size(760, 260), .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
    Friend WithEvents DGVls As New DataGridView With {.Location = New Point(12, 312), .Size = New Size(760, 200), .ReadOnly = True, .AllowUserToAddRows = False, .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}

    Public Sub New()
        Text = "Tra cứu vật tư"
        ClientSize = New Size(784, 524)
        Controls.AddRange(New Control() {txtTim, chkAll, btnTim, DGV, DGVls})
        AcceptButton = btnTim
    End Sub

    Private Sub btnTim_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTim.Click
        ' Trimmed and wrapped in % for both Like parameters: "para" becomes "%para%", and empty
        ' text matches every code.
        tim = txtTim.Text.Trim
        ' Unbound before loading because Fill clears and refills the same dtSet tables these grids
        ' show.
        DGV.DataSource = Nothing : DGVls.DataSource = Nothing
        Dim load As New Loading
        load.Command = If(chkAll.Checked, "load_tra_cuu_all", "load_tra_cuu")
        load.RunLoadModal()
        ' On an error the grid is left unbound and the message box has already been shown.
        If catchException() Then Exit Sub
        DGV.DataSource = dtSet.Tables("TracuuVT")
    End Sub

    Private Sub DGV_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellClick
        ' RowIndex -1 is the header row, which has no item.
        If e.RowIndex < 0 Then Exit Sub
        ' Needs the mathuoc column that commissionTracuuVT selects.
        ma = DGV.Rows(e.RowIndex).Cells("mathuoc").Value.ToString
        DGVls.DataSource = Nothing
        Dim load As New Loading
        load.Command = "load_tra_lich_su"
        load.RunLoadModal()
        If catchException() Then Exit Sub
        DGVls.DataSource = dtSet.Tables("TraLichSu")
    End Sub

    ''' <summary>Items whose code or name holds the text; without all, only those still in stock.</summary>
    Friend Sub commissionTracuuVT(ByVal all As Boolean)
        Dim sql As String = "SELECT mathuoc, ten_hluong, solo, soluong, donvi, handung, dongia, tennhom FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc &
            " ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom WHERE del Is Null AND (mathuoc Like ? OR ten_hluong Like ?)"
        ' The checkbox reaches here through the command name: load_tra_cuu_all passes all and
        ' keeps rows whose soluong is 0 or less.
        If Not all Then sql &= " AND soluong > 0"
        Fill("TracuuVT", sql & " ORDER BY ten_hluong, mathuoc", "%" & tim & "%", "%" & tim & "%")
    End Sub

    ''' <summary>The finished sales of the chosen item, newest first.</summary>
    Friend Sub commissionTraLS()
        Fill("TraLichSu", "SELECT ngayban, slban, thanhtien_thuc, nguoiban, hoadonID FROM " & dsthuoc_ban & " WHERE mathuoc = ? AND done = 1 ORDER BY ngayban DESC", ma)
    End Sub

    Private Sub Fill(ByVal table As String, ByVal sql As String, ByVal ParamArray values() As Object)
        Try
            Dim dg As Object
            If db.typeDB = "mysql" Then dg = New MySql.Data.MySqlClient.MySqlDataAdapter Else dg = New OleDb.OleDbDataAdapter
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            dg.SelectCommand = cmd
            ' Cleared first because Fill adds rows to an existing table, so without this a second
            ' search would append to the first.
            If dtSet.Tables(table) IsNot Nothing Then dtSet.Tables(table).Clear()
            dg.Fill(dtSet, table)
            dg.Dispose()
        Catch ex As Exception
            ' Errors are not thrown; the flag and message are read by catchException on the UI
            ' thread.
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        Finally
            ' cmd is shared, so parameters left here would be sent with the next command.
            cmd.Parameters.Clear()
        End Try
    End Sub

    Private Function catchException() As Boolean
        ' Spins until the loader sets runErr or doneRun; And evaluates both flags each pass.
        While Not Loading.runErr And Not Loading.doneRun : End While
        If Loading.runErr Then
            MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End If
        Return False
    End Function
End Class
