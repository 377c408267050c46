Imports System.Data.OleDb
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Partial Public Class frmNhapKho
    Inherits System.Windows.Forms.Form
#Region " Add And Delete Items "
    Private Sub cmdThemLo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThemLo.Click
        Dim selected As Integer, tim As DoiNgayThang_class, pos As Integer
        If txtMathuoc.Text = "" Then Exit Sub
        Dim dlg As frmDialog
        ' The lot number typed in txtSolo must differ from the lot of the row currently selected
        ' in dtViewKho and must not be blank. Otherwise the method stops after creating a
        ' frmDialog with the reason.
        If txtSolo.Text.Trim = dtViewKho(BindingContext(dtViewKho).Position)("solo").ToString Then
            dlg = New frmDialog("Bạn phải nhập số lô mới, nếu thực sự muốn thêm số lô.")
            Exit Sub
        ElseIf txtSolo.Text.Trim = "" Then
            dlg = New frmDialog("Bạn phải nhập số lô")
            txtSolo.Focus() : Exit Sub
        End If

        ' Name, composition, unit and doc are copied from the selected row, so the new lot
        ' inherits the item's descriptive fields. Expiry, lot, quantity and prices come from the
        ' text boxes instead.
        Dim ten_hluong As String = dtViewKho(BindingContext(dtViewKho).Position)("ten_hluong").ToString
        Dim thanhphan As String = dtViewKho(BindingContext(dtViewKho).Position)("thanhphan").ToString
        tim = New DoiNgayThang_class(txtHandung.Text)
        Dim handung As Date = tim.DoiNgayThang_input
        Dim solo As String = txtSolo.Text.Trim
        ' The entry date is always today, kept as a yyyy-MM-dd string rather than taken from the
        ' form.
        Dim ngaynhap As String = Format(Date.Now, "yyyy-MM-dd")
        Dim donvi As String = dtViewKho(BindingContext(dtViewKho).Position)("donvi").ToString
        Dim soluong As String = ExExcel.XoaDau(txtSoluong.Text).ToString
        Dim giagoc As String = ExExcel.XoaDau(txtGiagoc.Text).ToString
        Dim dongia As String = ExExcel.XoaDau(txtDongia.Text).ToString
        Dim doc As String = dtViewKho(BindingContext(dtViewKho).Position)("doc").ToString
        Dim nhom As String = txtNhom.Text
        Dim mathuoc As String = txtMathuoc.Text
        ' A trailing "-N" suffix is removed only when the text after the last dash is numeric. For
        ' example, "ABC-3" becomes the base code "ABC", while "AB-C" and "ABC-" stay whole,
        ' because IsNumeric of "C" or of an empty string is False.
        pos = txtMathuoc.Text.LastIndexOf("-")
        If pos > -1 Then
            Dim kc As String = txtMathuoc.Text.Substring(pos + 1, txtMathuoc.Text.Length - pos - 1)
            If IsNumeric(kc) Then
                mathuoc = txtMathuoc.Text.Substring(0, pos)
            End If
        End If

        Dim ResultCheckDefinedExistTheLot As String
        Dim addThuoc As String
        Dim count As Integer = 0
        ' Suffixes 0 to 999 are tried in order, and the first code found neither in the local
        ' Dsthuoc_kho table nor in the database wins. For example, if "ABC-0" and "ABC-1" exist,
        ' the new lot becomes "ABC-2". Rows.Find needs a primary key on the table. A missing
        ' database row makes ExecuteScalar return Nothing, which VB treats as equal to "".
        While count <= 999
            addThuoc = mathuoc & "-" & count.ToString
            Dim selectTheLot_EachItem As DataRow = dtSet.Tables("Dsthuoc_kho").Rows.Find(addThuoc)
            If selectTheLot_EachItem Is Nothing Then
                cmd.CommandText = "select mathuoc from Dsthuoc_kho where mathuoc=?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@mathuoc", addThuoc)
                ResultCheckDefinedExistTheLot = cmd.ExecuteScalar
                cmd.Parameters.Clear()
                If ResultCheckDefinedExistTheLot = "" Then
                    GoTo end_while
                End If
            End If
            count += 1
        End While
        ' Reached only when all 1000 suffixes are taken; no row is added in that case.
        dlg = New frmDialog("Không thể nhập thêm lô cho mặt hàng này")
        Exit Sub
