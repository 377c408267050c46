' Edits one stock item from the warehouse form. The grid shows the items of the group picked in
' the tree. cmdUpdate_Click compares the edit boxes with the selected row, writes the new values
' into it and queues one WriteLog row per changed field. Each queued row keeps its SQL placeholder
' group in sqllog2 and its values in sqllogGiaTri under the same index, both built by DongLog.
' cmdUpdate_Click then leaves a quantity query on the shared cmd and runs Loading, whose thread
' calls commisionCapNhatKho to check the row against the database, save the table through adapter2
' and insert the log rows.
Imports System.Data.OleDb
Imports System.Math
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports ExExcel.XuatExcel
Imports ExExcel.DoiNgayThang_class
Partial Public Class frmNhapKho
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Rebuilds the view over Dsthuoc_kho and binds the grid to it, showing only rows with no del
  ''' mark in the group named by the selected tree node. When no node is selected, SelectedNode is
  ''' Nothing, the filter line throws and group 0 is used instead.
  ''' </summary>
  Private Sub XepCot()
    dtViewKho = New DataView(dtSet.Tables("Dsthuoc_kho"))
    Try
      dtViewKho.RowFilter = "nhom=" & treeNhomThuoc.SelectedNode.Name & " and del is Null"
    Catch
      dtViewKho.RowFilter = "nhom=0 and del is Null"
    End Try
    ' With auto generation off, the grid shows only its designer columns, each mapped here to the
    ' table column of the same name.
    dgvDSthuoc.AutoGenerateColumns = False
    dgvDSthuoc.Columns("mathuoc").DataPropertyName = dtViewKho.Table.Columns("mathuoc").ColumnName
    dgvDSthuoc.Columns("ten_hluong").DataPropertyName = dtViewKho.Table.Columns("ten_hluong").ColumnName
    dgvDSthuoc.Columns("thanhphan").DataPropertyName = dtViewKho.Table.Columns("thanhphan").ColumnName
    dgvDSthuoc.Columns("handung").DataPropertyName = dtViewKho.Table.Columns("handung").ColumnName
    dgvDSthuoc.Columns("solo").DataPropertyName = dtViewKho.Table.Columns("solo").ColumnName
    dgvDSthuoc.Columns("ngaynhap").DataPropertyName = dtViewKho.Table.Columns("ngaynhap").ColumnName
    dgvDSthuoc.Columns("donvi").DataPropertyName = dtViewKho.Table.Columns("donvi").ColumnName
    dgvDSthuoc.Columns("soluong").DataPropertyName = dtViewKho.Table.Columns("soluong").ColumnName
    dgvDSthuoc.Columns("giagoc").DataPropertyName = dtViewKho.Table.Columns("giagoc").ColumnName
    dgvDSthuoc.Columns("dongia").DataPropertyName = dtViewKho.Table.Columns("dongia").ColumnName
    dgvDSthuoc.Columns("doc").DataPropertyName = dtViewKho.Table.Columns("doc").ColumnName
    dgvDSthuoc.Columns("nhom").DataPropertyName = dtViewKho.Table.Columns("nhom").ColumnName
    dgvDSthuoc.DataSource = dtViewKho
  End Sub
  ''' <summary>
  ''' Filters the grid by the clicked group, and only while the first tab is shown. The node named
  ''' "." filters on group -1 and clears the label and the new-group box. Any other node filters on
  ''' its Name and shows its text followed by the number of matching rows, such as "(12)" when
  ''' twelve rows match.
  ''' </summary>
  Private Sub treeNhomThuoc_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeNhomThuoc.NodeMouseClick
    treeNhomThuoc.SelectedNode = e.Node
    If TabControl1.SelectedIndex = 0 Then
      If e.Node.Text = "." Then
        lbThuocVT.Text = " "
        dtViewKho.RowFilter = "nhom=-1"
        cmbNewNhom.Text = ""
      Else
        ' With no view built yet, only the node text is shown.
        If Not dtViewKho Is Nothing Then
          dtViewKho.RowFilter = "nhom=" & e.Node.Name & " and del is null"
          lbThuocVT.Text = e.Node.Text & " (" & dtViewKho.Count.ToString & ")"
        Else
          lbThuocVT.Text = e.Node.Text
        End If
        cmbNewNhom.Text = e.Node.Text
        newNhom.Text = e.Node.Name
      End If
    End If
    Call VitriCheckBox()
  End Sub

  ''' <summary>
  ''' Creates the WriteLog table once. db.fixLog is saved with db into config.bin, so once it is
  ''' set, later calls return at once.
  ''' </summary>
  Private Sub ThemTableLog()
    If db.fixLog Then Exit Sub
    Dim cmdText As String = "CREATE TABLE `WriteLog` (`stt` AUTOINCREMENT,`date_change` timestamp,`code` varchar(15),`name` varchar(100),`lot` varchar(20),`field_name` varchar(20),`old_value` varchar(100),`new_value` varchar(100)," & _
               "`method` byte,`user_do` varchar(50),`db` int,PRIMARY KEY (`stt`)) ;"
    cmd.CommandText = cmdText
    ' A failure here, for example when the table already exists, is ignored and the flag is still
    ' set if the table can be read.
    Try
      cmd.ExecuteNonQuery()
    Catch ex As Exception
      Try
        cmd.CommandText = "SELECT COUNT(*) FROM WriteLog"
        cmd.ExecuteScalar()
      Catch
        Exit Sub
      End Try
    End Try

    ' The flag is kept by serializing the whole db object over config.bin, which FileMode.Create
    ' replaces each time.
    db.fixLog = True
    Dim file As New IO.FileStream _
      (My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
    Dim bin As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
    bin.Serialize(file, db)
    file.Close()
  End Sub

  ' Shared, as commisionCapNhatKho reads it on Loading's thread through that thread's own form.
  Private Shared sqllogGiaTri As Object()()

  ''' <summary>
  ''' Positional "?" for both kinds, so parameters must be added in the same order as their
  ''' placeholders. MySql.Data refuses named parameters on the shared cmd once it has run a "?"
  ''' statement, as the rest of the program's SQL does.
  ''' </summary>
  Private Function ThamSo(ByVal ten As String) As String
    Return "?"
  End Function

  ''' <summary>
  ''' Adds a parameter to the shared cmd. The name is only a label: every placeholder is "?", so the
  ''' value binds by its position in the collection.
  ''' </summary>
  Private Sub ThemThamSo(ByVal ten As String, ByVal giatri As Object)
    Dim p As System.Data.IDbDataParameter = cmd.CreateParameter()
    p.ParameterName = "@" & ten
    p.Value = giatri
    cmd.Parameters.Add(p)
  End Sub

  ''' <summary>
  ''' Records the values of log row i in sqllogGiaTri(i) and returns its placeholder group. The four
  ''' values in dau come first, then giatri; with logDau's four and the six given by
  ''' cmdUpdate_Click, that makes ten values for the ten columns of sqllog1, and the result is
  ''' "(?,?,?,?,?,?,?,?,?,?)".
  ''' </summary>
  Private Function DongLog(ByVal i As Integer, ByVal dau As Object(), ByVal ParamArray giatri() As Object) As String
    ' ReDim Preserve keeps rows already recorded, and skipped slots between them stay Nothing.
    ' cmdUpdate_Click calls with rising i, so the array only grows there.
    ReDim Preserve sqllogGiaTri(i)
    Dim tatca As New System.Collections.Generic.List(Of Object)(dau)
    tatca.AddRange(giatri)
    sqllogGiaTri(i) = tatca.ToArray()
    Dim ten(tatca.Count - 1) As String
    For j As Integer = 0 To ten.Length - 1
      ten(j) = ThamSo("log" & i & "_" & j)
    Next
    Return "(" & String.Join(",", ten) & ")"
  End Function

  ''' <summary>
  ''' Adds row i's values in stored order, which matches the placeholder order DongLog produced.
  ''' </summary>
  Private Sub ThemThamSoLog(ByVal i As Integer)
    For j As Integer = 0 To sqllogGiaTri(i).Length - 1
      ThemThamSo("log" & i & "_" & j, sqllogGiaTri(i)(j))
    Next
  End Sub

  ''' <summary>
  ''' Saves the edits of the current row. Each changed field gets its own fixed slot, 1 to 11, in
  ''' sqllog2 and sqllogGiaTri, so unchanged fields leave empty slots that commisionCapNhatKho
  ''' passes over.
  ''' </summary>
  Private Sub cmdUpdate_Click(sender As System.Object, e As System.EventArgs) Handles cmdUpdate.Click
    If txtMathuoc.Text = "" Then Exit Sub
    If dgvDSthuoc.RowCount = 0 Then Exit Sub
    If txtTen_hluong.Text = "" Then Dim f As New frmDialog("Tên thuốc/vật tư không thể để trống") : Exit Sub
    If txtSoluong.Text.Trim = "" Then txtSoluong.Text = "0"
    If txtGiagoc.Text.Trim = "" Then txtGiagoc.Text = "0"
    If txtDongia.Text.Trim = "" Then txtDongia.Text = "0"
    Dim thaydoi As Boolean = False
    ' kkk is the current row of dtViewKho. Every comparison below reads its old value before the
    ' row is overwritten.
    Dim kkk As Integer = Me.BindingContext(dtViewKho).Position

    Dim ngayhandung As New DoiNgayThang_class(txtHandung.Text)
    Dim ngaynhap As New DoiNgayThang_class(txtNgaynhap.Text)

    sqllog1 = "INSERT INTO WriteLog(date_change, code, name, lot, field_name, old_value, new_value, method, user_do, db) VALUES "
    ' The db column gets whatever follows the first 11 characters of dsnhomthuoc, or 0 when
    ' nothing follows.
    Dim dbname As String = dsnhomthuoc.Substring(11)
    If dbname = "" Then dbname = "0"
    ' Edits never fill slot 0 of either array, so a Length of 1 means no log row was queued.
    ReDim sqllog2(0)
    ReDim sqllogGiaTri(0)
    sqllog2(0) = ""
    ' These are the shared first values of every log row: time of change, code, and the name and
    ' lot as they were before the edit.
    Dim logDau As Object() = {Format(Now, "yyyy-MM-dd HH:mm:ss"), txtMathuoc.Text, dtViewKho(kkk)("ten_hluong").ToString, dtViewKho(kkk)("solo").ToString}
    If dtViewKho(kkk)("ten_hluong").ToString <> txtTen_hluong.Text.Trim Then
      ReDim Preserve sqllog2(1)
      sqllog2(1) = DongLog(1, logDau, "Tên, hàm lượng", dtViewKho(kkk)("ten_hluong").ToString, txtTen_hluong.Text, 1, Fenvaza.userx, CInt(dbname))
    End If
    If dtViewKho(kkk)("thanhphan").ToString <> txtThanhphan.Text.Trim Then
      ReDim Preserve sqllog2(2)
      sqllog2(2) = DongLog(2, logDau, "Thành phần", dtViewKho(kkk)("thanhphan").ToString, txtThanhphan.Text, 1, Fenvaza.userx, CInt(dbname))
    End If
    ' Dates are compared after parsing, so a change of format alone is not logged. The old date is
    ' logged as dd/MM/yyyy and the new one as typed.
    If DateTime.Compare(CType(dtViewKho(kkk)("handung").ToString, Date), ngayhandung.DoiNgayThang_input) <> 0 Then
      ReDim Preserve sqllog2(3)
      sqllog2(3) = DongLog(3, logDau, "Hạn dùng", Format(CType(dtViewKho(kkk)("handung").ToString, Date), "dd/MM/yyyy"), txtHandung.Text, 1, Fenvaza.userx, CInt(dbname))
    End If
    If dtViewKho(kkk)("solo").ToString <> txtSolo.Text.Trim Then
      ReDim Preserve sqllog2(4)
      sqllog2(4) = DongLog(4, logDau, "Số lô", dtViewKho(kkk)("solo").ToString, txtSolo.Text, 1, Fenvaza.userx, CInt(dbname))
    End If
    If DateTime.Compare(CType(dtViewKho(kkk)("ngaynhap").ToString, Date), ngaynhap.DoiNgayThang_input) <> 0 Then
      ReDim Preserve sqllog2(5)
      sqllog2(5) = DongLog(5, logDau, "Ngày nhập", Format(CType(dtViewKho(kkk)("ngaynhap").ToString, Date), "dd/MM/yyyy"), txtNgaynhap.Text, 1, Fenvaza.userx, CInt(dbname))
    End If
    ' The unit is compared ignoring case, so a change of case alone queues no log row.
    If dtViewKho(kkk)("donvi").ToString.ToUpper <> txtDonvi.Text.ToUpper.Trim Then
      ReDim Preserve sqllog2(6)
      sqllog2(6) = DongLog(6, logDau, "Đơn vị", dtViewKho(kkk)("donvi").ToString, txtDonvi.Text, 1, Fenvaza.userx, CInt(dbname))
    End If
    ' Prices are compared as numbers and logged in N0 format, so 12000 changed to 15000 is logged
    ' with group separators, as in 12,000 and 15,000.
    If CLng(dtViewKho(kkk)("giagoc")) <> XoaDau(txtGiagoc.Text) Then
      ReDim Preserve sqllog2(7)
      sqllog2(7) = DongLog(7, logDau, "Giá gốc", Format(CLng(dtViewKho(kkk)("giagoc").ToString), "N0"), Format(XoaDau(txtGiagoc.Text), "N0"), 1, Fenvaza.userx, CInt(dbname))
    End If
    If CLng(dtViewKho(kkk)("dongia")) <> XoaDau(txtDongia.Text) Then
      ReDim Preserve sqllog2(8)
      sqllog2(8) = DongLog(8, logDau, "Đơn giá (giá bán)", Format(CLng(dtViewKho(kkk)("dongia").ToString), "N0"), Format(XoaDau(txtDongia.Text), "N0"), 1, Fenvaza.userx, CInt(dbname))
    End If
    If dtViewKho(kkk)("doc").ToString <> XoaDau(txtDoc.Text).ToString Then
      ReDim Preserve sqllog2(9)
      sqllog2(9) = DongLog(9, logDau, "Số lượng cảnh báo", dtViewKho(kkk)("doc").ToString, txtDoc.Text, 1, Fenvaza.userx, CInt(dbname))
    End If
    If dtViewKho(kkk)("nhom").ToString <> txtNhom.Text.Trim Then
      ReDim Preserve sqllog2(10)
      sqllog2(10) = DongLog(10, logDau, "Nhóm", comboSource(dtViewKho(kkk)("nhom").ToString), comboSource(txtNhom.Text), 1, Fenvaza.userx, CInt(dbname))
    End If
    ' Positive when stock was raised: 50 in the row and 80 typed gives 30.
    Dim sosanh As Long = XoaDau(txtSoluong.Text) - CType(dtViewKho(kkk)("soluong"), Long)
    If sosanh <> 0 Then
      If themlo <> txtMathuoc.Text Then
        ' Ghi log số lượng thì cần lệnh insert khác
        ReDim Preserve sqllog2(11)
        Dim tenthuoc As String = XoaDau(txtDongia.Text).ToString
        If tenthuoc.Length > 20 Then tenthuoc = tenthuoc.Substring(0, 20)
        ' Logged with method 3. The field name column carries the sale price text cut to 20
        ' characters, the old value carries the cost price, and the new value carries the
        ' difference sosanh.
        sqllog2(11) = DongLog(11, logDau, tenthuoc, XoaDau(txtGiagoc.Text).ToString, sosanh.ToString, 3, Fenvaza.userx, CInt(dbname))
      Else
        ' Ghi log thay đổi số lượng của nhóp mới
        Dim tenuser As String = Fenvaza.userx ' tên người dùng
        Dim tensl As String = XoaDau(txtSoluong.Text).ToString   ' số lượng mới biến thành dạng text
        ' Builds thongtin from the user name padded with "~" to 24 characters (longer names become
        ' 21 characters and "..."), then one "~", then the new quantity padded to 19 characters.
        ' User "an" with quantity 80 gives "an", 22 "~", one "~", then "80" and 17 "~".
        If tenuser.Length > 24 Then
          tenuser = tenuser.Substring(0, 21) & "..."
        Else
          For i As Integer = 1 To 24 - tenuser.Length
            tenuser = tenuser & "~"
          Next
        End If
        For i As Integer = 1 To 19 - tensl.Length
          tensl = tensl & "~"
        Next
        dtViewKho(kkk)("thongtin") = tenuser & "~" & tensl
      End If
    End If
    ' Leaves without saving when nothing was queued. The exception is a themlo code whose quantity
    ' changed, which is saved through thongtin with no log row.
    If sqllog2.Length = 1 And themlo <> txtMathuoc.Text Then Exit Sub
    If sqllog2.Length = 1 And sosanh = 0 Then Exit Sub

    themlo = ""
    Dim mathuocStr As String = txtMathuoc.Text
    Dim dadoinhom As Integer = 0
    Dim newGroupname As String = ""
    ' When txtNhom differs from the group held in its Tag, the item moves group, and this is
    ' announced after saving.
    If txtNhom.Text <> txtNhom.Tag.ToString Then dadoinhom = 1 : newGroupname = comboSource(txtNhom.Text)
    cmd.Parameters.Clear()
    ' The query is not run here. cmd keeps it, with its one parameter, for commisionCapNhatKho to
    ' read the database quantity before saving.
    cmd.CommandText = "Select soluong from " & dsthuoc_kho & " Where mathuoc =" & ThamSo("mathuoc") & " and del is null"
    ThemThamSo("mathuoc", txtMathuoc.Text)
    txtTen_hluong.Text = txtTen_hluong.Text.Trim
    ' Entries are trimmed and cut to 100, 10 and 20 characters before being written to the row.
    If txtTen_hluong.Text.Length > 100 Then txtTen_hluong.Text = txtTen_hluong.Text.Substring(0, 100)
    txtThanhphan.Text = txtThanhphan.Text.Trim
    txtDonvi.Text = txtDonvi.Text.Trim
    If txtDonvi.Text.Length > 10 Then txtDonvi.Text = txtDonvi.Text.Substring(0, 10)
    txtSolo.Text = txtSolo.Text.Trim
    If txtSolo.Text.Length > 20 Then txtSolo.Text = txtSolo.Text.Substring(0, 20)
    ' The row's edit is opened first: under Mono the first write would otherwise refill every bound
    ' box from the row, and the entries not yet written would be lost.
    dtViewKho(kkk).BeginEdit()
    txtTen_hluong.DataBindings.Item(0).WriteValue() ' cập nhật tên, hàm lượng thuốc
    txtThanhphan.DataBindings.Item(0).WriteValue() ' cập nhật thành phần thuốc
    dtViewKho(kkk)("handung") = ngayhandung.DoiNgayThang_input()
    txtSolo.DataBindings.Item(0).WriteValue() ' cập nhật số lô
    dtViewKho(kkk)("ngaynhap") = ngaynhap.DoiNgayThang_input()
    txtDonvi.DataBindings.Item(0).WriteValue() ' cập nhật đơn vị 
    ' commisionCapNhatKho refuses to save in edit_log mode when the database no longer holds this
    ' pre-edit quantity.
    ghitam_sl = dtViewKho(kkk)("soluong")  ' giữ số lượng trong kho đưa vào bộ nhớ đệm trước khi update
    dtViewKho(kkk)("soluong") = XoaDau(txtSoluong.Text).ToString
    dtViewKho(kkk)("giagoc") = XoaDau(txtGiagoc.Text).ToString
    dtViewKho(kkk)("dongia") = XoaDau(txtDongia.Text).ToString
    dtViewKho(kkk)("doc") = XoaDau(txtDoc.Text).ToString
    txtNhom.DataBindings.Item(0).WriteValue() '  cập nhật nhóm thuốc
    Try
      ' Commits the row edit opened above. On failure, the prepared query parameter is dropped and
      ' nothing reaches the database.
      Me.BindingContext(dtViewKho).EndCurrentEdit()
    Catch
      cmd.Parameters.Clear()
      MessageBox.Show("Có lỗi sảy ra, hãy thử nhập lại thuốc lần nữa", "Lỗi nhập mới", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End Try

    Dim upthuoc As New Loading()  'tạo đối tượng mới của class 
    upthuoc.Command = "load_cap_nhat_kho"
    ' Only when log rows are queued is the mode set to edit_log, which turns on the quantity check
    ' and the log inserts in commisionCapNhatKho.
    If sqllog2.Length > 1 Then Loading.agr = "edit_log"
    upthuoc.RunLoadModal()
    If catchException() Then Exit Sub

    ' Find searches on the Sort key, so sorting by code first lets the binding return to the
    ' edited item.
    dtViewKho.Sort = "mathuoc"
    Me.BindingContext(dtViewKho).Position = dtViewKho.Find(mathuocStr)

    If dadoinhom <> 0 Then
      MessageBox.Show("[" & mathuocStr & "] đã được chuyển qua nhóm: " & newGroupname, "Đổi nhóm", MessageBoxButtons.OK)
      txtNhom.Text = txtNhom.Tag.ToString
    End If
    NurseWarning.command_to_close = True
    Fenvaza.Timer3.Interval = 500
    Exit Sub
  End Sub

  ''' <summary>
  ''' Runs the save prepared by cmdUpdate_Click. Any failure, including the two checks below, goes
  ''' to Loading.runErr and ErrManagement.Err instead of reaching the caller, and the Finally clears
  ''' the parameters in every case.
  ''' </summary>
  Friend Sub commisionCapNhatKho()
    Try
      If Loading.agr <> "" Then
        ' Runs the quantity query left on cmd. No matching row gives Nothing, which compares equal
        ' to "" in VB, so a code deleted in the meantime reloads the table and stops the save.
        Dim queryString As String = cmd.ExecuteScalar()
        If queryString = "" Then
          dtSet.Tables("Dsthuoc_kho").Clear()
          adapter2.Fill(dtSet, "Dsthuoc_kho")
          Throw New ApplicationException("**Có người dùng khác đã xóa mã thuốc/vật tư này")
        End If
        If Loading.agr = "edit_log" Then
          ' A stored quantity that differs from ghitam_sl makes the method reload the table and
          ' throw before anything is written.
          If ghitam_sl <> CInt(queryString) Then
            dtSet.Tables("Dsthuoc_kho").Clear()
            adapter2.Fill(dtSet, "Dsthuoc_kho")
            Throw New ApplicationException("**Có người dùng khác đã sửa số lượng trên mã thuốc/vật tư này")
          End If
        End If
      End If
      adapter2.Update(dtSet, "Dsthuoc_kho")
      If Loading.agr = "edit_log" Then
        If db.typeDB = "oledb" Then
          ' Runs one INSERT per filled slot, each with only its own parameters. Slots left Nothing
          ' also compare equal to "" and are skipped.
          For i As Integer = 1 To sqllog2.Length - 1
            If sqllog2(i) <> "" Then
              cmd.CommandText = sqllog1 & sqllog2(i)
              cmd.Parameters.Clear()
              ThemThamSoLog(i)
              ' The mode is cleared before the insert runs, so it stays cleared even if the insert
              ' fails.
              Loading.agr = ""
              cmd.ExecuteNonQuery()
            End If
          Next
        ElseIf db.typeDB = "mysql" Then
          cmd.Parameters.Clear()
          ' Builds one multi-row INSERT. The parameters of all rows share one collection, in row order.
          For i As Integer = 1 To sqllog2.Length - 1
            If sqllog2(i) <> "" Then
              ' Appends each filled slot and a comma to sqllog1, so slots 1 and 7 give two value
              ' groups with twenty parameters. sqllog1 itself is changed, which is why
              ' cmdUpdate_Click sets it again on each save.
              sqllog1 = sqllog1 & sqllog2(i) & ","
              ThemThamSoLog(i)
            End If
          Next
          ' Drops the comma after the last value group.
          sqllog1 = sqllog1.Substring(0, sqllog1.LastIndexOf(","))
          cmd.CommandText = sqllog1
          Loading.agr = ""
          cmd.ExecuteNonQuery()
        End If
      ElseIf Loading.agr = "delete_log" Then
        ' In delete_log mode, sqllog1 is already a complete statement and slot 0 of sqllogGiaTri
        ' holds its values.
        cmd.Parameters.Clear()
        cmd.CommandText = sqllog1
        ThemThamSoLog(0)
        Loading.agr = ""
        cmd.ExecuteNonQuery()
      End If
    Catch ex As Exception
      Loading.runErr = True
      ErrManagement.Err = ex.Message
      Exit Sub
    Finally
      cmd.Parameters.Clear()
    End Try ' end try update
  End Sub
End Class
