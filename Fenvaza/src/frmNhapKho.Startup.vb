' Sets up the stock-intake form and loads its medicine stock table. On load, the form adjusts its
' window, grid and field settings from the shared `db` settings. Timer1_Tick then runs the
' "load_thuoc" command through a modal Loading window, waits on the Loading flags in
' catchException, and binds the edit controls and lists to the loaded data. commissionLoadThuoc
' applies one-time schema changes, tracked in `db.fix` and saved to config.bin, then fills
' "Dsthuoc_kho". It reports errors through Loading.runErr and ErrManagement.Err instead of
' throwing. treeNhomThuoc_AfterSelect turns the selected tree node into a RowFilter on dtViewKho.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class frmNhapKho
    Inherits System.Windows.Forms.Form
    Friend Shared warn_num As Integer = 9
    ''' <summary>
    ''' Shared by every instance of the form, so its single column is added only once (see the guard
    ''' below).
    ''' </summary>
    Shared tblListNgay As New DataTable("tblNgay")
    Private Sub frmNhapKho_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ScreenRes As New Rectangle()
        ScreenRes = Screen.PrimaryScreen.WorkingArea
        ' A working area narrower than 1080 pixels makes the form 25 pixels shorter.
        If (ScreenRes.Width < 1080) Then
            Me.Height -= 25
        End If

        Me.sizeMe = Me.Size
        Me.locMe = Me.Location
        sharpMe = "normal"

        ' OverwriteChanges makes the generated UPDATE/DELETE commands match rows by key only, so a
        ' save overwrites rows even if someone else changed them meanwhile.
        cmdbuider1.ConflictOption = ConflictOption.OverwriteChanges
        cmdbuider2.ConflictOption = ConflictOption.OverwriteChanges

        If Fenvaza.modex >= 4 Then
            Me.txtNgaynhap.ReadOnly = True
            Me.newNgaynhap.ReadOnly = True
        End If

        With tblListNgay
            ' The table is shared and outlives the form, so without this check a second load would
            ' add "list_ngay" again and throw DuplicateNameException.
            If .Columns.Count = 0 Then
                Dim syncColumn As DataColumn
                syncColumn = New DataColumn("list_ngay", System.Type.GetType("System.DateTime"))
                .Columns.Add(syncColumn)
            End If
        End With

        Timer0.Enabled = True
        If db.extended Then
            ' Level 0 hides the extended columns and txtExtend; level 1 shows them and tints some
            ' headers; any other level leaves the grid as designed.
            Select Case db.level_ext
                Case 0
                    Me.dgvDSthuoc.Columns("quycach").Visible = False
                    Me.dgvDSthuoc.Columns("sodangky").Visible = False
                    Me.dgvDSthuoc.Columns("nhasanxuat").Visible = False
                    Me.dgvDSthuoc.Columns("nhacungcap").Visible = False
                    Me.txtExtend.Visible = False
                Case 1
                    ' Header BackColor only takes effect when visual styles for headers are turned
                    ' off.
                    Me.dgvDSthuoc.EnableHeadersVisualStyles = False
                    Me.dgvDSthuoc.ColumnHeadersDefaultCellStyle.BackColor = Color.WhiteSmoke
                    Me.dgvDSthuoc.RowHeadersDefaultCellStyle.BackColor = Color.WhiteSmoke
                    Me.dgvDSthuoc.Columns("quycach").Visible = True
                    Me.dgvDSthuoc.Columns("sodangky").Visible = True
                    Me.dgvDSthuoc.Columns("nhasanxuat").Visible = True
                    Me.dgvDSthuoc.Columns("nhacungcap").Visible = True
                    Dim headerGiabanle As DataGridViewColumn
                    ' These headers are picked by position (7, 14, 15, 16), so reordering the
                    ' grid's columns changes which headers get tinted.
                    headerGiabanle = dgvDSthuoc.Columns(7)
                    headerGiabanle.HeaderCell.Style.BackColor = Color.Ivory

                    Dim headerGhichuite As DataGridViewColumn
                    headerGhichuite = dgvDSthuoc.Columns(14)
                    headerGhichuite.HeaderCell.Style.BackColor = Color.Ivory

                    Dim headerNhacungcap As DataGridViewColumn
                    headerNhacungcap = dgvDSthuoc.Columns(15)
                    headerNhacungcap.HeaderCell.Style.BackColor = Color.Ivory

                    Dim headerNgaysanxuat As DataGridViewColumn
                    headerNgaysanxuat = dgvDSthuoc.Columns(16)
                    headerNgaysanxuat.HeaderCell.Style.BackColor = Color.Ivory

                    Me.txtExtend.Visible = True
            End Select
        End If
    End Sub

    Friend Sub VitriCheckBox()
        ' Long names are cut to 58 characters plus "...", for example a 75-character label becomes
        ' 61 characters; the checkbox is then placed 3 pixels past the label's width.
        If lbThuocVT.Text.Length > 60 Then
            lbThuocVT.Text = lbThuocVT.Text.Substring(0, 58) + "..."
        End If
        CheckBox1.Left = lbThuocVT.Width + 3
    End Sub

    Private Sub treeNhomThuoc_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeNhomThuoc.AfterSelect

        If TabControl1.SelectedIndex = 0 Then
            ' On the group tab the "." node selects nothing (nhom=-1) and hides TbControl; other
            ' node names are used directly as numeric group ids in the filter.
            If e.Node.Text = "." Then
                Me.lbThuocVT.Text = " "
                Me.dtViewKho.RowFilter = "nhom=-1"
                cmbNewNhom.Text = ""
                TbControl.Visible = False
            Else
                cmbNewNhom.Text = e.Node.Text
                newNhom.Text = e.Node.Name
                If Not dtViewKho Is Nothing Then
                    Me.dtViewKho.RowFilter = "nhom=" + e.Node.Name + " and del is null"
                    Me.lbThuocVT.Text = e.Node.Text + " (" + dtViewKho.Count.ToString + ")"
                Else
                    Me.lbThuocVT.Text = e.Node.Text
                End If
                TbControl.Visible = True
            End If
            ' Only top-level nodes have their highlight reset before the selected node is tinted.
            For Each node As TreeNode In treeNhomThuoc.Nodes
                node.BackColor = Color.Empty
            Next
            Me.treeNhomThuoc.SelectedNode.BackColor = Color.PaleTurquoise
        ElseIf TabControl1.SelectedIndex = 1 Then
            Me.lbThuocVT.Text = e.Node.Text
            If e.Node.Name = "nosl" Then
                ' "nosl" shows items with no stock left that are not yet expired, "nohd" expired
                ' items still in stock, and "nohdsl" expired items with no stock.
                Me.dtViewKho.RowFilter = "soluong <=0 and handung > #" + Format(Now.Date, "yyy-MM-dd") + "# and del is null"
            ElseIf e.Node.Name = "nohd" Then
                Me.dtViewKho.RowFilter = "handung <= #" + Format(Now.Date, "yyy-MM-dd") + "# and soluong >0 and del is null"
            ElseIf e.Node.Name = "nohdsl" Then
                Me.dtViewKho.RowFilter = "handung <= #" + Format(Now.Date, "yyy-MM-dd") + "# and soluong <=0 and del is null"
            ElseIf IsDate(e.Node.Name) Then
                Me.dtViewKho.RowFilter = "ngaynhap = #" + e.Node.Name + "# and del is null"
            ElseIf e.Node.Name.IndexOf("~@+nn") > -1 Then
                ' A name such as "D~@+nn3" splits into keys(0)="D" and keys(1)="3", giving
                ' "ngaynhap = #D# and nhom = 3".
                Dim keys() As String = Split(e.Node.Name, "~@+nn")
                Me.dtViewKho.RowFilter = "ngaynhap = #" + keys(0) + "# and nhom = " + keys(1) + " and del is null"
            ElseIf e.Node.Name.IndexOf("~@+ncc") > -1 Then
                Dim keys() As String = Split(e.Node.Name, "~@+ncc")
                ' For supplier and manufacturer nodes, an empty part after the marker means all
                ' groups.
                If keys(1) = "" Then
                    Me.dtViewKho.RowFilter = "nhacungcap = '" + keys(0) + "' and del is null"
                Else
                    Me.dtViewKho.RowFilter = "nhacungcap = '" + keys(0) + "' and nhom = " + keys(1) + " and del is null"
                End If
            ElseIf e.Node.Name.IndexOf("~@+nsx") > -1 Then
                Dim keys() As String = Split(e.Node.Name, "~@+nsx")
                If keys(1) = "" Then
                    Me.dtViewKho.RowFilter = "nhasanxuat = '" + keys(0) + "' and del is null"
                Else
                    Me.dtViewKho.RowFilter = "nhasanxuat = '" + keys(0) + "' and nhom = " + keys(1) + " and del is null"
                End If
            ElseIf e.Node.Name.IndexOf("~@+md") > -1 Then
                ' "~@+md" names carry three parts: entry date, order code and an optional group.
                ' Rows with no order code are those whose thongtin length is at least 98 or at
                ' most 45. Otherwise, characters 45 onward of thongtin must equal "~" plus the
                ' code. For example, a 50-character thongtin compares its last 6 characters, so
                ' the code has 5 characters.
                Dim keys() As String = Split(e.Node.Name, "~@+md")
                If keys(2) = "" Then
                    If keys(1) = "_Bị trống mã đơn" Then
                        Me.dtViewKho.RowFilter = "ngaynhap = #" + keys(0) + "# and (Len(thongtin)>=98 Or Len(thongtin)<=45) and del is null"
                    Else
                        Me.dtViewKho.RowFilter = "ngaynhap = #" + keys(0) + "# and substring(thongtin,45,Len(thongtin)-44) = '~" + keys(1) + "' and del is null"
                    End If
                Else
                    If keys(1) = "_Bị trống mã đơn" Then
                        Me.dtViewKho.RowFilter = "ngaynhap = #" + keys(0) + "# and (Len(thongtin)>=98 Or Len(thongtin)<=45) and nhom=" + keys(2) + " and del is null"
                    Else
                        Me.dtViewKho.RowFilter = "ngaynhap = #" + keys(0) + "# and substring(thongtin,45,Len(thongtin)-44) = '~" + keys(1) + "' and nhom=" + keys(2) + " and del is null"
                    End If
                End If
            Else
                ' An unrecognised node uses filter del=2 and clears the label, so the count step
                ' below is skipped.
                Me.dtViewKho.RowFilter = "del=2"
                Me.lbThuocVT.Text = ""
                TbControl.Visible = False
            End If

            If lbThuocVT.Text <> "" Then
                TbControl.Visible = True
                lbThuocVT.Text = lbThuocVT.Text & " (" & dtViewKho.Count & ")"
            End If
            ' Removing the tab first stops it from being added twice; it is shown only when the
            ' filter involves a group.
            TbControl.TabPages.Remove(tabChuyen)
            If Me.dtViewKho.RowFilter.IndexOf("nhom") > -1 Then
                TbControl.TabPages.Add(tabChuyen)
            End If
        End If
        ' The label text may have changed, so the checkbox is moved again; the selection checkbox
        ' and lbChonText are also reset.
        VitriCheckBox()
        CheckBox1.Checked = False
        lbChonText.Text = lbChonText.Tag.ToString
    End Sub

    Friend Sub commissionLoadThuoc()
        ' Set when fix 5 is applied in this call, so config.bin is rewritten even if fix 0 was
        ' already done.
        Dim ftv_nhom As Boolean = False
        Try
            If db.typeDB = "oledb" Then
                If Not db.fix(5) Then
                    cmd.CommandText = "ALTER TABLE " + Multi.dsthuoc_kho + " ALTER COLUMN `ten_hluong` TEXT(100)"
                    cmd.ExecuteNonQuery()
                    db.fix(5) = True
                    ftv_nhom = True
                End If
            End If
            ' Once fix 0 is recorded, the column changes are skipped; the settings are saved only
            ' if fix 5 was just applied.
            If db.fix(0) Then
                If ftv_nhom Then
                    GoTo saveConfig
                End If
                GoTo rewrite
            End If
            If db.typeDB = "mysql" Then
                cmd.CommandText = "SELECT CHARACTER_MAXIMUM_LENGTH" _
                                  + " FROM(information_schema.columns)" _
                                  + " WHERE table_schema=DATABASE() and table_name = '" + Multi.dsthuoc_kho + "'" _
                                  + " and column_name='mathuoc'"
                ' The length is read as an Integer; a missing row converts to 0, which also
                ' triggers the widening.
                Dim lengx As Integer = cmd.ExecuteScalar
                If lengx < 15 Then
                    cmd.CommandText = "ALTER TABLE " & Multi.dsthuoc_kho & " CHANGE COLUMN `mathuoc` `mathuoc` VARCHAR(15) NOT NULL COMMENT ''"
                    cmd.ExecuteNonQuery()
                End If
            ElseIf db.typeDB = "oledb" Then
                ' The link between the two tables is dropped before their mathuoc columns are
                ' altered; a failure here, such as the constraint already being gone, is ignored.
                cmd.CommandText = "ALTER TABLE " + Multi.dsthuoc_ban + " DROP CONSTRAINT " + Multi.dsthuoc_kho + "" + Multi.dsthuoc_ban + ""
                Try
                    cmd.ExecuteNonQuery()
                Catch : End Try
                cmd.CommandText = "ALTER TABLE " + Multi.dsthuoc_kho + " ALTER COLUMN `mathuoc` TEXT(15) NOT NULL"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE " + Multi.dsthuoc_ban + " ALTER COLUMN `nguoiban` TEXT(50)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE " + Multi.dsthuoc_ban + " ALTER COLUMN `mathuoc` TEXT(15)"
                cmd.ExecuteNonQuery()
            End If
            db.fix(0) = True

saveConfig:
            ' The whole `db` object is serialized and replaces config.bin, so the fix flags
            ' persist between runs.
            Dim FileStream As New FileStream(My.Application.Info.DirectoryPath + "\config.bin", FileMode.Create)
            Dim objFileS As New BinaryFormatter()
            objFileS.Serialize(FileStream, db)
            FileStream.Close()

rewrite:
            ' Moves every non-deleted item whose group is not listed in xnhom into group 0; xnhom
            ' must be a non-empty id list for the SQL to parse.
            cmd.CommandText = "Update " + Multi.dsthuoc_kho + " Set nhom=0 Where nhom not in(" + xnhom + ") and del is null"
            cmd.ExecuteNonQuery()

            ' Uses the SELECT that Timer1_Tick assigns to adapter2 before starting the load.
            adapter2.Fill(dtSet, "Dsthuoc_kho")

            If db.typeDB = "mysql" Then
                ' The key-table probe stops once it has failed (check_autoRefresh is set). After a
                ' success it runs again on each call and refreshes underLim.
                If Not check_autoRefresh Then
                    cmd.CommandText = "Select id From " + Multi.dsthuoc_kho_key + " order by id desc limit 1"
                    Try
                        underLim = cmd.ExecuteScalar
                        autoRefresh = True
                    Catch ex As Exception
                        autoRefresh = False
                        check_autoRefresh = True
                    End Try
                End If
            End If
        Catch ex2 As Exception
            ' Errors are not rethrown; they are handed to catchException through these shared
            ' fields.
            Loading.runErr = True
            ErrManagement.Err = ex2.Message
        End Try
    End Sub

    Private Function catchException() As Boolean
        ' Spins without yielding until the load sets runErr or doneRun; if neither is ever set,
        ' this never returns.
        While Not Loading.runErr And Not Loading.doneRun : End While
        If Loading.runErr Then
            MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" + vbCrLf + ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A message starting with "*" keeps the form open; any other error closes it. In both
            ' cases True tells the caller to stop.
            If ErrManagement.Err.Substring(0, 1) <> "*" Then
                Me.Close()
            End If
            Return True
        End If
        Return False
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turned off first so the one-time setup below, including DataBindings.Add, which throws
        ' if a property is already bound, runs on a single tick.
        Timer1.Enabled = False
        cmd2.Connection = con
        cmd2.CommandType = CommandType.Text
        cmd2.CommandText = "SELECT * FROM " + dsthuoc_kho + " where del is null ORDER by mathuoc"
        adapter2.SelectCommand = cmd2

        ' Clearing existing rows stops the refill from appending duplicates.
        If dtSet.Tables("Dsthuoc_kho") IsNot Nothing Then
            dtSet.Tables("Dsthuoc_kho").Clear()
        End If

        Dim loadx As New Loading
        loadx.Command = "load_thuoc"
        loadx.RunLoadModal()
        If catchException() Then Exit Sub

        Try
            lbThuocVT.Text = Me.treeNhomThuoc.SelectedNode.Text
        Catch
            lbThuocVT.Text = "zzChưa phân nhóm"
        End Try

        VitriCheckBox()
        ' A key on mathuoc lets key lookups and the generated update commands identify rows.
        dtSet.Tables("Dsthuoc_kho").PrimaryKey = New DataColumn() {dtSet.Tables("Dsthuoc_kho").Columns("mathuoc")}
        XepCot()
        ' Only the mathuoc box and the del* boxes for code, name and lot use the default update
        ' mode and can write back to the row; the others are display-only, with numbers shown as
        ' "N0" and nulls as "NULL".
        Me.txtMathuoc.DataBindings.Add("Text", Me.dtViewKho, "mathuoc")
        Me.txtTen_hluong.DataBindings.Add("Text", Me.dtViewKho, "ten_hluong", False, DataSourceUpdateMode.Never)
        Me.txtThanhphan.DataBindings.Add("Text", Me.dtViewKho, "thanhphan", False, DataSourceUpdateMode.Never)
        Me.txtHandung.DataBindings.Add("Text", Me.dtViewKho, "handung", True, DataSourceUpdateMode.Never, "", "dd/MM/yyyy")
        Me.txtSolo.DataBindings.Add("Text", Me.dtViewKho, "solo", False, DataSourceUpdateMode.Never)
        Me.txtNgaynhap.DataBindings.Add("Text", Me.dtViewKho, "ngaynhap", True, DataSourceUpdateMode.Never, "", "dd/MM/yyyy")
        Me.txtDonvi.DataBindings.Add("Text", Me.dtViewKho, "donvi", False, DataSourceUpdateMode.Never)
        Me.txtSoluong.DataBindings.Add("Text", Me.dtViewKho, "soluong", True, DataSourceUpdateMode.Never, "NULL", "N0")
        Me.txtGiagoc.DataBindings.Add("Text", Me.dtViewKho, "giagoc", True, DataSourceUpdateMode.Never, "NULL", "N0")
        Me.txtDongia.DataBindings.Add("Text", Me.dtViewKho, "dongia", True, DataSourceUpdateMode.Never, "NULL", "N0")
        Me.txtDoc.DataBindings.Add("Text", Me.dtViewKho, "doc", True, DataSourceUpdateMode.Never, "NULL", "N0")
        Me.txtNhom.DataBindings.Add("Text", Me.dtViewKho, "nhom", False, DataSourceUpdateMode.Never)

        Me.delMathuoc.DataBindings.Add("Text", Me.dtViewKho, "mathuoc")
        Me.delTen_hluong.DataBindings.Add("Text", Me.dtViewKho, "ten_hluong")
        Me.delSolo.DataBindings.Add("Text", Me.dtViewKho, "solo")
        Me.delSoluong.DataBindings.Add("Text", Me.dtViewKho, "soluong", False, DataSourceUpdateMode.Never)
        Me.delDel.DataBindings.Add("Text", Me.dtViewKho, "del", False, DataSourceUpdateMode.Never)

        comboSource.Clear()
        Dim ks() As String
        For i As Integer = 0 To dsNhom.Count - 1
            ' Each entry "X@Y" becomes key Y displayed as X; an entry without "@" throws here.
            ks = Split(dsNhom(i).ToString, "@")
            comboSource.Add(ks(1), ks(0))
        Next

        cmbNhom.DataSource = New BindingSource(comboSource, Nothing)
        cmbNhom.DisplayMember = "Value"
        cmbNhom.ValueMember = "Key"

        ' Each combo gets its own BindingSource so the two keep separate selections.
        cmbNhom2.DataSource = New BindingSource(comboSource, Nothing)
        cmbNhom2.DisplayMember = "Value"
        cmbNhom2.ValueMember = "Key"

        ' A second view over the same table feeds ListBox1, sorted by code and limited to
        ' non-deleted rows, independent of dtViewKho's filter.
        dtView = New System.Data.DataView(dtSet.Tables("Dsthuoc_kho"))
        dtView.Sort = "mathuoc"
        dtView.RowFilter = "del is null"
        Me.ListBox1.DataSource = dtView
        ListBox1.DisplayMember = "ten_hluong"
        Me.ListBox1.ValueMember = "mathuoc"

        txtNhom.Text = cmbNhom.SelectedValue.ToString
        ' Tag keeps the starting group so later code can compare against it.
        txtNhom.Tag = txtNhom.Text

        ' Clears the group combo when the view is empty; the empty Catch ignores failures, such as
        ' dtViewKho not being set.
        Try
            If dtViewKho.Count = 0 Then
                cmbNhom.SelectedIndex = -1
            End If
        Catch : End Try

        CheckBox1.Left = lbThuocVT.Width + 3

        ' Restores saved search and display options; an unrecognised value leaves rdbMa unchanged.
        If db.choose = "code" Then
            rdbMa.Checked = True
        ElseIf db.choose = "name" Then
            rdbMa.Checked = False
        End If
        If db.ckBietDuoc = "no" Then
            showTool.Checked = False
        Else
            showTool.Checked = True
        End If
        Timer2.Enabled = True
    End Sub

End Class