end_while:
        ' The view count is read before AddNew, so it equals the index of the row AddNew appends.
        selected = dtViewKho.Count
        BindingContext(dtViewKho).AddNew()
        dtViewKho(selected)("mathuoc") = addThuoc
        dtViewKho(selected)("ten_hluong") = ten_hluong
        dtViewKho(selected)("thanhphan") = thanhphan
        dtViewKho(selected)("handung") = handung
        dtViewKho(selected)("solo") = solo
        dtViewKho(selected)("ngaynhap") = ngaynhap
        dtViewKho(selected)("donvi") = donvi
        dtViewKho(selected)("soluong") = soluong
        dtViewKho(selected)("giagoc") = giagoc
        dtViewKho(selected)("dongia") = dongia
        dtViewKho(selected)("doc") = doc
        dtViewKho(selected)("nhom") = nhom

        ' thongtin is built as the user name padded with "~" to 24 characters, or cut to 21
        ' characters plus "..." when longer. Then come "~" and the quantity padded with "~" to 19
        ' characters. For example, user "an" with quantity "50" gives "an" plus 22 tildes, "~",
        ' then "50" plus 17 tildes. A quantity longer than 19 characters is left unpadded.
        Dim thong_tin As String = Fenvaza.userx
        Dim saw As String = soluong
        If thong_tin.Length > 24 Then
            thong_tin = thong_tin.Substring(0, 21) & "..."
        Else
            For x As Integer = 1 To 24 - thong_tin.Length
                thong_tin &= "~"
            Next
        End If
        For x As Integer = 1 To 19 - saw.Length
            saw &= "~"
        Next
        dtViewKho(selected)("thongtin") = thong_tin & "~" & saw

        ' The pending AddNew row is committed to the underlying table before the
        ' "load_cap_nhat_kho" command runs through Loading.
        BindingContext(dtViewKho).EndCurrentEdit()
        Dim updateDb As New Loading
        updateDb.Command = "load_cap_nhat_kho"
        updateDb.RunLoadModal()
        ' When catchException returns True, the method stops here, so the view is not re-sorted
        ' and the success dialog is not created.
        If catchException() Then Exit Sub

        ' DataView.Find searches on the Sort key, so sorting by mathuoc must come first. If the
        ' code is not found, Find returns -1 and that becomes the position.
        dtViewKho.Sort = "mathuoc"
        pos = dtViewKho.Find(addThuoc)
        BindingContext(dtViewKho).Position = pos

        ListBox1.Refresh()
        Dim hi As New frmDialog("Thêm lô thuốc thành công")
        themlo = txtMathuoc.Text
    End Sub
#End Region
#Region " Thuoc on dsthuoc change "
    ''' <summary>
    ''' The group combo box follows txtNhom for the newly selected item, and an empty group clears
    ''' the combo with -1. txtNhom.Tag keeps the last non-empty group, so an item without a group
    ''' does not overwrite it.
    ''' </summary>
    Private Sub dgvDSthuoc_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDSthuoc.SelectionChanged
        If txtNhom.Text = "" Then
            cmbNhom.SelectedValue = -1
        Else
            cmbNhom.SelectedValue = txtNhom.Text
        End If
        If txtNhom.Text <> "" Then txtNhom.Tag = txtNhom.Text
        TbControl.Visible = True
    End Sub
    Private Sub cmbNhom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNhom.SelectedIndexChanged
        'Để styleComboBoxKho.DropDown listbox, phải đưa giá trị của combobox vào txtNhom.Text
        If cmbNhom.SelectedIndex > -1 Then
            txtNhom.Text = cmbNhom.SelectedValue.ToString
        End If
    End Sub
#End Region
#Region " TextBox validate "
    Private Sub txtGiagoc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtGiagoc.Validating
        ExExcel.ValidateText(txtGiagoc)
    End Sub
    Private Sub txtDongia_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDongia.Validating
        ExExcel.ValidateText(txtDongia)
    End Sub
    ''' <summary>
    ''' A non-numeric quantity is silently replaced with "0". e.Cancel is never set, so focus always
    ''' leaves the box.
    ''' </summary>
    Private Sub txtSoluong_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSoluong.Validating
        If Not IsNumeric(txtSoluong.Text) Then txtSoluong.Text = "0"
    End Sub
    Private Sub txtDoc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDoc.Validating
        If Not IsNumeric(txtDoc.Text) Then txtDoc.Text = "0"
    End Sub
#End Region
    ''' <summary>
    ''' Clicking the button toggles GroupBox1 between filling the form and its normal layout.
    ''' Expanding it also moves focus into the search box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If GroupBox1.Dock = DockStyle.None Then
            GroupBox1.Dock = DockStyle.Fill
            txtLook.Focus()
        Else
            GroupBox1.Dock = DockStyle.None
        End If
    End Sub
    ''' <summary>
    ''' The search text filters on whichever field ListBox1 currently displays. The "del is null"
    ''' condition hides rows that cmdXoa marked as deleted by setting del to 1.
    ''' </summary>
    Private Sub txtLook_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLook.TextChanged
        If ListBox1.DisplayMember = "ten_hluong" Then
            dtView.RowFilter = "ten_hluong like '*" & ExExcel.TextFilter(txtLook) & "*' and del is null"
        Else
            dtView.RowFilter = "mathuoc like '*" & ExExcel.TextFilter(txtLook) & "*' and del is null"
        End If
    End Sub
