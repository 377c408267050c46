''' <summary>
''' Manages the pharmacy counters stored column by column in Multi.mtp.dbSelected. In that array,
''' row 0 is the id, row 1 the display name, row 2 the menu item name, row 3 the order, row 4 the
''' in-use flag and row 5 the hidden flag. The list box and the menuMulti dropdown on Fenvaza are
''' both rebuilt from the array, so each handler changes the array first, then calls LoadList and
''' ReLoadMenu, and then writes the change to the database. That write puts SQL into the shared
''' Connecting.cmd and runs it through a modal Loading with Command "creat_DB", after which
''' catchException waits on Loading's shared flags.
''' </summary>
Public Class SelectDB

    Private Sub SelectDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadList()
    End Sub
    ''' <summary>
    ''' Rebuilds the list so that item k shows column k's name, adding the " (Ẩn)" suffix when the
    ''' hidden flag in row 5 is "1"; Find strips that same suffix to map an item back to its column.
    ''' </summary>
    Private Sub LoadList()
        ListBox1.Items.Clear()
        Dim str As String
        For i As Integer = 0 To Multi.mtp.dbSelected.GetLength(1) - 1
            str = Multi.mtp.dbSelected(1, i)
            If (Multi.mtp.dbSelected(5, i) = "1") Then
                str += " (Ẩn)"
            End If
            ListBox1.Items.Add(str)
        Next
    End Sub
    Private Sub btnThem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThem.Click
        If (MessageBox.Show("Lưu ý: một khi tạo cơ sở dữ liệu cho quầy thuốc mới sẽ không thể xóa bỏ cơ sở dữ liệu này. Cho nên chỉ tạo mới nếu thực sự cần thiết. Đồng ý tạo mới?", "Thông tin", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No) Then Exit Sub
        Dim checker As New CheckPass("Hãy nhập mật khẩu của bạn trước khi tạo cơ sở dữ liệu cho quầy thuốc mới")
        ' Goes on only when the shared CheckPass.checktrue flag is True after the check object has
        ' been created.
        If CheckPass.checktrue = False Then Exit Sub
        ' The new id is one more than the largest id in row 0. For example, ids 0, 1 and 2 give m
        ' = 3, and the order value and default name then use m + 1 = 4.
        Dim m As Integer = 0
        For i As Integer = 0 To Multi.mtp.dbSelected.GetLength(1) - 1
            If (Multi.mtp.dbSelected(0, i) > m) Then m = Multi.mtp.dbSelected(0, i)
        Next
        m += 1

        Dim strsql As String = ""
        ' For MySQL, every statement is joined into one batch in strsql and sent in a single run
        ' further down; each table name carries the suffix m.
        If Connecting.db.typeDB = "mysql" Then
            strsql = "CREATE TABLE `dsthuoc_ban" & m & "` (`stt` int(11) NOT NULL AUTO_INCREMENT,`ngayban` timestamp NOT NULL DEFAULT '0000-00-00 00:00:00',`mathuoc` varchar(15) DEFAULT NULL,`slban` smallint(6) DEFAULT NULL,`hoadonID` varchar(25) DEFAULT 'HD.00.00.00.00.00.0000',`ghichu` varchar(50) DEFAULT NULL,`thanhtien_thuc` double DEFAULT '0',`nguoiban` varchar(50) DEFAULT NULL,`tienvon` double DEFAULT '0',`done` smallint(6) DEFAULT '0',`nguoimua` varchar(30) DEFAULT NULL,PRIMARY KEY (`stt`)) ENGINE=InnoDB AUTO_INCREMENT=0 DEFAULT CHARSET=utf8; "
            ' The _key tables are change logs filled by the triggers below, with one row per
            ' insert, update or delete and act set to ADD (the column default), UPD or DEL.
            strsql += "CREATE TABLE `dsthuoc_ban_key" & m & "` (`id` bigint(11) unsigned NOT NULL AUTO_INCREMENT,`stt_key` int(11) NOT NULL,`act` varchar(3) NOT NULL DEFAULT 'ADD',PRIMARY KEY (`id`)) ENGINE=InnoDB AUTO_INCREMENT=0 DEFAULT CHARSET=utf8; "
            strsql += "CREATE TABLE `dsthuoc_kho" & m & "` (`mathuoc` varchar(15) NOT NULL,`ten_hluong` varchar(100) DEFAULT NULL,`thanhphan` varchar(50) DEFAULT NULL,`nhom` int(11) NOT NULL DEFAULT '0',`donvi` varchar(10) DEFAULT NULL,`soluong` int(11) NOT NULL DEFAULT '0',`handung` datetime NOT NULL,`ngaynhap` timestamp NULL DEFAULT '0000-00-00 00:00:00',`solo` varchar(20) DEFAULT NULL,`dongia` double DEFAULT '0',`doc` int(11) NOT NULL DEFAULT '0',`thongtin` varchar(100) DEFAULT NULL,`giagoc` double DEFAULT '0',`daban` datetime DEFAULT NULL,`tempx` int(11) DEFAULT NULL,`del` tinyint(3) unsigned DEFAULT NULL,`quycach` VARCHAR(50) DEFAULT NULL,`sodangky` VARCHAR(50) DEFAULT NULL,`nhasanxuat` VARCHAR(150) DEFAULT NULL,`nhacungcap` VARCHAR(150) DEFAULT NULL,PRIMARY KEY (`mathuoc`)) ENGINE=InnoDB DEFAULT CHARSET=utf8; "
            strsql += "CREATE TABLE `dsthuoc_kho_key" & m & "` (`id` bigint(11) unsigned NOT NULL AUTO_INCREMENT,`mathuoc_key` varchar(15) NOT NULL,`act` varchar(3) NOT NULL DEFAULT 'ADD',PRIMARY KEY (`id`)) ENGINE=InnoDB AUTO_INCREMENT=0 DEFAULT CHARSET=utf8; "
            strsql += "CREATE TABLE `donkesan" & m & "` ( `stt` int(11) NOT NULL,`tenbenh` varchar(100) NOT NULL,`dtuong` tinyint(3) unsigned DEFAULT '1',`thuoc1` varchar(15) DEFAULT NULL,`sluong1` varchar(10) DEFAULT NULL,`slan1` varchar(5) DEFAULT NULL,`svien1` varchar(5) DEFAULT NULL,`cdung1` varchar(15) DEFAULT NULL,`sdung1` varchar(10) DEFAULT NULL,`thuoc2` varchar(15) DEFAULT NULL,`sluong2` varchar(10) DEFAULT NULL,`slan2` varchar(5) DEFAULT NULL,`svien2` varchar(5) DEFAULT NULL,`cdung2` varchar(15) DEFAULT NULL,`sdung2` varchar(10) DEFAULT NULL,`thuoc3` varchar(15) DEFAULT NULL,`sluong3` varchar(10) DEFAULT NULL,`slan3` varchar(5) DEFAULT NULL,`svien3` varchar(5) DEFAULT NULL,`cdung3` varchar(15) DEFAULT NULL,`sdung3` varchar(10) DEFAULT NULL,`thuoc4` varchar(15) DEFAULT NULL,`sluong4` varchar(10) DEFAULT NULL,`slan4` varchar(5) DEFAULT NULL,`svien4` varchar(5) DEFAULT NULL,`cdung4` varchar(15) DEFAULT NULL,`sdung4` varchar(10) DEFAULT NULL,`thuoc5` varchar(15) DEFAULT NULL,`sluong5` varchar(10) DEFAULT NULL,`slan5` varchar(5) DEFAULT NULL,`svien5` varchar(5) DEFAULT NULL,`cdung5` varchar(15) DEFAULT NULL,`sdung5` varchar(10) DEFAULT NULL,`thuoc6` varchar(15) DEFAULT NULL,`sluong6` varchar(10) DEFAULT NULL,`slan6` varchar(5) DEFAULT NULL,`svien6` varchar(5) DEFAULT NULL,`cdung6` varchar(15) DEFAULT NULL,`sdung6` varchar(10) DEFAULT NULL,`thuoc7` varchar(15) DEFAULT NULL,`sluong7` varchar(10) DEFAULT NULL,`slan7` varchar(5) DEFAULT NULL,`svien7` varchar(5) DEFAULT NULL,`cdung7` varchar(15) DEFAULT NULL,`sdung7` varchar(10) DEFAULT NULL,PRIMARY KEY (`stt`)) ENGINE=InnoDB DEFAULT CHARSET=utf8;"
            ' Each new group table starts with group 0 as the catch-all group, and
            ' dsthuoc_kho.nhom defaults to 0 so that it points there.
            strsql += "CREATE TABLE `dsnhomthuoc" & m & "` (`manhom` int(11) NOT NULL,`tennhom` varchar(30) NOT NULL,PRIMARY KEY (`manhom`)) ENGINE=InnoDB DEFAULT CHARSET=utf8; INSERT INTO `dsnhomthuoc" & m & "` VALUES (0,'zzChưa phân nhóm'); "
            ' The new dsquaythuoc row holds m + 1, m, the default name, the menu item name, 0 and
            ' three empty strings, the same values that UpdateList writes into the array.
            strsql += "INSERT INTO dsquaythuoc values(" & m + 1 & "," & m & ",'Quầy thuốc số " & m + 1 & "','menuQuaythuoc" & m + 1 & "',0,'','',''); "
            'trigger 1
            strsql += "/*!50003 CREATE TRIGGER `dsthuoc_ban" & m & "_AFTER_INSERT` AFTER INSERT ON `dsthuoc_ban" & m & "` FOR EACH ROW BEGIN Insert into dsthuoc_ban_key" & m & "(stt_key) values(new.stt); END */; "
            strsql += "/*!50003 CREATE TRIGGER `dsthuoc_ban" & m & "_AFTER_UPDATE` AFTER UPDATE ON `dsthuoc_ban" & m & "` FOR EACH ROW BEGIN Insert into dsthuoc_ban_key" & m & "(stt_key,act) values(new.stt,'UPD'); END */; "
            strsql += "/*!50003 CREATE TRIGGER `dsthuoc_ban" & m & "_AFTER_DELETE` AFTER DELETE ON `dsthuoc_ban" & m & "` FOR EACH ROW BEGIN Insert into dsthuoc_ban_key" & m & "(stt_key,act) values(old.stt ,'DEL'); END */; "
            'trigger 2
            strsql += "/*!50003 CREATE TRIGGER `dsthuoc_kho" & m & "_AFTER_INSERT` AFTER INSERT ON `dsthuoc_kho" & m & "` FOR EACH ROW BEGIN Insert into dsthuoc_kho_key" & m & "(mathuoc_key) values(new.mathuoc); END */; "
            ' These triggers work the same way for the stock table, logging mathuoc into
            ' dsthuoc_kho_key m.
            strsql += "/*!50003 CREATE TRIGGER `dsthuoc_kho" & m & "_AFTER_UPDATE` AFTER UPDATE ON `dsthuoc_kho" & m & "` FOR EACH ROW BEGIN Insert into dsthuoc_kho_key" & m & "(mathuoc_key,act) values(new.mathuoc,'UPD'); END */; "
            strsql += "/*!50003 CREATE TRIGGER `dsthuoc_kho" & m & "_AFTER_DELETE` AFTER DELETE ON `dsthuoc_kho" & m & "` FOR EACH ROW BEGIN Insert into dsthuoc_kho_key" & m & "(mathuoc_key,act) values(old.mathuoc ,'DEL'); END */; "
        ElseIf Connecting.db.typeDB = "oledb" Then
            ' Waits until no other OLE DB command is running, then claims the shared connection.
            ' The flag is cleared once the commands below have finished or one of them has failed.
            While Connecting._onlyOneConnect <> 0
            End While
            Connecting._onlyOneConnect = 1
            ' On OLE DB each ExecuteNonQuery sends one statement, so every CREATE and INSERT runs
            ' on its own; this path creates no key tables and no triggers.
            Try
                'tb thuốc bán
                strsql = "CREATE TABLE `Dsthuoc_ban" & m & "` (`stt` AUTOINCREMENT,`ngayban` timestamp,`mathuoc` varchar(15),`slban` int,`hoadonID` varchar(25),`ghichu` varchar(50),`thanhtien_thuc` double,`nguoiban` varchar(50),`tienvon` double,`done` int,`nguoimua`  varchar(30),PRIMARY KEY (`stt`)) ;"
                Connecting.cmd.CommandText = strsql
                Connecting.cmd.ExecuteNonQuery()
                'tb thuốc
                strsql = "CREATE TABLE `Dsthuoc_kho" & m & "` (`mathuoc` varchar(15),`ten_hluong` varchar(100),`thanhphan` varchar(50),`nhom` int,`donvi` varchar(10),`soluong` int,`handung` datetime,`ngaynhap` timestamp,`solo` varchar(20),`dongia` double,`doc` int,`thongtin` varchar(100),`giagoc` double,`daban` datetime,`tempx` int,`del` int,`quycach` VARCHAR(50),`sodangky` VARCHAR(50),`nhasanxuat` VARCHAR(150),`nhacungcap` VARCHAR(150),PRIMARY KEY (`mathuoc`));"
                Connecting.cmd.CommandText = strsql
                Connecting.cmd.ExecuteNonQuery()
                'tb Đơn kê sẳn
                strsql = "CREATE TABLE `Donkesan" & m & "` ( `stt` int,`tenbenh` varchar(100),`dtuong` int,`thuoc1` varchar(15),`sluong1` varchar(10),`slan1` varchar(5),`svien1` varchar(5),`cdung1` varchar(15),`sdung1` varchar(10),`thuoc2` varchar(15),`sluong2` varchar(10),`slan2` varchar(5),`svien2` varchar(5),`cdung2` varchar(15),`sdung2` varchar(10),`thuoc3` varchar(15),`sluong3` varchar(10),`slan3` varchar(5),`svien3` varchar(5),`cdung3` varchar(15),`sdung3` varchar(10),`thuoc4` varchar(15),`sluong4` varchar(10),`slan4` varchar(5),`svien4` varchar(5),`cdung4` varchar(15),`sdung4` varchar(10),`thuoc5` varchar(15),`sluong5` varchar(10),`slan5` varchar(5),`svien5` varchar(5),`cdung5` varchar(15),`sdung5` varchar(10),`thuoc6` varchar(15),`sluong6` varchar(10),`slan6` varchar(5),`svien6` varchar(5),`cdung6` varchar(15),`sdung6` varchar(10),`thuoc7` varchar(15),`sluong7` varchar(10),`slan7` varchar(5),`svien7` varchar(5),`cdung7` varchar(15),`sdung7` varchar(10),PRIMARY KEY (`stt`));"
                Connecting.cmd.CommandText = strsql
                Connecting.cmd.ExecuteNonQuery()
                'tb Nhóm thuốc
                strsql = "CREATE TABLE `Dsnhomthuoc" & m & "` (`manhom` int,`tennhom` varchar(30),PRIMARY KEY (`manhom`));"
                Connecting.cmd.CommandText = strsql
                Connecting.cmd.ExecuteNonQuery()
                strsql = "INSERT INTO `dsnhomthuoc" & m & "` VALUES (0,'zzChưa phân nhóm');"
                Connecting.cmd.CommandText = strsql
                Connecting.cmd.ExecuteNonQuery()
                'tb Quầy thuốc
                strsql = "Insert into Dsquaythuoc values(" & m + 1 & "," & m & ",'Quầy thuốc số " & m + 1 & "','menuQuaythuoc" & m + 1 & "',0,'','','') "
                Connecting.cmd.CommandText = strsql
                Connecting.cmd.ExecuteNonQuery()
            Finally
                Connecting._onlyOneConnect = 0
            End Try
            ' The statements have already run directly, so the Loading step is skipped. Any
            ' exception above leaves the handler after Finally has released the flag.
            GoTo UpdateList
        End If

        ' commissionCreatDB runs whatever text Connecting.cmd holds, so the MySQL batch is placed
        ' there before the modal run.
        Connecting.cmd.CommandText = strsql
        Dim run As Loading
        run = New Loading(True)
        run.Command = "creat_DB"
        run.RunLoadModal()
        ' On failure catchException has already closed the form, so column m of the array is never
        ' filled.
        If (catchException()) Then Return

UpdateList:
        ' Fills column m with the same values sent to the database, so the list and menu match it
        ' without a reload; the new counter starts neither in use (row 4) nor hidden (row 5).
        Multi.mtp.n = m
        Multi.mtp.dbSelected(0, m) = m.ToString
        Multi.mtp.dbSelected(3, m) = (m + 1).ToString
        Multi.mtp.dbSelected(1, m) = "Quầy thuốc số " & Multi.mtp.dbSelected(3, m)
        Multi.mtp.dbSelected(2, m) = "menuQuaythuoc" & Multi.mtp.dbSelected(3, m)
        Multi.mtp.dbSelected(4, m) = "0"
        Multi.mtp.dbSelected(5, m) = "0"
        ' Shop name, address and phone start empty, as frmLogin reads them for a new counter.
        Multi.mtp.dbSelected(6, m) = "" : Multi.mtp.dbSelected(7, m) = "" : Multi.mtp.dbSelected(8, m) = ""
        ' Appends the new name instead of calling LoadList, selects position m, and rebuilds the
        ' menu so that the new counter appears before the separator.
        ListBox1.Items.Add(Multi.mtp.dbSelected(1, m))
        ListBox1.SelectedIndex = m
        ReLoadMenu()
    End Sub
    ''' <summary>
    ''' Runs the text already placed in Connecting.cmd. On failure it sets Loading.runErr and stores
    ''' the message in ErrManagement.Err, which catchException then shows.
    ''' </summary>
    Friend Sub commissionCreatDB()
        Try
            Connecting.cmd.ExecuteNonQuery()
        Catch ex As Exception
            Loading.runErr = True : ErrManagement.Err = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Keeps references to the separator and the edit item before Clear removes them, then adds
    ''' them back after the counter items so they stay last.
    ''' </summary>
    Friend Sub ReLoadMenu()
        Dim ts As ToolStripSeparator = Fenvaza.ToolStripSeparator2
        Dim mnedit As ToolStripMenuItem = Fenvaza.EditMenuItem
        Fenvaza.menuMulti.DropDownItems.Clear()

        Dim mn As ToolStripMenuItem
        For k As Integer = 0 To Multi.mtp.dbSelected.GetLength(1) - 1
            ' Each item's text comes from row 1 and its Name from row 2. In-use counters are
            ' checked, and hidden counters are still added but made invisible, so dropdown
            ' position k still matches column k.
            mn = New ToolStripMenuItem(Multi.mtp.dbSelected(1, k), Nothing, Nothing, Multi.mtp.dbSelected(2, k))
            Fenvaza.menuMulti.DropDownItems.Add(mn)
            If (Multi.mtp.dbSelected(4, k) = "1") Then
                mn.Checked = True
            End If
            If (Multi.mtp.dbSelected(5, k) = "1") Then
                mn.Visible = False
            End If
        Next
        Fenvaza.menuMulti.DropDownItems.Add(ts) : Fenvaza.menuMulti.DropDownItems.Add(mnedit)
    End Sub
    ''' <summary>
    ''' Strips the hidden suffix from a list entry and compares the result with row 1 of each
    ''' column. The first equal name wins and its id is returned; if no name matches, the loop ends
    ''' and the Integer default 0 is returned. Callers use the result directly as a column index.
    ''' </summary>
    Private Function Find(ByVal ten As String) As Integer
        For k As Integer = 0 To Multi.mtp.dbSelected.GetLength(1) - 1
            If (ten.Replace(" (Ẩn)", "") = Multi.mtp.dbSelected(1, k)) Then
                Return Multi.mtp.dbSelected(0, k)
            End If
        Next
    End Function
    Private Sub btnAn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAn.Click
        ' Hiding needs a selection, does nothing if the counter is already hidden, and refuses the
        ' counter in use (row 4 = "1").
        If (ListBox1.SelectedIndex = -1) Then Dim f As New frmDialog("Hãy click chọn dữ liệu quầy thuốc ở bên cạnh để ẩn") : Exit Sub
        Dim idx As Integer = Find(ListBox1.Text)
        If (Multi.mtp.dbSelected(5, idx) = "1") Then Return
        If (Multi.mtp.dbSelected(4, idx) = "1") Then Dim f As New frmDialog("Dữ liệu quầy thuốc này đang được dử dụng, không thể ẩn") : Exit Sub
        ' The array and the UI change before the database update; if the update fails,
        ' catchException closes the form.
        Multi.mtp.dbSelected(5, idx) = "1"
        LoadList()
        ReLoadMenu()
        ListBox1.SelectedIndex = idx
        ' Rows in dsquaythuoc are matched by order (row 3), which is id + 1 for counters created
        ' by this form.
        Connecting.cmd.CommandText = "Update dsquaythuoc set `hiden`=1 where `order`=" & Multi.mtp.dbSelected(3, idx)
        Dim run As Loading
        run = New Loading(True)
        run.Command = "creat_DB"
        run.RunLoadModal()
        If (catchException()) Then Return
    End Sub

    Private Sub btnBoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBoan.Click
        ' Works like btnAn_Click but clears the hidden flag, and does not check the in-use flag.
        If (ListBox1.SelectedIndex = -1) Then Dim f As New frmDialog("Hãy click chọn dữ liệu quầy thuốc ở bên cạnh để bỏ ẩn") : Exit Sub
        Dim idx As Integer = Find(ListBox1.Text)
        If (Multi.mtp.dbSelected(5, idx) = "0") Then Return
        Multi.mtp.dbSelected(5, idx) = "0"
        LoadList()
        ReLoadMenu()
        ListBox1.SelectedIndex = idx
        Connecting.cmd.CommandText = "Update dsquaythuoc set `hiden`=0 where `order`=" & Multi.mtp.dbSelected(3, idx)
        Dim run As Loading
        run = New Loading(True)
        run.Command = "creat_DB"
        run.RunLoadModal()
        If (catchException()) Then Return
    End Sub

    ''' <summary>
    ''' Works in two clicks. The first saves the caption in Tag, switches to confirm mode and shows
    ''' txtTen filled with the current name; the second saves the name. Hidden counters are refused,
    ''' so the list text carries no suffix.
    ''' </summary>
    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        If (ListBox1.SelectedIndex = -1) Then Dim f As New frmDialog("Hãy click chọn dữ liệu quầy thuốc ở bên cạnh để đổi tên") : Exit Sub
        Dim idx As Integer = Find(ListBox1.Text)
        If (Multi.mtp.dbSelected(5, idx) = "1") Then Dim f As New frmDialog("Phải bỏ ẩn dữ liệu quầy thuốc trước khi có thể đổi tên") : Exit Sub
        If Not (btnRename.Text = "Xác nhận") Then
            btnRename.Tag = btnRename.Text
            btnRename.Text = "Xác nhận"
            txtTen.Visible = True
            txtTen.Text = ListBox1.Text
        Else
            btnRename.Text = btnRename.Tag.ToString()
            ' An unchanged name just closes the editor, with no database call.
            If (Multi.mtp.dbSelected(1, idx) = txtTen.Text) Then txtTen.Visible = False : Return
            txtTen.Text = txtTen.Text.Trim.Replace(" (Ẩn)", "")
            If txtTen.Text = "" Then Dim f As New frmDialog("Tên dữ liệu quầy thuốc không được để trống") : txtTen.Text = ListBox1.Text : txtTen.Focus() : Exit Sub
            ' Names are cut to 50 characters, so a 60-character entry keeps only its first 50.
            If txtTen.Text.Length > 50 Then txtTen.Text = txtTen.Text.Substring(0, 50)
            Multi.mtp.dbSelected(1, idx) = txtTen.Text
            LoadList()
            ReLoadMenu()
            ListBox1.SelectedIndex = idx
            txtTen.Visible = False
            ' When this is the counter in use, the status strip label shows the new name as well.
            If (Multi.mtp.dbSelected(4, idx) = "1") Then Fenvaza.tsQuaythuoc.Text = txtTen.Text
            Dim tenSql As String = txtTen.Text
            ' Escapes the name for a quoted SQL literal. MySQL reads backslash as an escape, so
            ' backslashes are doubled there, and single quotes are doubled for both back ends; for
            ' example, A'B\C becomes A''B\\C under MySQL.
            If Connecting.db.typeDB = "mysql" Then tenSql = tenSql.Replace("\", "\\")
            tenSql = tenSql.Replace("'", "''")
            Connecting.cmd.CommandText = "Update dsquaythuoc set `text`='" & tenSql & "' where `order`=" & Multi.mtp.dbSelected(3, idx)
            Dim run As Loading
            run = New Loading(True)
            run.Command = "creat_DB"
            run.RunLoadModal()
            If (catchException()) Then Return
        End If
    End Sub

    ''' <summary>
    ''' Polls Loading.runErr and Loading.doneRun until the run ends. The error is checked first, so
    ''' it wins if both flags are set; the message is then shown, the form is closed and True is
    ''' returned so that callers stop.
    ''' </summary>
    Private Function catchException() As Boolean
        While True
            If (Loading.runErr) Then MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error) : Me.Close() : Return True
            If Loading.doneRun And Not Loading.runErr Then Exit While
        End While
        Return False
    End Function

    ''' <summary>
    ''' Only a selection made while the list has focus cancels a rename in progress, by hiding
    ''' txtTen and restoring the caption saved in Tag. Selections set by the handlers' own code
    ''' return early.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.Focused = False Then Return
        txtTen.Text = "" : txtTen.Visible = False
        If Not (btnRename.Tag Is Nothing) Then btnRename.Text = btnRename.Tag.ToString()
    End Sub
End Class
