' Runs the retail sale screen: it loads the stock list and the current user's completed sales for
' the chosen day, lets the user build an invoice in the shared table tableBanLe, and hands the
' finished lines to Saving. Loading happens in a chain of one-shot timers (Timer1 → FormLoad1 →
' Timer2 → FormLoad2 → Timer3), each step running a Loading command whose result catchException
' checks through Loading.runErr. While a sale is open, the ListThuoc column tempx holds the
' working stock left after the lines already entered. The shared field tongTien holds the running
' total, and Disc holds per-line discount amounts indexed by row position. Each add, delete, swap,
' quantity change and discount must adjust tempx, tongTien and Disc together. On MySQL, TimerX
' polls a change-log table above underLim, merges the changes into ListThuoc, and calls
' RefreshBanle to re-price or drop the open lines.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms

Public Class frmBanLe
    ''' <summary>
    ''' Lines of the invoice being built. The table is Shared, so it outlives a form instance and is
    ''' cleared in FormClosed. It is bound to DGV only while a trade is open.
    ''' </summary>
    Friend Shared tableBanLe As New DataTable("tblBanle")
    ''' <summary>
    ''' View over ListThuoc that feeds lstTimKiem. Its RowFilter is rebuilt on every keystroke in
    ''' txtNhapThuoc.
    ''' </summary>
    Friend dtView As DataView
    ''' <summary>
    ''' Extra DataView clause ANDed onto the search filter; an empty string adds nothing. It is
    ''' built by ckNoExp_CheckedChanged.
    ''' </summary>
    Private rowFilterString As String  'tạo filter bỏ qua hàng hết hạn hay hết số lượng
    ''' <summary>
    ''' Stock row found last by GetInfoThuoc or by the delete button. ClickNhap and cmdNhap_fromDon
    ''' read it, so GetInfoThuoc must run for the item first.
    ''' </summary>
    Private Shared r As DataRow
    ''' <summary>
    ''' True between starting a sale with btnTrade and completing it. ClickNhap refuses to add lines
    ''' while it is False.
    ''' </summary>
    Friend trade As Boolean = False
    ''' <summary>
    ''' Set when a save only partly succeeded because of a data error. It blocks right-click edits
    ''' until the next completion.
    ''' </summary>
    Private loiNhap As Boolean = False
    Private loi_gian_doan_du_lieu As Boolean = False

    ''' <summary>
    ''' Sum of the thanhtien_thuc values in tableBanLe after discounts. Every method that changes a
    ''' line adjusts it incrementally rather than re-summing the table.
    ''' </summary>
    Friend Shared tongTien As Long = 0
    ''' <summary>
    ''' Invoice ID shared by all lines of one sale. It is built when the first line is added and
    ''' cleared when the sale completes or the form closes.
    ''' </summary>
    Private Shared _hoadonID As String = ""
    ''' <summary>
    ''' Seller name, taken from userx on the first added line and cleared only in FormClosed.
    ''' </summary>
    Private Shared _nguoiban As String = ""
    ''' <summary>
    ''' Set to 1 for every added line and written into its done column; the history queries select
    ''' only done = 1.
    ''' </summary>
    Private Shared _done As Integer = 0
    Private Shared _ngayban As Date
    Private Shared _soluongX As Long = 0

    ''' <summary>
    ''' Dialogs opened by right-clicking a grid row. DoiThuoc and DoiSo read their controls back.
    ''' </summary>
    Friend Shared frm As frmChangeDrug
    Friend Shared frmSL As frmChangeSL

    Private frmKhachhang As TimKhachHang
    Private tstop As Boolean

    ''' <summary>
    ''' Per-line discount amounts, addressed by the row index of tableBanLe. Nothing means no
    ''' discount object exists for the sale.
    ''' </summary>
    Friend Shared Disc As Discount   'Discount giảm giá
    ''' <summary>
    ''' Failure messages for prescription lines, one per indx value. Event handlers whose parameter
    ''' is named e hide this array inside their bodies.
    ''' </summary>
    Friend Shared e(0 To 7) As String   'Đơn thuốc bán
    ''' <summary>
    ''' Highest change-log id already merged. GetRefresh fetches only ids above it.
    ''' </summary>
    Private Shared underLim As Long
    ''' <summary>
    ''' True once the change-log query in commissionLoadFix succeeded. It gates TimerX and hides
    ''' btnRefresh.
    ''' </summary>
    Private Shared autoRefresh As Boolean
    ''' <summary>
    ''' Set after the change-log probe fails, so commissionLoadFix does not try it again.
    ''' </summary>
    Private Shared check_autoRefresh As Boolean
    ''' <summary>
    ''' Cleared when the form is deactivated with polling on. While it is False, Activated turns
    ''' TimerX back on.
    ''' </summary>
    Private tactive As Boolean = True
    ''' <summary>
    ''' Inside RefreshBanle, marks that tongTien has been reset from TongTruoc and the remaining
    ''' lines are being added back.
    ''' </summary>
    Private tinhlai_tongtien As Boolean

    Private Sub txtNhapThuoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNhapThuoc.KeyDown
        ' Arrow and Tab keys hand focus to the result list so the user can pick a match.
        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Down) Then
            lstTimKiem.Focus()
        End If
        ' And binds tighter than Or here. Return accepts the list text even with no selection,
        ' while Right needs a selected item.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Right And lstTimKiem.SelectedIndex > -1 Then
            txtNhapThuoc.Text = lstTimKiem.Text
            txtSoluong.Focus()
            e.Handled = True : e.SuppressKeyPress = True
        End If


    End Sub

    Private Sub frmBanLe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim rect = Screen.PrimaryScreen.WorkingArea   'Get width of monitor
        ' Working areas narrower than 1080 pixels get the compact layout from SmallSolution.
        If rect.Width < 1080 Then               'Adjust size of monitor smaller than 1080
            SmallSolution()
        End If
        ' The table is Shared, so columns are built only on the first Load; later instances reuse
        ' the same schema.
        If tableBanLe.Columns.Count = 0 Then   'Thực hiện cleanTable 1 lần, tránh đầy memory
            Dim column1 As New DataColumn("mathuoc", Type.GetType("System.String"))
            Dim column2 As New DataColumn("ten_hluong", Type.GetType("System.String"))
            Dim column4 As New DataColumn("slban", Type.GetType("System.Decimal"))
            Dim column5 As New DataColumn("donvi", Type.GetType("System.String"))
            Dim column10 As New DataColumn("solo", Type.GetType("System.String"))
            Dim column6 As New DataColumn("soluong", Type.GetType("System.Decimal"))
            Dim column7 As New DataColumn("dongia", Type.GetType("System.Decimal"))
            Dim column3 As New DataColumn("thanhtien_thuc", Type.GetType("System.Decimal"))
            Dim column8 As New DataColumn("ghichu", Type.GetType("System.String"))
            Dim column15 As New DataColumn("ngayban", Type.GetType("System.DateTime"))
            Dim column16 As New DataColumn("hoadonID", Type.GetType("System.String"))
            Dim column17 As New DataColumn("nguoimua", Type.GetType("System.String"))
            Dim column18 As New DataColumn("nguoiban", Type.GetType("System.String"))
            Dim column19 As New DataColumn("tienvon", Type.GetType("System.Decimal"))
            Dim column20 As New DataColumn("done", Type.GetType("System.Decimal"))
            Dim column21 As New DataColumn("soluongX", Type.GetType("System.Decimal"))
            tableBanLe.Columns.Add(column1)
            tableBanLe.Columns.Add(column2)
            tableBanLe.Columns.Add(column4)
            tableBanLe.Columns.Add(column5)
            tableBanLe.Columns.Add(column10)
            tableBanLe.Columns.Add(column6)
            tableBanLe.Columns.Add(column7)
            tableBanLe.Columns.Add(column3)
            tableBanLe.Columns.Add(column8)
            tableBanLe.Columns.Add(column15)
            tableBanLe.Columns.Add(column16)
            tableBanLe.Columns.Add(column17)
            tableBanLe.Columns.Add(column18)
            tableBanLe.Columns.Add(column19)
            tableBanLe.Columns.Add(column20)
            tableBanLe.Columns.Add(column21)

            ' Adds 21 rows keyed MED0 to MED20 and clears them at once, so the table leaves Load
            ' with its columns and no rows.
            For x As Integer = 0 To 20
                Dim r As DataRow = tableBanLe.NewRow
                r(0) = "MED" & x
                tableBanLe.Rows.Add(r)
            Next
            tableBanLe.Clear()
        End If


        ' ggia ("Xóa") removes a line, and ggia2 ("-") opens a per-line discount popup. Both stay
        ' hidden until btnTrade starts a sale and the discount mode calls for them.
        Dim ggia As New System.Windows.Forms.DataGridViewButtonColumn
        Dim ggia2 As New System.Windows.Forms.DataGridViewButtonColumn

        ggia.HeaderText = ""
        ggia.Text = "Xóa"
        ggia.Name = "ggia"
        ggia.Width = 40
        ggia.UseColumnTextForButtonValue = True

        ggia2.HeaderText = ""
        ggia2.Text = "-"
        ggia2.Name = "ggia2"
        ggia2.Width = 20
        ggia2.ToolTipText = "Giảm giá cho từng loại"
        ggia2.UseColumnTextForButtonValue = True

        DGV.Columns.Add(ggia)
        DGV.Columns.Add(ggia2)
        DGV.Columns("ggia").Visible = False
        DGV.Columns("ggia2").Visible = False

        ' With auto-generation off, only the designer columns and these buttons show. FormLoad2
        ' maps the designer columns to field names.
        DGV.AutoGenerateColumns = False
        DGV.DataSource = tableBanLe

        ' Data loading is deferred to Timer1's first tick, which can only run after Load has
        ' returned.
        Timer1.Enabled = True

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each timer in the chain disables itself first, so it fires once per enable.
        Timer1.Enabled = False
        FormLoad1()
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        ' Restores the saved checkbox states. Setting them raises ckNoExp_CheckedChanged, which
        ' builds rowFilterString before the history loads.
        ckNoEmp.Checked = db.ckNoEmp_set
        ckNoExp.Checked = db.ckNoExp_set
        FormLoad2()
    End Sub

    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False
        ' The load_banle_fix_err command goes with commissionLoadFix, which writes ListThuoc back
        ' and probes the change-log table.
        Dim ld As Loading = New Loading
        ld.Command = "load_banle_fix_err"
        ld.RunLoadModal()

        If Me.catchException Then Exit Sub

        ' Polling runs only on MySQL, and only when the change-log probe succeeded.
        If db.typeDB = "mysql" And autoRefresh Then
            TimerX.Enabled = True
        End If

        ' The manual refresh button is offered only on MySQL without auto refresh; Access never
        ' shows it.
        If db.typeDB = "mysql" Then
            If autoRefresh Then
                btnRefresh.Visible = False
            Else
                btnRefresh.Visible = True
            End If
        Else
            btnRefresh.Visible = False
        End If


    End Sub

    Private Sub FormLoad1()


        cmd1.Connection = con
        ' Loads every stock row not marked deleted, in the same order as the view sort below.
        cmd1.CommandText = String.Format("Select mathuoc, ten_hluong, soluong, donvi, solo, handung, giagoc, dongia, tempx, del, ngaynhap from {0} where del is null Order by ten_hluong, handung, ngaynhap", dsthuoc_kho)

        cmd1.CommandType = CommandType.Text


        ' Clears an existing table so the fill does not stack rows on top of those from an earlier
        ' load.
        If Not dtSet.Tables("ListThuoc") Is Nothing Then
            dtSet.Tables("ListThuoc").Clear()
        End If

        adapter1.SelectCommand = cmd1

        Dim ld As Loading = New Loading
        ld.Command = "load_banle_1"
        ld.RunLoadModal()

        If Me.catchException Then Exit Sub

        ' The key on mathuoc is what lets Rows.Find work in GetInfoThuoc, RefreshBanle and
        ' GetRefresh. It fails if the filled rows hold duplicate codes.
        dtSet.Tables("ListThuoc").PrimaryKey = New DataColumn() {dtSet.Tables("ListThuoc").Columns("mathuoc")}

        dtView = New DataView(dtSet.Tables("ListThuoc"))

        dtView.Sort = "ten_hluong, handung, ngaynhap"
        ' The list starts with a filter matching only a name of '0', so it shows next to nothing
        ' until the user types.
        dtView.RowFilter = "ten_hluong='0' and del is null"   'Chưa lọc thuốc theo ngày có thể bán

        lstTimKiem.DataSource = dtView
        lstTimKiem.DisplayMember = "ten_hluong"
        lstTimKiem.ValueMember = "mathuoc"

        Timer2.Enabled = True

        ' Restores the saved search mode. Changing rdbMa.Checked raises rdbMa_CheckedChanged,
        ' which switches DisplayMember.
        If db.choose = "code" Then
            Me.rdbMa.Checked = True
        ElseIf db.choose = "name" Then
            Me.rdbMa.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Loads the history grid with the current user's completed sales (done = 1, slban &gt; 0) on
    ''' the datePicker day, joined to stock for name, unit, lot and price.
    ''' </summary>
    Private Sub FormLoad2()

        cmd2.Connection = con

        cmd2.CommandType = CommandType.Text
        ' The two queries differ only in date handling. Access uses datevalue with a #yyyy-MM-dd#
        ' literal, and MySQL uses date() with a quoted string.
        If db.typeDB = "oledb" Then
            cmd2.CommandText = "SELECT " & dsthuoc_ban & ".mathuoc, " & dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".donvi, " & dsthuoc_kho & ".soluong, " & dsthuoc_kho & ".dongia, " & dsthuoc_ban & ".slban, " & dsthuoc_ban & ".ghichu, " & dsthuoc_kho & ".solo, " & dsthuoc_ban & ".thanhtien_thuc, " & dsthuoc_ban & ".hoadonID FROM " & dsthuoc_kho & " INNER JOIN " & dsthuoc_ban & " ON " & dsthuoc_kho & ".mathuoc = " & dsthuoc_ban & ".mathuoc WHERE (" & dsthuoc_ban & ".slban > 0) And (datevalue(" & dsthuoc_ban & ".ngayban) = #" & Format(datePicker.Value, "yyyy-MM-dd") & "#) And (" & dsthuoc_ban & ".done = 1) And (" & dsthuoc_ban & ".nguoiban='" & SqlText(My.Forms.Fenvaza.userx) & "') ORDER BY " & dsthuoc_ban & ".ngayban, " & dsthuoc_ban & ".stt;"
        ElseIf db.typeDB = "mysql" Then
            cmd2.CommandText = "SELECT " & dsthuoc_ban & ".mathuoc, " & dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".donvi, " & dsthuoc_kho & ".soluong, " & dsthuoc_kho & ".dongia, " & dsthuoc_ban & ".slban, " & dsthuoc_ban & ".ghichu, " & dsthuoc_kho & ".solo, " & dsthuoc_ban & ".thanhtien_thuc, " & dsthuoc_ban & ".hoadonID FROM " & dsthuoc_kho & " INNER JOIN " & dsthuoc_ban & " ON " & dsthuoc_kho & ".mathuoc = " & dsthuoc_ban & ".mathuoc WHERE (" & dsthuoc_ban & ".slban > 0) And (date(" & dsthuoc_ban & ".ngayban) = '" & Format(datePicker.Value, "yyyy-MM-dd") & "') And (" & dsthuoc_ban & ".done = 1) And (" & dsthuoc_ban & ".nguoiban='" & SqlText(My.Forms.Fenvaza.userx) & "') ORDER BY " & dsthuoc_ban & ".ngayban, " & dsthuoc_ban & ".stt;"
        End If


        If Not dtSet.Tables("QRthuoc_ban") Is Nothing Then
            dtSet.Tables("QRthuoc_ban").Clear()
        End If


        adapter2.SelectCommand = cmd2

        DGV.AutoGenerateColumns = False

        ' Both the history query and tableBanLe carry these field names, so one set of grid
        ' columns serves both sources.
        DGV.Columns("ten_hluong").DataPropertyName = "ten_hluong"
        DGV.Columns("slban").DataPropertyName = "slban"
        DGV.Columns("donvi").DataPropertyName = "donvi"
        DGV.Columns("solo").DataPropertyName = "solo"
        DGV.Columns("soluong").DataPropertyName = "soluong"
        DGV.Columns("dongia").DataPropertyName = "dongia"
        DGV.Columns("thanhtien_thuc").DataPropertyName = "thanhtien_thuc"
        DGV.Columns("ghichu").DataPropertyName = "ghichu"

        Dim ld As Loading = New Loading
        ld.Command = "load_banle_2"
        ld.RunLoadModal()

        If Me.catchException Then Exit Sub

        ' The grid shows history until btnTrade rebinds it to tableBanLe.
        DGV.DataSource = dtSet.Tables("QRthuoc_ban")
        Timer3.Enabled = True

        txtNhapThuoc.Focus()

    End Sub
    Friend Sub commissionLoad1()
        ' One-time schema step guarded by db.fix(1). If selecting nguoimua works, the column
        ' exists, and Access widens it to TEXT(30). If the select throws, the column is added
        ' instead.
        If Not db.fix(1) Then
            Try
                cmd.CommandText = "Select nguoimua from " & dsthuoc_ban & ""
                cmd.ExecuteScalar()
                If db.typeDB = "oledb" Then
                    cmd.CommandText = "ALTER TABLE " & dsthuoc_ban & " ALTER COLUMN nguoimua TEXT(30)"
                    cmd.ExecuteNonQuery()
                End If
            Catch
                cmd.CommandText = "ALTER TABLE " & dsthuoc_ban & " ADD COLUMN nguoimua TEXT(30)"
                cmd.ExecuteNonQuery()
            End Try
            db.fix(1) = True
            ' Persists the fix flag to config.bin so the schema step is not repeated.
            ' FileMode.Create overwrites the previous file.
            Dim stream = New IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
            Dim formatter As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            formatter.Serialize(stream, db)
            stream.Close()
        End If

        Try
            ' Fill errors are not thrown; they are recorded in Loading.runErr and
            ' ErrManagement.Err for catchException to report.
            adapter1.Fill(dtSet, "ListThuoc")

        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try

    End Sub
    Friend Sub commissionLoad2()

        Try
            ' Uses whatever query cmd2 holds, as set by FormLoad2 or TongBanTrongNgay.
            adapter2.Fill(dtSet, "QRthuoc_ban")
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try


    End Sub

    Friend Sub commissionLoadFix()

        Try
            ' Writes any pending ListThuoc row changes back through adapter1.
            adapter1.Update(dtSet, "ListThuoc")


            If db.typeDB = "mysql" Then
                If check_autoRefresh = False Then
                    ' Seeds underLim with the newest change-log id, so polling later applies only
                    ' changes made after this load.
                    cmd.CommandText = "Select id From " & dsthuoc_kho_key & " order by id desc limit 1"
                    Try
                        underLim = CLng(cmd.ExecuteScalar)
                        autoRefresh = True

                    Catch ex As Exception
                        ' A failed probe means no change-log table is usable. Auto refresh stays
                        ' off and is not retried.
                        autoRefresh = False
                        check_autoRefresh = True
                    End Try

                End If
            End If


        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Spins until Loading reports done or failed. On failure it shows the error, closes the form
    ''' and returns True, so every caller must Exit Sub at once.
    ''' </summary>
    Private Function catchException() As Boolean
        Do
            If Loading.runErr = True Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbNewLine & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            End If
            If Loading.doneRun And Not Loading.runErr Then Exit Do
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Escapes a value for a quoted SQL literal, and Nothing becomes "". MySQL also treats
    ''' backslash as an escape, so it is doubled first: O'Ne\ becomes O''Ne\\ on MySQL and O''Ne\ on
    ''' Access.
    ''' </summary>
    Private Function SqlText(ByVal s As String) As String
        If s Is Nothing Then Return ""
        If db.typeDB = "mysql" Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function

    Private Sub txtNhapThuoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNhapThuoc.TextChanged
        ' Skipped while the list has focus, because selecting an item writes its text into this
        ' box and would otherwise refilter the list under the selection.
        If lstTimKiem.Focused Then Return
        ' The search column follows the mode set by rdbMa. The typed text is matched anywhere in
        ' the value through like '*text*'.
        If lstTimKiem.DisplayMember = "ten_hluong" Then
            Try
                If rowFilterString = "" Then
                    dtView.RowFilter = "ten_hluong like '*" & ExExcel.TextFilter(txtNhapThuoc) & "*' and del is null"
                Else
                    dtView.RowFilter = "ten_hluong like '*" & ExExcel.TextFilter(txtNhapThuoc) & "*' and del is null and " & rowFilterString
                End If

            Catch
                ' An expression the DataView cannot parse falls back to a filter that matches
                ' almost nothing.
                dtView.RowFilter = "ten_hluong='0'"
            End Try
        Else
            Try
                If rowFilterString = "" Then
                    dtView.RowFilter = "mathuoc like '*" & ExExcel.TextFilter(txtNhapThuoc) & "*' and del is null"
                Else
                    dtView.RowFilter = "mathuoc like '*" & ExExcel.TextFilter(txtNhapThuoc) & "*' and del is null and " & rowFilterString
                End If
            Catch
                dtView.RowFilter = "mathuoc='0' and del is null"
            End Try


        End If
    End Sub

    Private Sub txtSoluong_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSoluong.Validating
        ' Non-numeric text becomes "0", and so does numeric text too large for a Long (for example
        ' twenty nines), because CLng throws on it.
        If IsNumeric(txtSoluong.Text) = False Then
            txtSoluong.Text = "0"
            Return
        Else
            Try
                Dim n As Long = CLng(txtSoluong.Text)
            Catch
                txtSoluong.Text = "0"
            End Try
        End If
    End Sub

    Private Sub lstTimKiem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTimKiem.SelectedIndexChanged
        GetInfoThuoc()
    End Sub
    ''' <summary>
    ''' Finds the stock row for either the list selection or kk when called from outside, fills the
    ''' info panel, and sets lstTimKiem.Tag to "ex" (expired) or "ok". It returns False when nothing
    ''' is selected or the row cannot be read. Outside calls pass a 1-based indx, and failures are
    ''' written to e(indx) and the FDonThuoc control "fail" &amp; indx-1.
    ''' </summary>
    Friend Function GetInfoThuoc(Optional outside As Boolean = False, Optional kk As String = "", Optional indx As Integer = 0) As Boolean
        Label1.Visible = False
        Label2.Visible = False
        Dim k As String
        If lstTimKiem.SelectedIndex = -1 And Not outside Then Return False
        If outside Then
            k = kk
        Else
            k = lstTimKiem.SelectedValue.ToString
        End If

        r = dtSet.Tables("ListThuoc").Rows.Find(k)

        If Not outside Then
            ' Leaves the text alone while the user is typing in it.
            If Not txtNhapThuoc.Focused Then txtNhapThuoc.Text = lstTimKiem.Text
        End If

        Try
            txtInfo.Text = r("mathuoc").ToString() & ": " & r("ten_hluong").ToString() & vbNewLine & "Tồn kho: " & Format(r("soluong"), "N0") & " " & r("donvi").ToString() & vbNewLine & "Số lô: " & r("solo").ToString() & vbNewLine & "Giá bán: " & Format(r("dongia"), "N0") & " đ" & vbNewLine & "Hạn dùng: " & Format(r("handung"), "dd/MM/yyyy")
            ' Expiry compares with the current time, so a handung equal to now already counts as
            ' expired. ClickNhap and cmdNhap_fromDon read the Tag.
            If CDate(r("handung").ToString()) <= Now Then
                Label1.Visible = True
                lstTimKiem.Tag = "ex"
            Else
                lstTimKiem.Tag = "ok"
            End If
            ' Label2 warns of zero stock from the database count, not from tempx.
            If CLng(r("soluong")) = 0 Then Label2.Visible = True
        Catch
            ' A missing row makes the reads above throw. For list selections this just returns
            ' False.
            If Not outside Then Return False

            ' If the prescription line already shows the deleted marker, only the marker is
            ' recorded; otherwise it is recorded as "name --> marker".
            If My.Forms.Fenvaza.FDonThuoc.Controls("thuoc" & indx - 1).Text = "<<Dữ liệu trong kho đã bị xóa>>" Then e(indx) = (indx & ". " & "<<Dữ liệu trong kho đã bị xóa>>") Else e(indx) = (indx & ". " & My.Forms.Fenvaza.FDonThuoc.Controls("thuoc" & indx - 1).Text & " --> " & "<<Dữ liệu trong kho đã bị xóa>>")
            My.Forms.Fenvaza.FDonThuoc.Controls("fail" & indx - 1).Visible = True
            Return False
        End Try
        Return True
    End Function

    Private Sub lstTimKiem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstTimKiem.KeyDown
        ' Return on a selected item copies its text and moves on to the quantity box.
        If e.KeyCode = Keys.Return And lstTimKiem.SelectedIndex > -1 Then
            txtNhapThuoc.Text = lstTimKiem.Text
            txtSoluong.Focus()
        End If

        ' Tag is shared with GetInfoThuoc's ex/ok flag. A key press while it still reads "end"
        ' hands focus back to the search box.
        If lstTimKiem.Tag.ToString = "end" Then
            txtNhapThuoc.Focus()
        End If
        If (e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up) And lstTimKiem.SelectedIndex > -1 Then
            ' Sitting on the first or last item arms "end", so the next arrow press leaves the
            ' list instead of stopping at the edge.
            If lstTimKiem.SelectedIndex = lstTimKiem.Items.Count - 1 Or lstTimKiem.SelectedIndex = 0 Then
                lstTimKiem.Tag = "end"
            Else
                lstTimKiem.Tag = "noend"
            End If
        End If

    End Sub
    Private Sub txtSoluong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSoluong.KeyDown
        ' Return moves to cmdNhap so a second Return presses it. Left and Right step between the
        ' three entry controls.
        If e.KeyCode = Keys.Return Then
            cmdNhap.Focus()
            e.Handled = True : e.SuppressKeyPress = True
        End If
        If e.KeyCode = Keys.Left Then
            txtNhapThuoc.Focus()
        End If
        If e.KeyCode = Keys.Right Then
            cmdNhap.Focus()
        End If
    End Sub

    Private Sub cmdNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNhap.Click

        ClickNhap()
    End Sub
    ''' <summary>
    ''' Adds the selected stock item as an invoice line. Checks run in order: a selection, a nonzero
    ''' quantity, not expired, stock not zero, quantity within tempx, and an open trade. Then the
    ''' line is built, tempx and tongTien are adjusted, and invoice-wide fields are stamped.
    ''' </summary>
    Private Sub ClickNhap()


        If lstTimKiem.SelectedIndex = -1 Then Exit Sub


        Try
            ' Zero stops with a prompt. Text that CLng cannot parse is reset to "0" and the checks
            ' go on.
            If CLng(txtSoluong.Text) = 0 Then
                Dim f As frmDialog = New frmDialog("Hãy nhập số lượng cần bán!")
                txtSoluong.Focus()
                Exit Sub
            End If
        Catch
            txtSoluong.Text = "0"
        End Try

        If lstTimKiem.Tag.ToString = "ex" Then
            Dim f As frmDialog = New frmDialog("Mặt hàng đã hết hạn, không thể bán")
        ElseIf CLng(r("soluong")) = 0 Then
            Dim f As frmDialog = New frmDialog("Mặt hàng đã hết, không thể bán")
        Else
            Dim switch As SwitchCol = New SwitchCol(tableBanLe, 0)
            ' When no open line uses this code yet, working stock restarts from the database
            ' count.
            If switch.IndexOf(r("mathuoc").ToString()) < 0 Then
                r("tempx") = r("soluong")
            End If


            ' Example: soluong 10 with a line of 6 already entered leaves tempx at 4, so a request
            ' for 5 is refused.
            If CLng(txtSoluong.Text) > CLng(r("tempx")) Then

                Dim dlg As frmDialog = New frmDialog("Số lượng bán nhiều hơn số trong kho, không thể bán")
                txtSoluong.Focus()
                Exit Sub
            End If


            Dim new_row As DataRow
            Dim c, f As Long

            ' Checked only after the stock checks, so with no trade open this prompt appears only
            ' for items that could be sold.
            If trade = False Then
                Dim dlg As frmDialog = New frmDialog("Chưa bật chế độ giao dịch")
                Exit Sub

            End If

            new_row = tableBanLe.NewRow

            new_row("mathuoc") = r("mathuoc")
            new_row("ten_hluong") = r("ten_hluong")
            new_row("slban") = CLng(txtSoluong.Text)
            new_row("donvi") = r("donvi")
            new_row("solo") = r("solo")
            ' Takes the line off working stock. The line's soluong column shows what remains after
            ' it.
            r("tempx") = CLng(r("tempx")) - CLng(txtSoluong.Text)
            new_row("soluong") = r("tempx")
            new_row("dongia") = CLng(r("dongia"))
            ' The row joins the table before the remaining fields are set; the later assignments
            ' update it in place.
            tableBanLe.Rows.Add(new_row)
            new_row("ghichu") = ""
            f = CLng(txtSoluong.Text)
            c = CLng(r("dongia"))
            ' Line total is quantity × price, for example 3 × 12,000 = 36,000, which is also added
            ' to tongTien.
            new_row("thanhtien_thuc") = f * c
            tongTien = tongTien + (f * c)
            HienTongTien()
            c = CLng(r("giagoc"))
            ' Cost is quantity × giagoc, computed separately from the sale total.
            new_row("tienvon") = f * c

            ' A sale on today's date gets the exact current time. A back-dated sale takes the
            ' picker value.
            If CDate(datePicker.Value.Date) = CDate(Now.Date) Then
                _ngayban = Now
            Else
                _ngayban = datePicker.Value

            End If

            If _hoadonID = "" Then
                ' Built once per sale as HD.hh.mm.ss.dd.MM.yyyy with two-digit padding. For
                ' example, 9:05:07 on the 3rd of February gives HD.09.05.07.03.02 followed by the
                ' year.
                _hoadonID = "HD." & If(Hour(Now).ToString.Length >= 2, Hour(Now).ToString, "0" & Hour(Now).ToString) & "." & If(Minute(Now).ToString.Length >= 2, Minute(Now).ToString, "0" & Minute(Now).ToString) & "." & If(Second(Now).ToString.Length >= 2, Second(Now).ToString, "0" & Second(Now).ToString) & "." & If(System.DateTime.Today.Day.ToString.Length >= 2, System.DateTime.Today.Day.ToString, "0" & System.DateTime.Today.Day.ToString) & "." & If(System.DateTime.Today.Month.ToString.Length >= 2, System.DateTime.Today.Month.ToString, "0" & System.DateTime.Today.Month.ToString) & "." & (System.DateTime.Today.Year).ToString
            End If

            If _nguoiban = "" Then _nguoiban = My.Forms.Fenvaza.userx
            _done = 1

            new_row("ngayban") = _ngayban
            new_row("hoadonID") = _hoadonID
            new_row("nguoiban") = _nguoiban
            new_row("done") = _done
            ' Keeps the database stock as it was when the line was added.
            new_row("soluongX") = r("soluong")

            ' Disc entries are addressed by row position (see DoiThuoc and DGV_CellContentClick),
            ' so the new line is registered with it.
            If Not Disc Is Nothing Then
                Disc.AddNew()
            End If

            ' Scrolls so the newly added last row is visible.
            If DGV.RowCount > 0 Then DGV.FirstDisplayedScrollingRowIndex = DGV.RowCount - 1
        End If

        txtNhapThuoc.Focus()
        txtNhapThuoc.SelectionLength = txtNhapThuoc.Text.Length

    End Sub

    ''' <summary>
    ''' Adds one prescription line of slx units. The caller must first run GetInfoThuoc(True, code,
    ''' indx) so r and the Tag describe this item. Failures go to e(indx) and the FDonThuoc "fail"
    ''' control, and success shows its "ok" control.
    ''' </summary>
    Friend Sub cmdNhap_fromDon(ByVal slx As Long, ByVal indx As Integer)

        ' Reads the expiry flag from the default FBanLe instance, where GetInfoThuoc wrote it.
        If My.Forms.Fenvaza.FBanLe.lstTimKiem.Tag.ToString = "ex" Then
            e(indx) = indx & ". " & My.Forms.Fenvaza.FDonThuoc.Controls("thuoc" & indx - 1).Text & " --> " & "Hết hạn"
            My.Forms.Fenvaza.FDonThuoc.Controls("fail" & indx - 1).Visible = True
            Exit Sub
        End If
        Dim switch As SwitchCol = New SwitchCol(tableBanLe, 0)

        If switch.IndexOf(r("mathuoc").ToString()) < 0 Then
            r("tempx") = r("soluong")
        End If


        ' Zero stock leaves tempx at 0, so any positive slx fails here with the "not enough
        ' quantity" message.
        If slx > CLng(r("tempx")) Then
            e(indx) = indx & ". " & My.Forms.Fenvaza.FDonThuoc.Controls("thuoc" & indx - 1).Text & " --> " & "Không đủ số lượng bán"
            My.Forms.Fenvaza.FDonThuoc.Controls("fail" & indx - 1).Visible = True
            Exit Sub

        End If

        Dim new_row As DataRow
        Dim c, f As Long

        new_row = tableBanLe.NewRow

        new_row("mathuoc") = r("mathuoc")
        new_row("ten_hluong") = r("ten_hluong")
        new_row("slban") = slx
        new_row("donvi") = r("donvi")
        new_row("solo") = r("solo")
        r("tempx") = CLng(r("tempx")) - slx
        new_row("soluong") = r("tempx")
        new_row("dongia") = CLng(r("dongia"))
        tableBanLe.Rows.Add(new_row)
        new_row("ghichu") = ""
        f = slx
        c = CLng(r("dongia"))
        new_row("thanhtien_thuc") = f * c
        tongTien = tongTien + (f * c)
        HienTongTien()
        c = CLng(r("giagoc"))
        new_row("tienvon") = f * c

        ' Prescription lines always take the picker value as the sale time.
        _ngayban = datePicker.Value


        If _hoadonID = "" Then
            ' This ID has no zero padding: 9:05:07 on the 3rd of February gives HD.9.5.7.3.2
            ' followed by the year.
            _hoadonID = "HD." & (Hour(Now)).ToString & "." & (Minute(Now)).ToString & "." & (Second(Now)).ToString & "." & (System.DateTime.Today.Day()).ToString & "." & (System.DateTime.Today.Month()).ToString & "." & (System.DateTime.Today.Year).ToString
        End If

        If _nguoiban = "" Then _nguoiban = My.Forms.Fenvaza.userx
        _done = 1

        new_row("ngayban") = _ngayban
        new_row("hoadonID") = _hoadonID
        new_row("nguoiban") = _nguoiban
        new_row("done") = _done
        new_row("soluongX") = r("soluong")

        If My.Forms.Fenvaza.FBanLe.DGV.RowCount > 0 Then My.Forms.Fenvaza.FBanLe.DGV.FirstDisplayedScrollingRowIndex = DGV.RowCount - 1

        My.Forms.Fenvaza.FDonThuoc.Controls("ok" & indx - 1).Visible = True

    End Sub

    ''' <summary>
    ''' Reloads the history grid for the picker's date, with the same filter as FormLoad2 but
    ''' ordered by ngayban only, and rebinds DGV to it.
    ''' </summary>
    Private Sub TongBanTrongNgay()

        If Not dtSet.Tables("QRthuoc_ban") Is Nothing Then
            dtSet.Tables("QRthuoc_ban").Clear()
        End If
        If db.typeDB = "mysql" Then


            cmd2.CommandText = "SELECT " & dsthuoc_ban & ".mathuoc, " & dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".donvi, " & dsthuoc_kho & ".soluong," & dsthuoc_kho & ".solo, " & dsthuoc_ban & ".slban, " & dsthuoc_ban & ".ghichu, " & dsthuoc_ban & ".hoadonID, " & dsthuoc_ban & ".thanhtien_thuc, " & dsthuoc_kho & ".dongia FROM " & dsthuoc_kho & " INNER JOIN " & dsthuoc_ban & " ON " & dsthuoc_kho & ".mathuoc = " & dsthuoc_ban & ".mathuoc WHERE (" & dsthuoc_ban & ".slban > 0) And (date(" & dsthuoc_ban & ".ngayban) = '" & Format(datePicker.Value, "yyyy-MM-dd") & "') And (" & dsthuoc_ban & ".done = 1) And (" & dsthuoc_ban & ".nguoiban='" & SqlText(My.Forms.Fenvaza.userx) & "') ORDER BY " & dsthuoc_ban & ".ngayban;"

        ElseIf db.typeDB = "oledb" Then
            cmd2.CommandText = "SELECT " & dsthuoc_ban & ".mathuoc, " & dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".donvi, " & dsthuoc_kho & ".soluong," & dsthuoc_kho & ".solo, " & dsthuoc_ban & ".slban, " & dsthuoc_ban & ".ghichu, " & dsthuoc_ban & ".hoadonID, " & dsthuoc_ban & ".thanhtien_thuc, " & dsthuoc_kho & ".dongia FROM " & dsthuoc_kho & " INNER JOIN " & dsthuoc_ban & " ON " & dsthuoc_kho & ".mathuoc = " & dsthuoc_ban & ".mathuoc WHERE (" & dsthuoc_ban & ".slban > 0) And (datevalue(" & dsthuoc_ban & ".ngayban) = #" & Format(datePicker.Value, "yyyy-MM-dd") & "#) And (" & dsthuoc_ban & ".done = 1) And (" & dsthuoc_ban & ".nguoiban='" & SqlText(My.Forms.Fenvaza.userx) & "') ORDER BY " & dsthuoc_ban & ".ngayban;"
        End If
        Dim ld As Loading = New Loading
        ld.Command = "load_trong_ngay"
        ld.RunLoadModal()

        If Me.catchException Then Exit Sub

        DGV.DataSource = dtSet.Tables("QRthuoc_ban")
    End Sub
    ''' <summary>
    ''' The fill run for the load_trong_ngay command. Errors are reported through Loading.runErr
    ''' like the other loads.
    ''' </summary>
    Friend Sub commisionTongTrongNgay()
        Try
            adapter2.Fill(dtSet, "QRthuoc_ban")
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub
    Private Sub btnTrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrade.Click
        ' With a trade open, the button completes it: any lines are saved, then the per-sale state
        ' is reset and the history is shown again.
        If trade = True Then

            If tableBanLe.Rows.Count = 0 Then

            Else


                ' An empty sale skips saving and only resets the state below.
                Dim dlg As New frmDialog("Khách hàng đã trả đủ tiền, muốn hoàn thành giao dịch?", True)
                If frmDialog.ynValue = False Then Exit Sub
                If Not CheckConnect() Then Reconnect(True)
                ErrManagement.Err = ""

                Dim i, dong As Integer
                dong = tableBanLe.Rows.Count
                ' Each line becomes a ThuocBan carrying the buyer name. doSaving returns how many
                ' were written.
                ReDim Saving.medicine(0 To dong)
                For i = 0 To dong - 1
                    txtNguoimua.Text = txtNguoimua.Text.Trim()
                    ' Cut to 30 characters, the width commissionLoad1 gives the nguoimua column.
                    If txtNguoimua.Text.Length > 30 Then
                        txtNguoimua.Text = txtNguoimua.Text.Substring(0, 30)
                    End If
                    Saving.medicine(i) = New ThuocBan(tableBanLe.Rows(i), txtNguoimua.Text.Trim)
                Next
                Dim saver = New Saving
                Dim nsaving As Integer = saver.doSaving()

                If nsaving = dong Then
                    tableBanLe.Clear()
                    txtInfo.Text = ""
                    tongTien = 0
                    HienTongTien()
                Else
                    ' A recorded error means the save stopped partway. The first nsaving rows
                    ' count as saved and are removed from the top, and the rest are marked "**"
                    ' for a retry.
                    If Not ErrManagement.Err = "" Then
                        MessageBox.Show("!!! Lỗi gián đoạn dữ liệu. Còn " & (dong - nsaving).ToString() & " dòng dữ liệu chưa nhập được" & vbNewLine & "Nguyên do: khả năng do kết nối mạng bị gián đoạn" & vbNewLine & "Hãy thử click nút 'Hoàn thành' lần nữa để hoàn thành giao dịch" & vbNewLine & "------------------" & vbNewLine & ErrManagement.Err, "Báo lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Dim r1 As DataRow
                        For j As Integer = 0 To nsaving - 1
                            tableBanLe.Rows.RemoveAt(0)
                        Next

                        For Each r1 In tableBanLe.Rows
                            ' Replace first so a repeated failure still leaves a single "**"
                            ' marker.
                            r1("ghichu") = r1("ghichu").ToString().Replace("**", "") & "**"
                        Next
                        ' Hides every editing control so only the completion button remains.
                        ' Return keeps the trade open for another attempt.
                        cmdNhap.Visible = False
                        GroupBox1.Visible = False
                        lbGiamgia.Visible = False
                        lbGiamgia2.Visible = False
                        lbNguoimua.Visible = False
                        txtNguoimua.Visible = False
                        chkHienten.Visible = False
                        txtGiamgia.Visible = False
                        cmdGiamgia.Visible = False
                        PrintButton.Visible = False

                        If Not DGV.Columns("ggia2") Is Nothing Then DGV.Columns("ggia2").Visible = False
                        loiNhap = True
                        DGV.BackgroundColor = Color.Pink
                        Return
                    Else
                        ' With no error recorded, the missing lines were refused for stock. They
                        ' are marked, the sale is closed as partly done, and the table is cleared.
                        For Each r1 As DataRow In tableBanLe.Rows
                            r1("ghichu") = r1("ghichu").ToString().Replace("**", "") & "<Không đủ số lượng>"
                        Next

                        MsgBox("Những dòng chưa nhập được ở trên vì số lượng không đủ " & vbNewLine & "Do người dùng khác cũng đã bán cùng lúc làm giảm số lượng thực tế" & vbNewLine & "Giao dịch đã hoàn thành một phần.")
                        tableBanLe.Clear()
                        txtInfo.Text = ""
                        tongTien = 0
                        HienTongTien()
                    End If
                End If


            End If

            ' Ends the sale. The invoice ID is cleared so the next sale builds a new one, and Disc
            ' is dropped.
            _ngayban = Nothing
            _hoadonID = ""
            txtNguoimua.Text = ""
            trade = False
            btnTrade.Text = "Giao dịch"
            loiNhap = False
            DGV.BackgroundColor = Color.White
            If Not DGV.Columns("ggia2") Is Nothing Then DGV.Columns("ggia2").Visible = False
            SwitchGiaoDich("off")

            If Not Disc Is Nothing Then Disc = Nothing
            If Not DGV.Columns("ggia") Is Nothing Then DGV.Columns("ggia").Visible = False
            TongBanTrongNgay()
            If DGV.RowCount > 1 Then DGV.FirstDisplayedScrollingRowIndex = DGV.RowCount - 1
            ' Only affects Timer3's next run; Timer3 is enabled solely from FormLoad2.
            Timer3.Interval = 100
            Return
        End If

        ' For modex values 5 through 9 the sale date is forced to now.
        If (My.Forms.Fenvaza.modex >= 5) And (My.Forms.Fenvaza.modex < 10) Then
            datePicker.Value = Now

        End If

        ' A back-dated sale needs confirmation. frmDialog.inow lets the user switch to today
        ' instead.
        If CDate(datePicker.Value.Date) <> CDate(Now.Date) Then
            Dim f As frmDialog = New frmDialog("Lưu ý, ngày đang nhập giao dịch không phải là ngày hiện tại", 1)
            If Not frmDialog.ynValue Then Exit Sub
            If frmDialog.inow Then datePicker.Value = Now
        End If

        ' Starts a sale: the grid switches from history to an empty tableBanLe, with the delete
        ' buttons shown.
        tableBanLe.Clear()
        DGV.DataSource = tableBanLe
        DGV.Columns("ggia").Visible = True

        trade = True
        btnTrade.Text = "Hoàn thành"
        SwitchGiaoDich("on")
        txtNhapThuoc.Focus()
        ' In per-line discount mode the "-" column is shown as well.
        If lbGiamgia2.Checked Then
            If Not DGV.Columns("ggia2") Is Nothing Then DGV.Columns("ggia2").Visible = True
        End If

    End Sub
    ''' <summary>
    ''' "on" shows the sale controls, and any other value hides them, as "off" does. The date picker
    ''' is disabled during a sale so all lines keep one date.
    ''' </summary>
    Private Sub SwitchGiaoDich(ByVal str As String)
        Dim b As Boolean

        If str = "on" Then
            b = True
        ElseIf str = "off" Then
            b = False
        End If

        PrintButton.Visible = b
        txtSoluong.Visible = b
        lbSoluong.Visible = b
        cmdNhap.Visible = b
        datePicker.Enabled = Not b
        GroupBox1.Visible = b
        lbHintGiaodich.Visible = b
        btnXemtheodon.Visible = Not b
        txtGiamgia.Text = ""
        lbGiamgia.Visible = b
        lbGiamgia2.Visible = b
        txtGiamgia.Visible = b
        cmdGiamgia.Visible = b
        lbNguoimua.Visible = b
        txtNguoimua.Visible = b
        chkHienten.Visible = b
        btnKhachHang.Visible = b


    End Sub

    Private Sub txtNhapThuoc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNhapThuoc.Validating
        ' Leaving the search box commits the list text and refreshes the info panel and r.
        If lstTimKiem.SelectedIndex > -1 Then txtNhapThuoc.Text = lstTimKiem.Text
        GetInfoThuoc()
    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick
        Dim colname As String = DGV.Columns(e.ColumnIndex).Name

        ' Deleting a line returns its quantity to working stock and removes its total from
        ' tongTien.
        If colname = "ggia" Then
            r = dtSet.Tables("ListThuoc").Rows.Find(tableBanLe.Rows(e.RowIndex)("mathuoc"))
            If r IsNot Nothing Then
                r("tempx") = CLng(r("tempx")) + CLng(tableBanLe.Rows(e.RowIndex)("slban"))
            End If

            tongTien = tongTien - CLng(tableBanLe.Rows(e.RowIndex)("thanhtien_thuc"))
            ' Rows here are newly added, so Delete removes them outright and later rows move up
            ' one index. That is why Disc is told which index went.
            tableBanLe.Rows(e.RowIndex).Delete()
            If Not Disc Is Nothing Then
                Disc.RemoveHang(e.RowIndex)
                ' In whole-invoice discount mode, the box shows the discount left after the
                ' removal.
                If lbGiamgia.Checked Then txtGiamgia.Text = Disc.TotalDis.ToString
            End If
            HienTongTien()
        End If

        If colname = "ggia2" Then
            ' Places the GiamGia popup beside the clicked row, assuming 22-pixel rows and a
            ' 30-pixel header offset. Row 5 with row 2 first on screen gives y = 66.
            Dim h As Integer = DGV.FirstDisplayedScrollingRowIndex()
            Dim y As Integer = (e.RowIndex - h) * 22
            Dim top As Integer = Me.Top + DGV.Top + 30 + y
            Dim left As Integer = Me.Left + DGV.Left + DGV.Width - 142

            Dim d As GiamGia = New GiamGia(top, left, e.RowIndex)
        End If

    End Sub

    Private Sub DGV_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.CellMouseDown
        ' Right-click edits work only during a normal sale, not after a failed save.
        If trade = False Or loiNhap = True Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim colname As String = DGV.Columns(e.ColumnIndex).Name

            If (e.RowIndex = -1) Then Exit Sub

            ' A right-click on the name opens a drug swap, and one on the quantity opens a
            ' quantity change. Header clicks are ignored.
            If (colname = "ten_hluong") Then
                If (e.ColumnIndex <> -1) And (e.RowIndex <> -1) Then
                    DGV.ClearSelection()
                    DGV.CurrentCell = DGV(e.ColumnIndex, e.RowIndex)
                End If
                frm = New frmChangeDrug(e.RowIndex)
            End If

            If (colname = "slban") Then
                If (e.ColumnIndex <> -1) And (e.RowIndex <> -1) Then
                    DGV.ClearSelection()
                    DGV.CurrentCell = DGV(e.ColumnIndex, e.RowIndex)
                End If

                frmSL = New frmChangeSL(e.RowIndex)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Replaces the drug of line ind with the one picked in frm. The old item's tempx gets the line
    ''' quantity back before the new item's stock is checked. When the code stays the same, the
    ''' check therefore sees its own quantity returned.
    ''' </summary>
    Friend Sub DoiThuoc(ByVal ind As Integer)
        Dim _mathuocNew As String = frm.changeList.SelectedValue.ToString
        Dim rNew As DataRow = dtSet.Tables("ListThuoc").Rows.Find(_mathuocNew)


        Dim switch As SwitchCol = New SwitchCol(tableBanLe, 0)

        If switch.IndexOf(rNew("mathuoc").ToString()) < 0 Then
            rNew("tempx") = rNew("soluong")
        End If

        Dim rOld As DataRow = dtSet.Tables("ListThuoc").Rows.Find(tableBanLe.Rows(ind)("mathuoc"))
        rOld("tempx") = CLng(rOld("tempx")) + CLng(tableBanLe.Rows(ind)("slban"))

        ' Too little new stock does not block the swap; the quantity drops to 0 instead. A line of
        ' 5 against tempx 3 ends at 0 with a total of 0.
        If CLng(tableBanLe.Rows(ind)("slban")) > CLng(rNew("tempx")) Then
            tableBanLe.Rows(ind)("slban") = 0
        End If
        tongTien = tongTien - CLng(tableBanLe.Rows(ind)("thanhtien_thuc"))
        rNew("tempx") = CLng(rNew("tempx")) - CLng(tableBanLe.Rows(ind)("slban"))

        tableBanLe.Rows(ind)("mathuoc") = rNew("mathuoc")
        tableBanLe.Rows(ind)("ten_hluong") = rNew("ten_hluong")
        tableBanLe.Rows(ind)("donvi") = rNew("donvi")
        tableBanLe.Rows(ind)("soluong") = rNew("tempx")
        tableBanLe.Rows(ind)("dongia") = CLng(rNew("dongia"))
        tableBanLe.Rows(ind)("solo") = rNew("solo")


        Dim a, b, c As Long
        a = CLng(tableBanLe.Rows(ind)("slban"))
        c = CLng(rNew("dongia"))
        tableBanLe.Rows(ind)("thanhtien_thuc") = a * c
        b = CLng(rNew("giagoc"))
        tableBanLe.Rows(ind)("tienvon") = a * b

        If Not Disc Is Nothing Then
            ' An existing line discount is kept only if it is below the new total. A 5,000
            ' discount on 20,000 gives 15,000; on 4,000 the discount and its note are cleared.
            If Disc(ind) > 0 Then
                Dim da As Long = CLng(tableBanLe.Rows(ind)("thanhtien_thuc"))
                If da > Disc(ind) Then
                    tableBanLe.Rows(ind)("thanhtien_thuc") = da - Disc(ind)
                Else
                    Disc(ind) = 0
                    tableBanLe.Rows(ind)("ghichu") = ""
                End If
            End If
        End If

        tongTien = tongTien + CLng(tableBanLe.Rows(ind)("thanhtien_thuc"))

        HienTongTien()


    End Sub

    ''' <summary>
    ''' Sets line ind to the quantity typed in frmSL. The limit is the line's current quantity plus
    ''' tempx, so tempx 2 with a line of 3 allows up to 5.
    ''' </summary>
    Friend Sub DoiSo(ByVal ind As Integer)

        Dim rOld As DataRow = dtSet.Tables("ListThuoc").Rows.Find(tableBanLe.Rows(ind)("mathuoc"))

        If CLng(frmSL.changeSL.Text) > CLng(rOld("tempx")) + CLng(tableBanLe.Rows(ind)("slban")) Then
            frmSL.Close()
            Dim di As frmDialog = New frmDialog("Số lượng không đủ để bán")
            Exit Sub
        End If

        rOld("tempx") = CLng(rOld("tempx")) + CLng(tableBanLe.Rows(ind)("slban"))
        tongTien = tongTien - CLng(tableBanLe.Rows(ind)("thanhtien_thuc"))
        Dim c As Long = CLng(tableBanLe.Rows(ind)("dongia"))

        ' Assigns the text directly; the Decimal column converts it.
        tableBanLe.Rows(ind)("slban") = frmSL.changeSL.Text
        rOld("tempx") = CLng(rOld("tempx")) - CLng(tableBanLe.Rows(ind)("slban"))
        tableBanLe.Rows(ind)("soluong") = rOld("tempx")
        Dim a As Long = CLng(frmSL.changeSL.Text)
        tableBanLe.Rows(ind)("thanhtien_thuc") = a * c
        c = CLng(rOld("giagoc"))
        tableBanLe.Rows(ind)("tienvon") = a * c   'giá vốn mỗi trên thuốc là nhân đối với đơn giá gốc của thuốc

        ' Re-applies any line discount the same way DoiThuoc does.
        If Not Disc Is Nothing Then
            If Disc(ind) > 0 Then
                Dim da As Long = CLng(tableBanLe.Rows(ind)("thanhtien_thuc"))
                If da > Disc(ind) Then
                    tableBanLe.Rows(ind)("thanhtien_thuc") = da - Disc(ind)
                Else
                    Disc(ind) = 0
                    tableBanLe.Rows(ind)("ghichu") = ""
                End If
            End If
        End If

        tongTien = tongTien + CLng(tableBanLe.Rows(ind)("thanhtien_thuc"))
        HienTongTien()


    End Sub

    ''' <summary>
    ''' Shows tongTien with thousand separators and a currency suffix, and centres the label in
    ''' GroupBox1. A 300-pixel box with a 120-pixel label puts it at Left 90.
    ''' </summary>
    Friend Sub HienTongTien()
        If tongTien = 0 Then
            lbTongTien.Text = "0"
        Else
            lbTongTien.Text = Format(tongTien, "N0") & " đ"
        End If

        Dim nn As Integer = lbTongTien.Width / 2
        Dim mm As Integer = GroupBox1.Width / 2

        lbTongTien.Left = mm - nn
    End Sub

    Private Sub cmdGiamgia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGiamgia.Click
        GiamGia()
    End Sub
    ''' <summary>
    ''' Spreads a whole-invoice discount of gx down the lines from the top, each line absorbing up
    ''' to its own total. An existing discount is undone first, so the entered value replaces it
    ''' rather than adding to it. Lines of 30,000 and 50,000 with gx 40,000 give Disc(0) = 30,000
    ''' with that line at 0, and Disc(1) = 10,000 with that line at 40,000.
    ''' </summary>
    Private Sub GiamGia()

        Dim gx As Long
        Dim tientruocgiam As Long
        Dim boQuaKiemTra As Boolean = False


        If Not Disc Is Nothing Then
            ' Clearing the box while a discount exists means remove it: gx is 0 and the checks are
            ' skipped.
            If (Disc.TotalDis > 0) And (txtGiamgia.Text.Trim = "") Then
                gx = 0
                boQuaKiemTra = True
            Else
                Try
                    gx = CLng(txtGiamgia.Text)
                Catch
                    ' Unparsable input puts back the current total discount, or empties the box.
                    If Disc.TotalDis > 0 Then
                        txtGiamgia.Text = Disc.TotalDis.ToString  'Giá giảm chính là giá đã giảm, nếu giảm lần nữa trong giao dịch thì lấy tổng số giá đã giảm lúc trước
                    Else
                        txtGiamgia.Text = ""
                    End If

                    Exit Sub
                End Try

            End If

        Else
            Try
                gx = CLng(txtGiamgia.Text)
            Catch
                txtGiamgia.Text = ""
                Exit Sub
            End Try
        End If

        If Not boQuaKiemTra Then
            If tableBanLe.Rows.Count = 0 Then
                Dim f As frmDialog = New frmDialog("Chưa có mặt hàng nào đang giao dịch để có thể giảm giá")
                Exit Sub
            End If

            If Not Disc Is Nothing Then
                ' The cap is the undiscounted total, so a re-entered discount can be as large as
                ' the whole invoice.
                tientruocgiam = tongTien + Disc.TotalDis
            Else
                tientruocgiam = tongTien
            End If


            If gx > tientruocgiam Then
                Dim f As frmDialog = New frmDialog("Không thể giảm giá quá số tiền phải trả")
                Exit Sub

            End If
        End If

        If Disc Is Nothing Then
            Disc = New Discount(tableBanLe.Rows.Count)
        Else
            ' Undoes the previous discount. Line totals are rebuilt from quantity × price and
            ' notes are cleared, which also drops any per-line discounts.
            tongTien = tongTien + Disc.TotalDis  'Tính lại thành tiền cũ để giảm tiếp
            Dim r1 As DataRow
            For Each r1 In tableBanLe.Rows
                r1("thanhtien_thuc") = CLng(r1("slban")) * CLng(r1("dongia"))
                r1("ghichu") = ""
            Next
            Disc = New Discount(tableBanLe.Rows.Count)
        End If


        Dim t As Long
        Dim i As Integer = 0

        t = gx
        If t <> 0 Then

            Dim q As Long
            Dim rdis As DataRow

            For Each rdis In tableBanLe.Rows

                q = CLng(rdis("thanhtien_thuc")) - t
                ' The first line that can absorb the rest takes it, and the loop ends there.
                If q >= 0 Then
                    rdis("thanhtien_thuc") = q
                    rdis("ghichu") = "Giảm " & t & " đ" & rdis("ghichu").ToString
                    Disc(i) = t
                    Exit For
                Else
                    rdis("ghichu") = "Giảm " & rdis("thanhtien_thuc").ToString & " đ" & rdis("ghichu").ToString
                    Disc(i) = CLng(rdis("thanhtien_thuc"))
                    t = t - CLng(rdis("thanhtien_thuc"))
                    rdis("thanhtien_thuc") = 0

                End If
                i = i + 1
            Next
            ' tongTien falls by the total recorded in the new Disc.
            tongTien = tongTien - Disc.TotalDis
        End If
        HienTongTien()
    End Sub

    Private Sub txtGiamgia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGiamgia.KeyDown
        If e.KeyCode = Keys.Return Then
            GiamGia()
            e.Handled = True : e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub ckNoExp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckNoExp.CheckedChanged, ckNoEmp.CheckedChanged
        ' Both checkboxes share this handler. Dates use the DataView #yyyy-MM-dd# literal, and
        ' handung > today excludes items expiring today.
        If ckNoEmp.Checked = True And ckNoExp.Checked = True Then
            rowFilterString = "soluong>0 and handung>#" & Format(System.DateTime.Today, "yyyy-MM-dd") & "#"
        ElseIf ckNoEmp.Checked = True And ckNoExp.Checked = False Then
            rowFilterString = "soluong>0"
        ElseIf ckNoEmp.Checked = False And ckNoExp.Checked = True Then
            rowFilterString = "handung>#" & Format(System.DateTime.Today, "yyyy-MM-dd") & "#"
        ElseIf ckNoEmp.Checked = False And ckNoExp.Checked = False Then
            rowFilterString = ""
        End If
        ' Clearing the box raises TextChanged, which applies the new filter. If the box was
        ' already empty, the filter applies on the next keystroke.
        txtNhapThuoc.Text = ""
        txtNhapThuoc.Focus()

    End Sub

    Private Sub datePicker_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datePicker.CloseUp
        ' During a sale the grid shows invoice lines, so the history is not reloaded.
        If trade Then Return
        TongBanTrongNgay()
    End Sub

    Private Sub datePicker_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles datePicker.KeyDown
        ' The picker is disabled during a sale, so this reload only runs outside one.
        If e.KeyCode = Keys.Return Then
            TongBanTrongNgay()
            e.Handled = True : e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub btnXemtheodon_Click(sender As System.Object, e As System.EventArgs) Handles btnXemtheodon.Click
        My.Forms.XemTheoDon.Show()
    End Sub

    Private Sub frmBanLe_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Shared fields outlive the form, so the sale state is reset here.
        My.Forms.Fenvaza.bBanle = False
        tableBanLe.Clear()
        tongTien = 0
        _ngayban = Nothing
        _hoadonID = ""
        _nguoiban = ""
        _done = 0
        _soluongX = 0
        db.ckNoEmp_set = Me.ckNoEmp.Checked
        db.ckNoExp_set = Me.ckNoExp.Checked

        ' Saves the checkbox choices and db.choose by overwriting config.bin with the serialized
        ' db.
        Dim stream = New IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)

        Dim formatter As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        formatter.Serialize(stream, db)
        stream.Close()

    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' Without a paper setup, the printer settings open and nothing prints.
        If db.PrintCfg.paperSet = False Then
            My.Forms.PrinterSetting.ShowDialog()
            Return
        End If
        If tableBanLe.Rows.Count = 0 Then
            Dim f As frmDialog = New frmDialog("Chưa có thuốc/vật tư nào được nhập vào")
            Exit Sub
        End If

        Dim report As New LocalReport()
        ' The data source name must match the dataset used inside the embedded RDLC templates.
        report.DataSources.Add(New ReportDataSource("dtsHoaDon_HoaDon", tableBanLe))


        ' A paperType outside these four leaves no template selected.
        Select Case db.PrintCfg.paperType
            Case "A5"
                report.ReportEmbeddedResource = "Fenvaza.HoaDonA5.rdlc"
            Case "K80"
                report.ReportEmbeddedResource = "Fenvaza.HoaDonK80.rdlc"
            Case "K75"
                report.ReportEmbeddedResource = "Fenvaza.HoaDonK75.rdlc"
            Case "K57"
                report.ReportEmbeddedResource = "Fenvaza.HoaDonK57.rdlc"

        End Select

        Dim plist As New System.Collections.Generic.List(Of ReportParameter)
        Dim p As ReportParameter

        p = New ReportParameter("nguoi_ban", My.Forms.Fenvaza.allias)
        plist.Add(p)
        p = New ReportParameter("nguoi_mua", txtNguoimua.Text.Trim)
        plist.Add(p)
        p = New ReportParameter("checkShow", chkHienten.Checked.ToString)
        plist.Add(p)

        p = New ReportParameter("tencuahang", db.tenCuaHang)
        plist.Add(p)
        p = New ReportParameter("diachicuahang", db.diaChiCuaHang)
        plist.Add(p)
        p = New ReportParameter("sodienthoai", "SĐT: " & db.dtLienHe)
        plist.Add(p)

        p = New ReportParameter("hoadonID", _hoadonID)
        plist.Add(p)

        Try

            report.SetParameters(plist)
            ' A5 invoices go to an A4 sheet. Thermal sizes pass the configured width and height.
            If db.PrintCfg.paperType = "A5" Then
                print_microsoft_report(report, "A4", False, db.PrintCfg.nameOfPrinter)
            Else
                print_microsoft_report(report, db.PrintCfg.paperWidth, db.PrintCfg.paperHeight, False, db.PrintCfg.nameOfPrinter)
            End If
        Catch ex As Exception
            ' Only errors whose message contains "An error occurred" open AskReportViewer; other
            ' exceptions end the print with no message.
            If ex.Message.IndexOf("An error occurred") > -1 Then
                My.Forms.AskReportViewer.ShowDialog()
            End If
        End Try

    End Sub

    Private Sub txtNguoimua_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNguoimua.TextChanged
        ' A non-blank buyer name turns on showing the name on the invoice, and blanking it turns
        ' that off.
        If txtNguoimua.Text.Trim <> "" Then
            chkHienten.Checked = True
        Else
            chkHienten.Checked = False
        End If
    End Sub

    Private Sub frmBanLe_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the whole application is quitting, no confirmation is asked.
        If My.Forms.Fenvaza.quite Then Return
        If trade Then
            Dim f As frmDialog = New frmDialog("Chưa hoàn thành giao dịch, bạn vẫn muốn đóng cửa sổ?", True)
            If Not frmDialog.ynValue Then e.Cancel = True
        End If
    End Sub

    Private Sub txtNhapThuoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNhapThuoc.Click
        txtNhapThuoc.SelectAll()
    End Sub

    Private Sub lbGiamgia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbGiamgia.CheckedChanged
        ' Checked selects whole-invoice discount mode and hides the per-line column. Unchecked
        ' selects per-line mode and makes sure Disc exists for the current rows.
        If lbGiamgia.Checked Then
            txtGiamgia.Enabled = True
            cmdGiamgia.Enabled = True
            If Not DGV.Columns("ggia2") Is Nothing Then DGV.Columns("ggia2").Visible = False
            If Not Disc Is Nothing Then
                If (Disc.TotalDis > 0) Then
                    txtGiamgia.Text = Disc.TotalDis.ToString
                End If
            End If

        Else
            txtGiamgia.Enabled = False
            cmdGiamgia.Enabled = False
            txtGiamgia.Text = ""

            If Not DGV.Columns("ggia2") Is Nothing Then DGV.Columns("ggia2").Visible = True
            If Disc Is Nothing Then Disc = New Discount(tableBanLe.Rows.Count)
        End If
    End Sub

    Private Sub txtNguoimua_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNguoimua.Validating
        ' The buyer name is passed through ExExcel.TextFilter when the box loses focus.
        txtNguoimua.Text = ExExcel.TextFilter(txtNguoimua)
    End Sub
    Private Sub SmallSolution()
        Dim n As New Font(Me.Font.FontFamily, 9)
        Me.Font = n
        ' Fits the layout to a width of 1020. For example, a form 1200 wide gives dif = -184,
        ' which narrows the grid and shifts the right-hand controls left by that amount.
        Dim dif As Integer = 1016 - Me.Width
        DGV.Width = DGV.Width + dif
        GroupBox1.Left = GroupBox1.Left + dif
        btnTrade.Left = btnTrade.Left + dif
        lbGiamgia.Left = lbGiamgia.Left + dif
        txtGiamgia.Left = txtGiamgia.Left + dif
        cmdGiamgia.Left = cmdGiamgia.Left + dif
        lbGiamgia2.Left = lbGiamgia2.Left + dif
        lbNguoimua.Left = lbNguoimua.Left + dif
        txtNguoimua.Left = txtNguoimua.Left + dif
        chkHienten.Left = chkHienten.Left + dif
        datePicker.Width = 103

        MaximizeBox = True
        Me.Width = 1020

    End Sub

    Private Sub rdbMa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbMa.CheckedChanged

        ' ValueMember stays mathuoc in both modes, so the lookups in GetInfoThuoc keep the same
        ' key. db.choose is written to config.bin on close.
        If Me.rdbMa.Checked Then
            lstTimKiem.DisplayMember = "mathuoc"
            lstTimKiem.ValueMember = "mathuoc"
            Me.Label3.Text = Me.Label3.Text.Replace("Tên", "Mã")
            db.choose = "code"
        Else
            lstTimKiem.DisplayMember = "ten_hluong"
            lstTimKiem.ValueMember = "mathuoc"
            Me.Label3.Text = Me.Label3.Text.Replace("Mã", "Tên")
            db.choose = "name"
        End If

    End Sub

    Private Sub btnKhachHang_Click(sender As System.Object, e As System.EventArgs) Handles btnKhachHang.Click
        ' Loads the customer list before TimKhachHang opens.
        Dim ld As Loading = New Loading
        ld.Command = "load_ds_khach"
        ld.RunLoadModal()
        If Me.catchException Then Exit Sub

        frmKhachhang = New TimKhachHang
    End Sub

    Private Sub txtSoluong_Enter(sender As System.Object, e As System.EventArgs) Handles txtSoluong.Enter
        txtSoluong.SelectAll()
    End Sub

    Private Sub lstTimKiem_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lstTimKiem.MouseDoubleClick
        ' A double-click adds the item with quantity 1 when the quantity box is non-numeric or
        ' zero.
        If Not IsNumeric(txtSoluong.Text) Then
            txtSoluong.Text = "1"
        End If
        If CLng(txtSoluong.Text) = 0 Then
            txtSoluong.Text = "1"
        End If
        ClickNhap()
    End Sub

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        Dim f As Integer = lstTimKiem.SelectedIndex
        Dim ld As Loading = New Loading
        ld.Command = "load_listThuoc_thucong"
        ld.RunLoadModal()
        If Me.catchException Then Exit Sub
        ' Keeps the old selection position, clamped to the new list. Index 40 with 30 items
        ' becomes 29, and an empty list gives -1.
        If f > lstTimKiem.Items.Count - 1 Then f = lstTimKiem.Items.Count - 1
        lstTimKiem.SelectedIndex = f
        ' Stock was reloaded, so the open invoice lines are checked against it.
        RefreshBanle()
    End Sub
    ''' <summary>
    ''' Re-syncs the open lines with the current ListThuoc. Lines whose code is gone or marked del
    ''' are removed with a message. Lines with a changed price are re-priced. Cost and tempx are
    ''' recomputed for every line that is kept.
    ''' </summary>
    Private Sub RefreshBanle()
        Dim row As DataRow
        Dim i As Integer = 0
        ' Working stock is rebuilt from soluong, and each line's quantity is taken off below.
        For Each rb As DataRow In tableBanLe.Rows
            row = dtSet.Tables("ListThuoc").Rows.Find(rb("mathuoc").ToString)
            If row IsNot Nothing Then row("tempx") = row("soluong")
        Next
        ' i advances only when a row is kept, because RemoveAt shifts the later rows up.
        While i <= tableBanLe.Rows.Count - 1
            row = dtSet.Tables("ListThuoc").Rows.Find(tableBanLe.Rows(i)("mathuoc").ToString)
            If row Is Nothing Then
                Dim f As frmDialog = New frmDialog("Mã thuốc [" & tableBanLe.Rows(i)("mathuoc").ToString & "] đã bị người dùng khác xóa")
                ' The first change found resets tongTien to the total of the lines before it.
                ' From then on, each remaining line's total is recomputed and added back.
                If Not tinhlai_tongtien Then tongTien = TongTruoc(i)
                tinhlai_tongtien = True
                tableBanLe.Rows.RemoveAt(i)
            ElseIf row("del") IsNot DBNull.Value Then
                Dim f As frmDialog = New frmDialog("Mã thuốc [" & tableBanLe.Rows(i)("mathuoc").ToString & "] đã bị người dùng khác xóa")
                If Not tinhlai_tongtien Then tongTien = TongTruoc(i)
                tinhlai_tongtien = True
                tableBanLe.Rows.RemoveAt(i)
            Else
                If (CLng(tableBanLe.Rows(i)("dongia")) <> CLng(row("dongia"))) Or tinhlai_tongtien Then
                    If Not tinhlai_tongtien Then tongTien = TongTruoc(i)
                    tinhlai_tongtien = True
                    tableBanLe.Rows(i)("dongia") = row("dongia")
                    Dim dagiam As Integer
                    If tableBanLe.Rows(i)("ghichu").ToString <> "" Then
                        ' The discount is read back from a note such as "Giảm 5000 đ", whose
                        ' second space-separated word is the amount. A note with no second word
                        ' counts as no discount.
                        Dim giamx() As String = Split(tableBanLe.Rows(i)("ghichu").ToString)
                        If giamx.Length > 1 Then dagiam = CInt(giamx(1)) Else dagiam = 0
                    Else
                        dagiam = 0
                    End If

                    tableBanLe.Rows(i)("thanhtien_thuc") = (CLng(tableBanLe.Rows(i)("dongia")) * CInt(tableBanLe.Rows(i)("slban"))) - dagiam
                    tongTien = tongTien + CLng(tableBanLe.Rows(i)("thanhtien_thuc"))
                End If


                tableBanLe.Rows(i)("tienvon") = CLng(row("giagoc")) * CInt(tableBanLe.Rows(i)("slban"))
                ' Working stock ends as database stock minus every open line of that code.
                row("tempx") = CInt(row("tempx")) - CInt(tableBanLe.Rows(i)("slban"))
                i = i + 1
            End If
        End While
        ' The label updates only when the total was recomputed, and the flag is reset for the next
        ' call.
        If tinhlai_tongtien Then
            HienTongTien()
            tinhlai_tongtien = False
        End If

    End Sub
    ''' <summary>
    ''' Sum of thanhtien_thuc over rows 0 to n-1; n = 0 gives 0.
    ''' </summary>
    Private Function TongTruoc(ByVal n As Integer) As Long
        Dim s As Long = 0
        For k As Integer = 0 To n - 1
            s = s + CLng(tableBanLe.Rows(k)("thanhtien_thuc"))
        Next
        Return s
    End Function
    Friend Sub SubLoadThuCong()
        Try
            ' Clear keeps the schema and the mathuoc key, so Rows.Find still works after the
            ' refill.
            If Not dtSet.Tables("ListThuoc") Is Nothing Then dtSet.Tables("ListThuoc").Clear()
            adapter1.Fill(dtSet, "ListThuoc")
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
            Exit Sub
        End Try

    End Sub

    Private Sub TimerX_Tick(sender As System.Object, e As System.EventArgs) Handles TimerX.Tick
        ' Polling skips while a loader or a save is running, while the shared connection is in
        ' use, or while an earlier poll is still working.
        If Loading.meOn Or Saving.meOn Or _onlyOneConnect <> 0 Then Exit Sub
        ' tstop stays True for the whole of GetRefresh, so a tick arriving meanwhile does nothing.
        If tstop = True Then Exit Sub
        If tstop = False Then
            tstop = True

            ' The poll runs on the UI thread, so RefreshBanle can update the total label and
            ' open dialogs.
            GetRefresh()
        End If
    End Sub

    ''' <summary>
    ''' Applies change-log rows with id above underLim to ListThuoc. ADD inserts the joined stock
    ''' row, UPD overwrites a row found by mathuoc_key, and DEL removes one. RefreshBanle runs only
    ''' if at least one change was applied.
    ''' </summary>
    Private Sub GetRefresh()

        ' Waits for any other user of the shared connection to finish, then claims it until the
        ' end.
        While _onlyOneConnect <> 0

        End While
        _onlyOneConnect = 1
        cmd.CommandText = "SELECT id, act, mathuoc_key, mathuoc, ten_hluong, soluong, donvi, solo, handung, giagoc, dongia, tempx, del, ngaynhap FROM " & dsthuoc_kho_key & " LEFT JOIN " & dsthuoc_kho & " ON " & dsthuoc_kho_key & ".mathuoc_key = " & dsthuoc_kho & ".mathuoc WHERE " & dsthuoc_kho_key & ".id > " & underLim
        Dim act As String = ""
        Try

            dtreader = cmd.ExecuteReader()
            Dim rr As DataRow
            Dim se As String

            While dtreader.Read()
                ' underLim rises even for rows that are skipped below, so each log id is fetched
                ' only once.
                If underLim < CLng(dtreader("id")) Then underLim = CLng(dtreader("id"))
                se = dtreader("act").ToString()
                If se = "ADD" Then
                    ' A null joined code means the stock row no longer exists, so an ADD or UPD
                    ' has nothing to copy.
                    If dtreader("mathuoc") Is System.DBNull.Value Then
                        Continue While
                    End If

                    rr = dtSet.Tables("ListThuoc").NewRow

                    rr("mathuoc") = dtreader("mathuoc")
                    rr("ten_hluong") = dtreader("ten_hluong")
                    rr("soluong") = dtreader("soluong")
                    rr("donvi") = dtreader("donvi")
                    rr("solo") = dtreader("solo")
                    rr("handung") = dtreader("handung")
                    rr("giagoc") = dtreader("giagoc")
                    rr("dongia") = dtreader("dongia")
                    rr("tempx") = dtreader("tempx")
                    rr("del") = dtreader("del")
                    rr("ngaynhap") = dtreader("ngaynhap")

                    dtSet.Tables("ListThuoc").Rows.Add(rr)
                    act = "ADD"

                ElseIf se = "UPD" Then

                    If dtreader("mathuoc") Is System.DBNull.Value Then
                        Continue While
                    End If
                    ' Updates look up by the logged key. Codes not loaded here are ignored.
                    rr = dtSet.Tables("ListThuoc").Rows.Find(dtreader("mathuoc_key"))
                    If rr Is Nothing Then
                        Continue While
                    End If

                    rr("ten_hluong") = dtreader("ten_hluong")
                    rr("soluong") = dtreader("soluong")
                    rr("donvi") = dtreader("donvi")
                    rr("solo") = dtreader("solo")
                    rr("handung") = dtreader("handung")
                    rr("giagoc") = dtreader("giagoc")
                    rr("dongia") = dtreader("dongia")
                    rr("tempx") = dtreader("tempx")
                    rr("del") = dtreader("del")
                    rr("ngaynhap") = dtreader("ngaynhap")
                    act = "UPD"


                ElseIf se = "DEL" Then
                    rr = dtSet.Tables("ListThuoc").Rows.Find(dtreader("mathuoc_key"))

                    If rr Is Nothing Then
                        Continue While
                    End If
                    ' RemoveAt takes the row out of the table entirely rather than marking it
                    ' deleted.
                    dtSet.Tables("ListThuoc").Rows.RemoveAt(dtSet.Tables("ListThuoc").Rows.IndexOf(rr))
                    act = "DEL"

                End If
            End While

        Catch ex As Exception
        End Try

        ' Exceptions from the read are swallowed, so the reader is closed here either way.
        If Not dtreader Is Nothing Then dtreader.Close()

        ' act holds the last applied action; any value means something changed.
        If act <> "" Then
            RefreshBanle()
        End If
        ' Releases the poll guard and the connection claim.
        tstop = False
        _onlyOneConnect = 0
    End Sub


    Private Sub frmBanLe_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        ' Access never polls. On MySQL, polling pauses while the form is inactive.
        If db.typeDB = "oledb" Then Exit Sub
        If TimerX.Enabled And autoRefresh Then
            TimerX.Enabled = False
            tactive = False
        End If
    End Sub

    Private Sub frmBanLe_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If db.typeDB = "oledb" Then Exit Sub
        ' Restarts polling after the pause set in Deactivate.
        If Not tactive And autoRefresh Then
            TimerX.Enabled = True
        End If
    End Sub


End Class