#Region " Thêm thuốc mới "
    ''' <summary>
    ''' The group defaults to tree node "0" when none is chosen. The method then checks the required
    ''' code and name, defaults non-numeric quantity and prices to "0", and checks dates and expiry.
    ''' Next it makes the code unique, trims the fields to length, and asks the database whether the
    ''' code exists. Only then does it append the row and run the update command.
    ''' </summary>
    Private Sub cmdNewThuoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNewThuoc.Click
        If cmbNewNhom.Text = "" Then
            Dim node As TreeNode = treeNhomThuoc.Nodes.Item("0")
            treeNhomThuoc.SelectedNode = node
        End If

        If newMathuoc.Text.Trim = "" Then
            Dim dlg As New frmDialog("Bắt buộc phải đặt mã thuốc!")
            newMathuoc.Focus() : Exit Sub
        End If
        If newTen_hluong.Text.Trim = "" Then
            Dim dlg As New frmDialog("Tên, hàm lượng không thể để trống")
            Exit Sub
        End If

        If Not IsNumeric(newSoluong.Text) Then
            newSoluong.Text = "0"
        End If
        If Not IsNumeric(newGiagoc.Text) Then
            newGiagoc.Text = "0"
        End If
        If Not IsNumeric(newDongia.Text) Then
            newDongia.Text = "0"
        End If

        cmbNewNhom.Text = treeNhomThuoc.SelectedNode.Text
        newNhom.Text = treeNhomThuoc.SelectedNode.Name
        Dim tim As New DoiNgayThang_class(newHandung.Text)
        Dim tim2 As New DoiNgayThang_class(newNgaynhap.Text)
        ' The literal "1/1/2000" bypasses the format check. Any other text must pass
        ' DoiNgayThang_check.
        If newHandung.Text <> "1/1/2000" And Not tim.DoiNgayThang_check Then
            Dim dlg As New frmDialog("Hạn dùng có định dạng không đúng. Phải là dạng ngày/tháng/năm")
            newHandung.Focus() : Exit Sub
        End If
        If newNgaynhap.Text <> "1/1/2000" And Not tim2.DoiNgayThang_check Then
            Dim dlg As New frmDialog("Ngày nhập có định dạng không đúng. Phải là dạng ngày/tháng/năm")
            newNgaynhap.Focus() : Exit Sub
        End If
        ' Items whose parsed expiry date is earlier than today are refused.
        If tim.DoiNgayThang_input < Date.Today Then
            Dim dlg As New frmDialog("Thuốc nhập vào phải còn hạn")
            newHandung.Focus() : Exit Sub
        End If
        newMathuoc.Text = newMathuoc.Text.Trim.ToUpper
        If newMathuoc.Text.Length > 10 Then newMathuoc.Text = newMathuoc.Text.Substring(0, 10)
        ' Rows.Find returns Nothing for an unknown code, and IndexOf(Nothing) gives -1, so a free
        ' code skips straight to tao_thuoc.
        Dim row As DataRow = dtSet.Tables("Dsthuoc_kho").Rows.Find(newMathuoc.Text.Trim)
        If dtSet.Tables("Dsthuoc_kho").Rows.IndexOf(row) < 0 Then GoTo tao_thuoc

        ' A taken code is retried with a numeric suffix while keeping at most 10 characters.
        ' Digits 0 to 9 are appended to the first 9 characters, and 10 to 99 to the first 8. For
        ' example, "ABC" tries "ABC0" through "ABC9", then "ABC10" through "ABC99".
        Dim code As String, code2 As String
        If newMathuoc.Text.Length > 9 Then
            code = newMathuoc.Text.Substring(0, 9)
        Else
            code = newMathuoc.Text
        End If
        If newMathuoc.Text.Length > 8 Then
            code2 = newMathuoc.Text.Substring(0, 8)
        Else
            code2 = newMathuoc.Text
        End If
        For i As Integer = 0 To 99
            If i < 10 Then
                row = dtSet.Tables("Dsthuoc_kho").Rows.Find(code & i.ToString)
                If dtSet.Tables("Dsthuoc_kho").Rows.IndexOf(row) = -1 Then
                    newMathuoc.Text = code & i.ToString
                    GoTo tao_thuoc
                End If
            Else
                row = dtSet.Tables("Dsthuoc_kho").Rows.Find(code2 & i.ToString)
                If dtSet.Tables("Dsthuoc_kho").Rows.IndexOf(row) = -1 Then
                    newMathuoc.Text = code2 & i.ToString
                    GoTo tao_thuoc
                End If
            End If
        Next
        Dim whh As New frmDialog("Mã thuốc trùng lặp, vui lòng chọn mã khác")
        ' Setting the Tag marks the code as user-chosen, so TaoMaThuoc stops regenerating it from
        ' the name.
        newMathuoc.Tag = "x"
        Exit Sub
