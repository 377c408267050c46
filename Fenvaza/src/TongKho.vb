''' <summary>
''' Shows stock-wide totals (number of item codes, purchase value, sale value and their difference)
''' plus a per-group breakdown in a grid. Load builds the local table and grid bindings, then starts
''' a one-shot timer whose tick opens the Loading form modally and, unless an error was flagged,
''' reads results left behind by commissionExcute. That method fills the shared dt array and the
''' "TongKho" table of Connecting.dtSet, and reports failure through Loading.runErr and
''' ErrManagement.Err, which catchException polls. commissionViewTongKho fills "KiemKho" from
''' whatever command Connecting.cmd already holds.
''' </summary>
Public Class TongKho
    Dim tableTongkho As New DataTable("tblTongkho")
    ''' <summary>
    ''' Indices 0 to 2 hold the item count, the summed giagoc*soluong and the summed dongia*soluong
    ''' from the first query.
    ''' </summary>
    Private Shared dt(3) As Long
    Dim adapterx As Object
    Private Sub TongKho_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim newCol As New DataColumn("nhomthuoc", System.Type.GetType("System.String"))
        tableTongkho.Columns.Add(newCol)
        newCol = New DataColumn("somahang", System.Type.GetType("System.Decimal"))
        tableTongkho.Columns.Add(newCol)
        newCol = New DataColumn("tonggiamua", System.Type.GetType("System.Decimal"))
        tableTongkho.Columns.Add(newCol)
        newCol = New DataColumn("tonggiaban", System.Type.GetType("System.Decimal"))
        tableTongkho.Columns.Add(newCol)

        DGV.AutoGenerateColumns = False
        DGV.Columns("nhomthuoc").DataPropertyName = "nhomthuoc"
        DGV.Columns("somahang").DataPropertyName = "somahang"
        DGV.Columns("tonggiamua").DataPropertyName = "tonggiamua"
        DGV.Columns("tonggiaban").DataPropertyName = "tonggiaban"

        ' Deferring the query to the timer lets the form finish loading before the modal Loading
        ' form opens.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the tick runs only once.
        Timer1.Enabled = False
        Dim loadingForm As New Loading
        loadingForm.Command = "tongkho_exc"
        loadingForm.RunLoadModal()
        If catchException() Then Exit Sub

        ' "N0" gives whole numbers with the current culture's group separators.
        txtCountOfMathuoc.Text = Format(dt(0), "N0")
        txtVON.Text = Format(dt(1), "N0")
        If txtVON.Text = "" Then txtVON.Text = "0"
        txtVON.Text = txtVON.Text & " đ"
        txtBAN.Text = Format(dt(2), "N0")
        If txtBAN.Text = "" Then txtBAN.Text = "0"
        txtBAN.Text = txtBAN.Text & " đ"
        ' Profit is sale total minus cost, e.g. 2000000 - 1500000 shows as 500,000 đ.
        txtLAI.Text = Format(dt(2) - dt(1), "N0")
        If txtLAI.Text = "" Then txtLAI.Text = "0"
        txtLAI.Text = txtLAI.Text & " đ"

        tableTongkho.Clear()
        If Connecting.dtSet.Tables("TongKho").Rows.Count = 0 Then Exit Sub
        For Each rw As DataRow In Connecting.dtSet.Tables("TongKho").Rows
            Dim myRow As DataRow = tableTongkho.NewRow()
            ' Copies by position, so the SELECT aliases in commissionExcute must stay in the same
            ' order as the columns added in Load.
            For i As Integer = 0 To 3
                myRow(i) = rw(i)
            Next
            tableTongkho.Rows.Add(myRow)
        Next
        ' With no rows the grid keeps its previous DataSource.
        If tableTongkho.Rows.Count > 0 Then
            DGV.DataSource = tableTongkho
        End If
    End Sub

    Friend Sub commissionExcute()
        Try
            Connecting.cmd.CommandText = "SELECT Count(mathuoc) AS CountOfmathuoc, Sum(giagoc*soluong) AS VON, Sum(dongia*soluong) AS BAN FROM " & Multi.dsthuoc_kho & " WHERE " & Multi.dsthuoc_kho & ".del Is Null"
            Connecting.dtreader = Connecting.cmd.ExecuteReader
            ' An aggregate query returns exactly one row, even when no item matches.
            Connecting.dtreader.Read()
            Try
                ' Sum over no rows yields NULL, and CLng on DBNull throws, so each total falls
                ' back to 0.
                dt(0) = CLng(Connecting.dtreader(0))
            Catch
                dt(0) = 0
            End Try
            Try
                dt(1) = CLng(Connecting.dtreader(1))
            Catch
                dt(1) = 0
            End Try
            Try
                dt(2) = CLng(Connecting.dtreader(2))
            Catch
                dt(2) = 0
            End Try
            Connecting.dtreader.Close()

            Connecting.cmd.CommandText = "SELECT " & Multi.dsnhomthuoc & ".tennhom AS nhomthuoc, Count(" & Multi.dsthuoc_kho & ".mathuoc) AS somahang, Sum(giagoc*soluong) AS tonggiamua, Sum(dongia*soluong) AS tonggiaban FROM " & Multi.dsthuoc_kho & " INNER JOIN " & Multi.dsnhomthuoc & " ON " & Multi.dsthuoc_kho & ".nhom = " & Multi.dsnhomthuoc & ".manhom WHERE(" & Multi.dsthuoc_kho & ".del Is Null) GROUP BY " & Multi.dsnhomthuoc & ".tennhom"

            ' The adapter is held as Object and used late-bound, so the same Fill calls work for
            ' either provider.
            If Connecting.db.typeDB = "mysql" Then
                adapterx = New MySql.Data.MySqlClient.MySqlDataAdapter
            ElseIf Connecting.db.typeDB = "oledb" Then
                adapterx = New System.Data.OleDb.OleDbDataAdapter
            End If
            adapterx.SelectCommand = Connecting.cmd
            ' Fill adds rows to an existing table, so leftover rows are cleared first.
            If Not Connecting.dtSet.Tables("TongKho") Is Nothing Then Connecting.dtSet.Tables("TongKho").Clear()
            adapterx.Fill(Connecting.dtSet, "TongKho")
            adapterx.Dispose()
        Catch ex As Exception
            ' Errors are handed to catchException through Loading.runErr and ErrManagement.Err.
            Connecting.dtreader.Close()
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try

    End Sub

    Friend Sub commissionViewTongKho()
        Try
            If Connecting.db.typeDB = "mysql" Then
                adapterx = New MySql.Data.MySqlClient.MySqlDataAdapter
            ElseIf Connecting.db.typeDB = "oledb" Then
                adapterx = New System.Data.OleDb.OleDbDataAdapter
            End If
            adapterx.SelectCommand = Connecting.cmd
            ' Runs Connecting.cmd as already set by the caller and replaces the rows of "KiemKho".
            If Not Connecting.dtSet.Tables("KiemKho") Is Nothing Then Connecting.dtSet.Tables("KiemKho").Clear()
            adapterx.Fill(Connecting.dtSet, "KiemKho")
            adapterx.Dispose()
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    Private Function catchException() As Boolean
        ' Busy-waits until the loading run either fails or finishes; it returns True only after
        ' showing the error and closing the form.
        While True
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            End If
            If Loading.doneRun And Not Loading.runErr Then Exit While
        End While
        Return False
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Forms.ViewTongKho.Show(My.Forms.Fenvaza)
    End Sub
End Class
