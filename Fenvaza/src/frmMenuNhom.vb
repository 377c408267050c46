''' <summary>
''' A modal dialog asks for a group name and, depending on its exact title, renames, adds or deletes
''' a medicine group shown on the NhapKho form, or in a fourth mode only confirms. Each constructor
''' with a title positions the dialog and calls ShowDialog itself, so building one of them displays
''' it and blocks the caller. On confirm, the handler edits NhapKho's dsNhom list, tree, combo boxes
''' and the cached Dsnhomthuoc table, records the action in Shared fields, closes, and then runs a
''' Loading command modally. commissionMenuNhom and commissionXoaNhom push the change to the
''' database and write a WriteLog row from those Shared fields. Failures go into Loading.runErr and
''' ErrManagement.Err, which catchException polls.
''' </summary>
Public Class frmMenuNhom
    ''' <summary>
    ''' Screen position that the Load handler applies, taken either from the mouse or from the
    ''' context menu that opened the dialog.
    ''' </summary>
    Dim x As Integer
    Dim y As Integer
    ''' <summary>
    ''' Group name to prefill in TextBox1. It is left empty by the constructors that take no group,
    ''' so Load keeps the box blank.
    ''' </summary>
    Dim textNhom As String = ""
    ''' <summary>
    ''' These are Shared so the last confirmed action survives closing the dialog.
    ''' commissionMenuNhom, commissionXoaNhom and addLogParameters then read them; act ("change",
    ''' "add" or "delete") picks which log statement is built.
    ''' </summary>
    Shared old_name As String
    Shared new_name As String
    Shared action As String
    Shared act As String = ""
    Shared user As String
    ''' <summary>
    ''' Everything after the first 11 characters of Multi.dsnhomthuoc, or "0" when nothing follows.
    ''' It is logged as the db value through CInt, so it must be numeric, and the table name must
    ''' have at least 11 characters.
    ''' </summary>
    Dim d As String 'khai bao
    ''' <summary>
    ''' Result the caller reads after the dialog closes. Cancel sets False; only the confirm button
    ''' in the don_thuoc_muon_form mode sets True.
    ''' </summary>
    Public Shared returnv As Boolean
    ''' <summary>
    ''' Set only by the title-only constructor. Confirm then just returns True instead of editing
    ''' groups.
    ''' </summary>
    Dim don_thuoc_muon_form As Boolean = False
    Public Sub New()
        InitializeComponent()
        d = Multi.dsnhomthuoc.Substring(11)
        If d = "" Then d = "0"
    End Sub
    Public Sub New(ByVal tieude As String)
        Me.New()
        Me.Text = tieude
        ' Places the dialog up and to the left of the cursor. For example, a mouse at (800, 600)
        ' gives Left 450 and Top 300.
        x = System.Windows.Forms.Control.MousePosition.X - 350
        y = System.Windows.Forms.Control.MousePosition.Y - 300
        don_thuoc_muon_form = True
        Me.ShowDialog()
    End Sub
    Public Sub New(ByVal tieude As String, ByVal menu As ContextMenuStrip, Optional ByVal u As String = "")
        Me.New()
        Me.Text = tieude
        y = menu.Top
        x = menu.Left
        user = u
        Me.ShowDialog()
    End Sub
    Public Sub New(ByVal tieude As String, ByVal nhom As String, ByVal menu As ContextMenuStrip, Optional ByVal u As String = "")
        Me.New()
        Me.Text = tieude
        y = menu.Top
        x = menu.Left
        textNhom = nhom
        ' For deletion the name only identifies the group, so the box is made read-only and
        ' tinted.
        If tieude = "XÓA nhóm:" Then
            Me.TextBox1.ReadOnly = True
            Me.TextBox1.BackColor = Color.Pink
            Me.TextBox1.TabIndex = 3
        End If
        user = u
        Me.ShowDialog()
    End Sub

    Private Sub cmdHuyBo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHuyBo.Click
        returnv = False
        Me.Close()
    End Sub
    Private Sub frmMenuNhom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = y
        Me.Left = x
        If Not textNhom = "" Then Me.TextBox1.Text = textNhom
    End Sub
    Private Sub cmdXacNhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXacNhan.Click
        If don_thuoc_muon_form Then
            returnv = True
            Me.Close()
        Else
            ' Quotes and backslashes are removed and the name is cut to 30 characters after
            ' trimming. For example, "  O'Brien " becomes "OBrien".
            Me.TextBox1.Text = Me.TextBox1.Text.Trim.Replace("'", "").Replace("""", "").Replace("\", "") 'Xóa khoảng trắng, dấu '
            If Me.TextBox1.Text.Length > 30 Then
                Me.TextBox1.Text = Me.TextBox1.Text.Substring(0, 30)
            End If
            ' The operation is chosen by comparing the dialog title to these exact strings. A
            ' caller passing any other title gets no action.
            Select Case Me.Text
                Case "ĐỔI TÊN nhóm:"
                    ' Node keys are group ids (manhom). Key 0 is the default group, which cannot
                    ' be renamed or deleted.
                    If Fenvaza.NhapKho.treeNhomThuoc.SelectedNode.Name = 0 Then
                        Dim message1 As New frmDialog("Đây là nhóm mặc định, không thể đổi tên nhóm này")
                        Return
                    End If
                    ' "@" is stripped because dsNhom stores each group as "name@id". A name
                    ' containing "@" would split wrongly when the tree is rebuilt.
                    Me.TextBox1.Text = Me.TextBox1.Text.Replace("@", "")
                    ' "." is refused because the tree's trailing search node uses that text.
                    If Me.TextBox1.Text.Trim = "" Or Me.TextBox1.Text.Trim = "." Then
                        Dim message1 As New frmDialog("Hãy nhập tên nhóm!")
                        Me.TextBox1.Focus()
                        Return
                    End If
                    With Fenvaza.NhapKho
                        action = "Đổi tên nhóm"
                        old_name = .treeNhomThuoc.SelectedNode.Text
                        new_name = Me.TextBox1.Text
                        act = "change"
                        Dim ken As String = .treeNhomThuoc.SelectedNode.Name
                        Dim index As Integer = .treeNhomThuoc.Nodes.IndexOfKey(ken)
                        ' The dsNhom entry is found by the old text plus id, so it must match the
                        ' node exactly. Sorting the rebuilt list keeps the groups in name order.
                        .dsNhom.Remove(.treeNhomThuoc.SelectedNode.Text & "@" & ken)
                        .dsNhom.Add(Me.TextBox1.Text & "@" & ken)
                        .dsNhom.Sort()
                        .treeNhomThuoc.Nodes.Clear()
                        Dim maxtree As Integer = 0
                        ' The tree is rebuilt from dsNhom. For example, "Vitamin@7" becomes a node
                        ' with key "7" and text "Vitamin", while maxtree tracks the largest id.
                        For i = 0 To .dsNhom.Count - 1
                            Dim j As String() = Split(.dsNhom(i), "@")
                            .treeNhomThuoc.Nodes.Add(j(1), j(0), 0)
                            If CInt(j(1)) > maxtree Then maxtree = j(1)
                        Next
                        ' The extra "." node gets a key one above the largest id. With ids 0, 3
                        ' and 7 its key is "8".
                        maxtree = maxtree + 1
                        .treeNhomThuoc.Nodes.Add(maxtree.ToString, ".") 'Dùng cho phần tìm thuốc
                        .treeNhomThuoc.SelectedNode = .treeNhomThuoc.Nodes(ken)
                        ' Assigning a fresh BindingSource makes both combo boxes pick up the
                        ' renamed entry.
                        .comboSource(ken) = Me.TextBox1.Text
                        .cmbNhom.DataSource = New BindingSource(.comboSource, Nothing)
                        .cmbNhom.DisplayMember = "Value"
                        .cmbNhom.ValueMember = "Key"
                        .cmbNhom2.DataSource = New BindingSource(.comboSource, Nothing)
                        .cmbNhom2.DisplayMember = "Value"
                        .cmbNhom2.ValueMember = "Key"
                        ' With no stock rows in view the combo is left unselected; otherwise it
                        ' follows the renamed group.
                        If .dtViewKho.Count = 0 Then
                            .cmbNhom.SelectedIndex = -1
                        Else
                            .cmbNhom.SelectedValue = .treeNhomThuoc.SelectedNode.Name
                        End If
                        .lbThuocVT.Text = Me.TextBox1.Text
                        .VitriCheckBox()
                        ' Rows.Find needs the table's primary key on manhom. The edited row is
                        ' written to the database later by adapter1.Update in commissionMenuNhom.
                        Dim dR As DataRow = Connecting.dtSet.Tables("Dsnhomthuoc").Rows.Find(ken)
                        dR("tennhom") = Me.TextBox1.Text
                    End With
                    ' The dialog closes first, then the loader runs the commit modally.
                    ' catchException decides whether the whole NhapKho form must close.
                    Me.Close()
                    Dim loader As Loading = New Loading()
                    loader.Command = "load_menu_nhom"
                    loader.RunLoadModal()
                    Dim nhom_error As Boolean = Me.catchException()
                    If nhom_error Then
                        Fenvaza.NhapKho.Close()
                    End If
                Case "THÊM nhóm:"
                    Me.TextBox1.Text = Me.TextBox1.Text.Replace("@", "")
                    If Me.TextBox1.Text.Trim = "" Or Me.TextBox1.Text.Trim = "." Then
                        Dim message1 As New frmDialog("Hãy nhập tên nhóm!")
                        Me.TextBox1.Focus()
                        Return
                    End If
                    ' The new id is one above the current maximum in the database table. For
                    ' example, a max of 12 gives 13.
                    Connecting.cmd.CommandText = "Select Max(manhom) from " & Multi.dsnhomthuoc & ""
                    Dim ma As Integer = Connecting.cmd.ExecuteScalar
                    ma = ma + 1
                    With Fenvaza.NhapKho
                        action = "Thêm nhóm mới"
                        old_name = ""
                        new_name = Me.TextBox1.Text
                        act = "add"
                        Dim vitri As Integer = CInt(.treeNhomThuoc.Nodes(Fenvaza.NhapKho.treeNhomThuoc.Nodes.Count - 1).Name)
                        .dsNhom.Add(Me.TextBox1.Text & "@" & ma.ToString) 'Thêm tên và mã vào biến dsNhom.
                        .dsNhom.Sort() 'Sắp xếp tên các nhóm.
                        .treeNhomThuoc.Nodes.Clear() 'Xóa tất cả các nút trong menu nhóm để chuẩn bị thêm lại - công việc 1: Bỏ thuốc ở nút không phải thư mục ra.
                        'Add lai group va so vao treeView
                        Dim maxtree As Integer = 0
                        For i = 0 To .dsNhom.Count - 1
                            Dim j As String() = Split(.dsNhom(i), "@")
                            .treeNhomThuoc.Nodes.Add(j(1), j(0), 0)
                            If CInt(j(1)) > maxtree Then maxtree = j(1)
                        Next
                        maxtree = maxtree + 1
                        .treeNhomThuoc.Nodes.Add(maxtree.ToString, ".") 'Dùng cho phần tìm thuốc
                        ' The new group is selected by its id key, which the rebuild above just
                        ' created.
                        .treeNhomThuoc.SelectedNode = .treeNhomThuoc.Nodes(CStr(ma))
                        'Insert vao table Dsnhomthuoc
                        Dim dr As DataRow = Connecting.dtSet.Tables("Dsnhomthuoc").NewRow
                        dr("manhom") = ma
                        dr("tennhom") = Me.TextBox1.Text
                        Connecting.dtSet.Tables("Dsnhomthuoc").Rows.Add(dr)
                        'Dua tu dsNhom vao combobox cua tabPage nhap kho de cho nguoi dung chon
                        .comboSource.Clear()
                        For i = 0 To .dsNhom.Count - 1
                            Dim j As String() = Split(.dsNhom(i).ToString, "@")
                            .comboSource.Add(j(1), j(0))
                        Next
                        .cmbNhom.DataSource = New BindingSource(.comboSource, Nothing)
                        .cmbNhom.DisplayMember = "Value"
                        .cmbNhom.ValueMember = "Key"
                        .cmbNhom.SelectedIndex = -1 'Chọn rỗng cho combobox
                        .cmbNhom2.DataSource = New BindingSource(.comboSource, Nothing)
                        .cmbNhom2.DisplayMember = "Value"
                        .cmbNhom2.ValueMember = "Key"
                        .cmbNhom2.SelectedIndex = -1 'Chọn rỗng cho combobox
                    End With
                    Me.Close()
                    Dim loader As Loading = New Loading()
                    loader.Command = "load_menu_nhom"
                    loader.RunLoadModal()
                    Dim nhom_error As Boolean = Me.catchException()
                    If nhom_error Then
                        Fenvaza.NhapKho.Close()
                    End If
                Case "XÓA nhóm:"
                    If Fenvaza.NhapKho.treeNhomThuoc.SelectedNode.Name = 0 Then
                        Dim message1 As New frmDialog("Đây là nhóm mặc định, không thể xóa nhóm này")
                        Return
                    End If
                    ' A group can only be deleted once the stock view shows no items in it.
                    If Fenvaza.NhapKho.dtViewKho.Count > 0 Then
                        Dim message2 As New frmDialog("Phải chuyển tất cả thuốc/vật tư ra khỏi nhóm trước khi xóa nhóm.")
                        Return
                    End If
                    ' The id is captured before the selection moves and reaches commissionXoaNhom
                    ' through Loading.agr.
                    Dim nhomSend As String = Fenvaza.NhapKho.treeNhomThuoc.SelectedNode.Name
                    With Fenvaza.NhapKho
                        action = "Xóa nhóm thuốc"
                        old_name = .treeNhomThuoc.SelectedNode.Text
                        new_name = ""
                        act = "delete"
                        Dim ken As String = .treeNhomThuoc.SelectedNode.Name
                        Dim index As Integer = .treeNhomThuoc.Nodes.IndexOfKey(ken)
                        .dsNhom.Remove(.treeNhomThuoc.SelectedNode.Text & "@" & ken)
                        .dsNhom.Sort()
                        ' Only the one node is removed; the tree is not rebuilt, so the "." node
                        ' keeps its key.
                        .treeNhomThuoc.Nodes.RemoveByKey(ken)
                        ' The node just before the removed one becomes selected. When the first
                        ' node was removed, no selection is set here.
                        If index > 0 Then
                            .treeNhomThuoc.SelectedNode = .treeNhomThuoc.Nodes(index - 1)
                        End If
                        .comboSource.Remove(ken)
                        .cmbNhom.DataSource = New BindingSource(.comboSource, Nothing)
                        .cmbNhom.DisplayMember = "Value"
                        .cmbNhom.ValueMember = "Key"
                        .cmbNhom2.DataSource = New BindingSource(.comboSource, Nothing)
                        .cmbNhom2.DisplayMember = "Value"
                        .cmbNhom2.ValueMember = "Key"
                        ' The combo clears when txtNhom is empty; otherwise it shows the group
                        ' named in lbThuocVT.
                        If .txtNhom.Text = "" Then
                            .cmbNhom.SelectedIndex = -1
                        Else
                            .cmbNhom.Text = .lbThuocVT.Text
                        End If
                    End With
                    Me.Close()
                    Dim loader As Loading = New Loading()
                    Loading.agr = nhomSend
                    loader.Command = "load_xoa_nhom"
                    loader.RunLoadModal()
                    Dim nhom_error As Boolean = Me.catchException()
                    If nhom_error Then
                        Fenvaza.NhapKho.Close()
                    End If
            End Select
    
        End If
    End Sub
    ''' <summary>
    ''' Commits the cached Dsnhomthuoc edits through adapter1, then logs a rename or an addition.
    ''' Each error is recorded rather than thrown, so the log insert is still attempted after a
    ''' failed update.
    ''' </summary>
    Friend Sub commissionMenuNhom()
        Try
            Connecting.adapter1.Update(Connecting.dtSet, "Dsnhomthuoc")
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
        ' The literal 2 fills the method column. Only the other columns are "?" placeholders.
        If act = "change" Then
            Wlog.sqllog1 = "INSERT INTO WriteLog(date_change, name, old_value, new_value, method, user_do, db) VALUES "
            ReDim Wlog.sqllog2(0)
            Wlog.sqllog2(0) = "(?, ?, ?, ?, 2, ?, ?)"
        ElseIf act = "add" Then
            Wlog.sqllog1 = "INSERT INTO WriteLog(date_change, name, new_value, method, user_do, db) VALUES "
            ReDim Wlog.sqllog2(0)
            Wlog.sqllog2(0) = "(?, ?, ?, 2, ?, ?)"
        End If
        ' A single value tuple is appended, giving one INSERT of one row.
        Wlog.sqllog1 = Wlog.sqllog1 & Wlog.sqllog2(0)
        Connecting.cmd.CommandText = Wlog.sqllog1
        addLogParameters()
        Try
            Connecting.cmd.ExecuteNonQuery()
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        Finally
            ' Clearing in Finally leaves the shared command without stale parameters for its next
            ' use, even when the insert fails.
            Connecting.cmd.Parameters.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' The number of values added matches the placeholders of each statement. Change adds 6 (date,
    ''' name, old, new, user, db), while add and delete each add 5.
    ''' </summary>
    Private Sub addLogParameters()
        Connecting.cmd.Parameters.Clear()
        ' The date is passed as text in "yyyy-MM-dd HH:mm:ss" form; If(..., "") turns unset Shared
        ' fields into empty strings. The placeholders are positional "?" (MySql.Data refuses named ones
        ' on the shared cmd after a "?" statement), so only the values the act's row holds are added,
        ' in its order: no old value when adding, no new value when deleting.
        Connecting.cmd.Parameters.AddWithValue("@date_change", Format(Now, "yyyy-MM-dd HH:mm:ss"))
        Connecting.cmd.Parameters.AddWithValue("@name", If(action, ""))
        If act <> "add" Then Connecting.cmd.Parameters.AddWithValue("@old_value", If(old_name, ""))
        If act <> "delete" Then Connecting.cmd.Parameters.AddWithValue("@new_value", If(new_name, ""))
        Connecting.cmd.Parameters.AddWithValue("@user_do", If(user, ""))
        Connecting.cmd.Parameters.AddWithValue("@db", CInt(d))
    End Sub
    ''' <summary>
    ''' Deletes the group by id with a direct statement, then refills the cached table from the
    ''' database. The cache then matches the database without a pending DataRow deletion.
    ''' Loading.agr is concatenated into the SQL as the id.
    ''' </summary>
    Friend Sub commissionXoaNhom()
        Try
            Connecting.cmd.CommandText = "Delete from " & Multi.dsnhomthuoc & " Where manhom =" & Loading.agr
            Connecting.cmd.ExecuteNonQuery()
            Connecting.dtSet.Tables("Dsnhomthuoc").Clear()
            Connecting.adapter1.Fill(Connecting.dtSet, "Dsnhomthuoc")
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
        ' A log row is written only for a deletion. Its five placeholders match addLogParameters
        ' leaving out the new value.
        If act = "delete" Then
            Wlog.sqllog1 = "INSERT INTO WriteLog(date_change, name, old_value, method, user_do, db) VALUES "
            ReDim Wlog.sqllog2(0)
            Wlog.sqllog2(0) = "(?, ?, ?, 2, ?, ?)"
            Wlog.sqllog1 = Wlog.sqllog1 & Wlog.sqllog2(0)
            Connecting.cmd.CommandText = Wlog.sqllog1
            addLogParameters()
            Try
                Connecting.cmd.ExecuteNonQuery()
            Catch ex As Exception
                Loading.runErr = True
                ErrManagement.Err = ex.Message
            Finally
                Connecting.cmd.Parameters.Clear()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Loops without pausing until Loading reports an error or completion, and runErr is checked
    ''' first so an error wins. It returns True after showing the error and closing the dialog, and
    ''' False on a clean finish.
    ''' </summary>
    Private Function catchException() As Boolean
        While True
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            ElseIf Loading.doneRun And Not Loading.runErr Then
                Exit While
            End If
        End While
        Return False
    End Function
End Class