tao_thuoc:
        newTen_hluong.Text = newTen_hluong.Text.Trim
        ' Length caps applied here are: name 100, composition 150 or 50 depending on
        ' Opt.level_ext1, unit 10 and lot 20.
        If newTen_hluong.Text.Length > 100 Then newTen_hluong.Text = newTen_hluong.Text.Substring(0, 100)
        newThanhphan.Text = newThanhphan.Text.Trim
        If Opt.level_ext1 Then
            If newThanhphan.Text.Length > 150 Then
                newThanhphan.Text = newThanhphan.Text.Substring(0, 150)
            End If
        Else
            If newThanhphan.Text.Length > 50 Then
                newThanhphan.Text = newThanhphan.Text.Substring(0, 50)
            End If
        End If
        newDonvi.Text = newDonvi.Text.Trim
        If newDonvi.Text.Length > 10 Then newDonvi.Text = newDonvi.Text.Substring(0, 10)
        newSolo.Text = newSolo.Text.Trim
        If newSolo.Text.Length > 20 Then newSolo.Text = newSolo.Text.Substring(0, 20)

        ' Loading.agr is shared state that carries the code in and the result out.
        ' commissonCheckExist below, for example, reads the code from it and writes the query
        ' result back into it. A non-empty value afterwards means the code already exists in the
        ' database.
        Dim CheckExist As New Loading
        Loading.agr = newMathuoc.Text
        CheckExist.Command = "load_check_exist"
        CheckExist.RunLoadModal()

        If catchException() Then Exit Sub
        If Loading.agr <> "" Then
            Dim dlg As New frmDialog("Mã thuốc [" & newMathuoc.Text & "] đã được sử dụng, hãy đặt mã thuốc khác")
            ' Loading.agr is reset here so the found code does not leak into the next Loading
            ' command.
            Loading.agr = ""
            newMathuoc.Tag = "x"
            newMathuoc.Focus() : Exit Sub
        End If

        TabControl1.Enabled = False
        ' The code is saved before the input boxes are cleared, because the final Find needs it
        ' after newMathuoc is emptied.
        Dim convert As String = newMathuoc.Text
        BindingContext(dtViewKho).AddNew()
        ' The new row is addressed as Count - 1, which relies on AddNew appending it at the end of
        ' the view.
        dtViewKho(dtViewKho.Count - 1)("mathuoc") = newMathuoc.Text
        dtViewKho(dtViewKho.Count - 1)("ten_hluong") = newTen_hluong.Text
        dtViewKho(dtViewKho.Count - 1)("thanhphan") = newThanhphan.Text
        dtViewKho(dtViewKho.Count - 1)("handung") = tim.DoiNgayThang_input
        dtViewKho(dtViewKho.Count - 1)("ngaynhap") = tim2.DoiNgayThang_input
        dtViewKho(dtViewKho.Count - 1)("solo") = newSolo.Text
        dtViewKho(dtViewKho.Count - 1)("donvi") = newDonvi.Text
        dtViewKho(dtViewKho.Count - 1)("giagoc") = ExExcel.XoaDau(newGiagoc.Text)
        dtViewKho(dtViewKho.Count - 1)("dongia") = ExExcel.XoaDau(newDongia.Text)
        dtViewKho(dtViewKho.Count - 1)("doc") = ExExcel.XoaDau(newDoc.Text)
        Dim luu_new_soluong As String = ExExcel.XoaDau(newSoluong.Text).ToString
        dtViewKho(dtViewKho.Count - 1)("soluong") = ExExcel.XoaDau(newSoluong.Text)
        Dim thong_tin As String = Fenvaza.userx
        If thong_tin.Length > 24 Then
            thong_tin = thong_tin.Substring(0, 21) & "..."
        Else
            For x As Integer = 1 To 24 - thong_tin.Length
                thong_tin &= "~"
            Next
        End If

        For x As Integer = 1 To 19 - luu_new_soluong.Length
            luu_new_soluong &= "~"
        Next
        ' Unlike cmdThemLo, this thongtin uses "-" between the padded user and the padded
        ' quantity. It also appends "~" and the receipt code from txtMadonnhap.
        dtViewKho(dtViewKho.Count - 1)("thongtin") = thong_tin & "-" & luu_new_soluong & "~" & txtMadonnhap.Text
        dtViewKho(dtViewKho.Count - 1)("nhom") = newNhom.Text
        BindingContext(dtViewKho).EndCurrentEdit()
        TabControl1.Enabled = True
        Dim updateDb As New Loading
        updateDb.Command = "load_cap_nhat_kho"
        updateDb.RunLoadModal()
        If catchException() Then Exit Sub

        ' The input boxes are cleared only after a successful update; on an error they keep their
        ' values.
        newMathuoc.Text = ""
        newTen_hluong.Text = ""
        newThanhphan.Text = ""
        newHandung.Text = ""
        newNgaynhap.Text = ""
        newSolo.Text = ""
        newDonvi.Text = ""
        newGiagoc.Text = ""
        newDongia.Text = ""
        newSoluong.Text = ""
        newDoc.Text = ""

        dtViewKho.Sort = "mathuoc"
        Dim valueSelect As Integer = dtViewKho.Find(convert)
        BindingContext(dtViewKho).Position = valueSelect

        NurseWarning.command_to_close = True
        Fenvaza.Timer3.Interval = 500
    End Sub
    Friend Sub commissonCheckExist()
        ' ExecuteScalar returns the first column of the first matching row, or Nothing when no row
        ' matches, and this result replaces the code in Loading.agr. Errors are not rethrown.
        ' Instead Loading.runErr is set and the message is stored in ErrManagement.Err.
        Try
            cmd.Connection = con
            cmd.CommandText = "Select mathuoc from " & dsthuoc_kho & " where mathuoc=?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@mathuoc", Loading.agr)
            Loading.agr = cmd.ExecuteScalar
            cmd.Parameters.Clear()
        Catch ex As Exception
            Loading.runErr = True : ErrManagement.Err = ex.Message
        End Try
    End Sub
    Private Sub newMathuoc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newMathuoc.Validating
        ' Single quotes, double quotes and backslashes are stripped from the code, which is then
        ' upper-cased and cut to 10 characters.
        newMathuoc.Text = newMathuoc.Text.Trim.Replace("'", "").Replace("""", "").Replace("\", "").ToUpper
        If newMathuoc.Text.Length > 10 Then newMathuoc.Text = newMathuoc.Text.Substring(0, 10)
    End Sub
    Private Sub newHandung_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newHandung.Validating
        ' An empty expiry becomes 31/12 of the current year, and an unparseable one is reset to
        ' the same value. A valid one is rewritten as dd/MM/yyyy.
        If newHandung.Text.Trim = "" Then newHandung.Text = "31/12/" & Now.Year : Exit Sub
        Dim tim As DoiNgayThang_class = New DoiNgayThang_class(newHandung.Text)
        If newHandung.Text <> "1/1/2000" And Not tim.DoiNgayThang_check Then
            Dim dlg As New frmDialog("Hạn dùng phải có dạng ngày/tháng/năm")
            newHandung.Text = "31/12/" & Now.Year
            newHandung.Focus()
            Exit Sub
        End If
        newHandung.Text = Format(tim.DoiNgayThang_input, "dd/MM/yyyy")
    End Sub
    Private Sub newNgaynhap_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newNgaynhap.Validating
        ' An empty or unparseable entry date becomes today. Unlike expiry, there is no "1/1/2000"
        ' exemption here.
        If newNgaynhap.Text.Trim = "" Then newNgaynhap.Text = Format(Date.Now, "dd/MM/yyyy") : Exit Sub
        Dim tim As DoiNgayThang_class = New DoiNgayThang_class(newNgaynhap.Text)
        If Not tim.DoiNgayThang_check Then
            Dim dlg As New frmDialog("Ngày nhập phải có dạng ngày/tháng/năm")
            newNgaynhap.Text = Format(Date.Now, "dd/MM/yyyy")
            newNgaynhap.Focus()
            Exit Sub
        End If
        newNgaynhap.Text = Format(tim.DoiNgayThang_input, "dd/MM/yyyy")
    End Sub
    Private Sub newTen_hluong_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles newTen_hluong.Validating
        TaoMaThuoc()
    End Sub
    ''' <summary>
    ''' The item name is cleaned and its first letter capitalised. The date, price, quantity and doc
    ''' fields are then reset to defaults, which happens every time the name is validated. Unless
    ''' newMathuoc.Tag is set, a code is also derived from the name.
    ''' </summary>
    Friend Sub TaoMaThuoc()
        newTen_hluong.Text = newTen_hluong.Text.Replace("'", "").Replace("""", "").Replace("\", "")
        ' A name made only of spaces exits here, before Substring(0, 1) runs on what would be an
        ' empty string after TrimStart.
        If newTen_hluong.Text.Replace(" ", "") = "" Then Exit Sub
        newTen_hluong.Text = newTen_hluong.Text.TrimStart
        newTen_hluong.Text = newTen_hluong.Text.Substring(0, 1).ToUpper & newTen_hluong.Text.Substring(1, newTen_hluong.Text.Length - 1)
        newNgaynhap.Text = Format(Date.Now, "dd/MM/yyyy")
        newHandung.Text = Format(Date.Now, "dd/MM/yyyy")
        newGiagoc.Text = "0"
        newDongia.Text = "0"
        newSoluong.Text = "0"
        newDoc.Text = warn_num.ToString
        If newMathuoc.Tag IsNot Nothing Then  'Nếu ko check đc mã thuốc hoặc mã thuốc đã tồn tại thì sẽ không tạo mã thốc mới.
            Exit Sub
        End If

        'Hàm đổi Unicode
        Dim conver As New RemoveUnicode
        ' To build the code, the name passes through RemoveUnicode.Remove, loses spaces,
        ' parentheses and characters with Asc code 160, and is cut to 10 upper-case characters.
        ' For example, if Remove leaves "Vitamin C (500mg)" unchanged, the result is "VITAMINC50".
        Dim convert As String = newTen_hluong.Text.Trim
        convert = conver.Remove(convert)
        convert = convert.Replace(" ", "").Replace("(", "").Replace(")", "")
        Dim convert_return As String = ""
        For i As Integer = 0 To convert.Length - 1
            If Asc(convert(i)) <> 160 Then
                convert_return &= convert(i)
            End If
        Next
        convert = convert_return

        If convert.Length > 10 Then
            newMathuoc.Text = convert.Substring(0, 10).ToUpper
        Else
            newMathuoc.Text = convert.ToUpper
        End If
    End Sub
#End Region
    Sub New()
        Me.InitializeComponent()
    End Sub
    Friend dsNhom As New ArrayList, comboSource As New Dictionary(Of String, String)
#Region " Form event "
    Private Sub cmdXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa.Click
        ' Deletion requires a selected code, a non-empty grid and a quantity of exactly "0".
        If delMathuoc.Text = "" Then Exit Sub
        If dgvDSthuoc.RowCount = 0 Then Exit Sub
        If delSoluong.Text.Trim <> "0" Then
            Dim dlg As New frmDialog("Phải chỉnh số lượng về 0 trước khi xóa!")
            Exit Sub
        End If
        Dim vi_tri As Integer = BindingContext(dtViewKho).Position
        ' The group number is the text after the first 11 characters of dsnhomthuoc, or "0" when
        ' nothing follows. It is passed to DongLog as an integer for the WriteLog row.
        Dim nhomThuoc As String = dsnhomthuoc.Substring(11)
        If nhomThuoc = "" Then nhomThuoc = "0"
        '------------------------------------
        '   Thêm hành động vào bảng WriteLog
        sqllog1 = "INSERT INTO WriteLog(date_change, code, name, lot, method, user_do, db) VALUES "
        ' sqllog1 and sqllog2 hold a single WriteLog insert built from the current time, code,
        ' name, lot and user.
        ReDim sqllog2(0)
        sqllog2(0) = DongLog(0, {Format(Now, "yyyy-MM-dd HH:mm:ss"), txtMathuoc.Text, dtViewKho(vi_tri)("ten_hluong").ToString, dtViewKho(vi_tri)("solo").ToString}, 0, Fenvaza.userx, CInt(nhomThuoc))
        sqllog1 &= sqllog2(0)
        '------------------------------------
        cmd.CommandText = "Select soluong from " & dsthuoc_kho & " Where mathuoc ='" & delMathuoc.Text & "' and del is null"

        ' A row with an empty daban field is removed outright. Otherwise it is kept and marked
        ' with del = 1 and quantity 0, which hides it from the txtLook filter.
        If dtViewKho(vi_tri)("daban").ToString = "" Then
            dtViewKho.Delete(vi_tri)
        Else
            delDel.Text = "1"
            delSoluong.Text = "0"
            ' WriteValue pushes the two text boxes into the bound row before the position moves
            ' away from it.
            CType(delDel.DataBindings(0), Binding).WriteValue()
            CType(delSoluong.DataBindings(0), Binding).WriteValue()
            BindingContext(dtViewKho).Position -= 1
        End If
        Dim updateDb As New Loading
        updateDb.Command = "load_cap_nhat_kho"
        ' "delete_log" reaches the update command through the shared Loading.agr.
        Loading.agr = "delete_log"
        updateDb.RunLoadModal()
        If catchException() Then Exit Sub

        NurseWarning.command_to_close = True
        Fenvaza.Timer3.Interval = 500
    End Sub

#Region " fired when click on other menuKho item "

    Friend runXoa As Boolean = False

#Region " Menu Nhom Thuoc "

    Private Sub DoiTenNhom_Click(sender As Object, e As EventArgs) Handles DoiTenNhom.Click
        ' The node titled "." cannot be renamed or deleted. Adding a group does not depend on the
        ' selected node.
        If treeNhomThuoc.SelectedNode.Text = "." Then Exit Sub
        Dim option_doi_ten_nhom As New frmMenuNhom("ĐỔI TÊN nhóm:", treeNhomThuoc.SelectedNode.Text, menuSuaNhom, Fenvaza.userx)
    End Sub
    Private Sub ThemNhom_Click(sender As Object, e As EventArgs) Handles ThemNhom.Click
        Dim option_doi_ten_nhom As New frmMenuNhom("THÊM nhóm:", menuSuaNhom, Fenvaza.userx)
    End Sub
    Private Sub XoaNhom_Click(sender As Object, e As EventArgs) Handles XoaNhom.Click
        If treeNhomThuoc.SelectedNode.Text = "." Then Exit Sub
        Dim option_doi_ten_nhom As New frmMenuNhom("XÓA nhóm:", treeNhomThuoc.SelectedNode.Text, menuSuaNhom, Fenvaza.userx)
    End Sub
#End Region
#End Region

    Private Sub frmNhapKho_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing clears the bNhapkho flag and, after setting allowClose, closes frmListPM if it
        ' exists. It then overwrites config.bin in the application folder with db serialized by
        ' BinaryFormatter.
        Fenvaza.bNhapkho = False
        If frmListPM IsNot Nothing Then BietDuocTool.allowClose = True : frmListPM.Close()
        Dim ofst As New System.IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
        Dim coffj As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        coffj.Serialize(ofst, db)
        ofst.Close()
        tblListNgay.Clear()
    End Sub
#End Region
    Dim listThuocXoa As New List(Of String)
    ''' <summary>
    ''' cmdThemLo_Click stores the item code text here after a lot is added successfully.
    ''' </summary>
    Dim themlo As String = ""
End Class
