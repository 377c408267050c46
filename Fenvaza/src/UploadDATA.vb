Imports System.Data.OleDb
Imports System.Threading
Imports System.Text
Partial Public Class UploadDATA

    ''' <summary>
    ''' Path of the offline .data file picked in UploadDATA_Load. It stays empty when the dialog is
    ''' cancelled, and the first Timer1_Tick then closes the form.
    ''' </summary>
    Private fData As String = ""
    ''' <summary>
    ''' Offline source table and online destination table for the next UploadDT call. SubUpload sets
    ''' both before each call, and its error handler reuses them to find the DataSet tables whose
    ''' Progress handlers must be removed.
    ''' </summary>
    Private table_name_of, table_name_on As String
    ' Made by the provider probe in Timer1_Tick.
    Private conupload As OleDbConnection
    ''' <summary>
    ''' Bound to conupload in Timer1_Tick before PhanTichDB runs, because CheckDB sends its count
    ''' queries through this command.
    ''' </summary>
    Private cmdupload As New OleDbCommand
    Private dtreader_up As OleDbDataReader
    Private adapupload As OleDbDataAdapter
    Private cmdbuilt_ul As MySql.Data.MySqlClient.MySqlCommandBuilder
    Private adap
    ''' <summary>
    ''' Holds the "lstQuaythuoc" table that PhanTichDB fills and the grid binds to. The SubUpload
    ''' error handler also looks up tables named table_name_on and table_name_of &amp; "_cop" in it.
    ''' </summary>
    Private temp_dtset As New DataSet
    ''' <summary>
    ''' Written by MakeSql and read straight away by the caller, so each MakeSql call must be
    ''' followed by its own execute before the next one.
    ''' </summary>
    Private sql As String
    ''' <summary>
    ''' Makes Timer1_Tick do its work only on the first tick.
    ''' </summary>
    Private first As Boolean = True
    ''' <summary>
    ''' numOfdb counts the grid rows confirmed for upload. btnXacnhan_Click adds to it, and
    ''' SubUpload uses it to size both progress bars and to decide how many staging table sets to
    ''' create; failures before any row finishes reset it to 0.
    ''' </summary>
    Private p1, p2, numOfdb As Integer
    Private err As String
    ''' <summary>
    ''' Codes of the confirmed pharmacy rows. In append mode it starts with mtp.n + 1 entries of -1,
    ''' so a code's index matches the online suffix it gets. In overwrite mode, Item(0) is the first
    ''' confirmed code, which DropAll keeps.
    ''' </summary>
    Private lisQT As List(Of Integer)
    ''' <summary>
    ''' Set only when the SubUpload loop runs to the end without an exception. It switches
    ''' btnXacnhan to closing the form and makes FormClosing log the user out.
    ''' </summary>
    Private done As Boolean = False
    ''' <summary>
    ''' True while SubUpload runs on its worker thread; FormClosing cancels any close while it is
    ''' set.
    ''' </summary>
    Friend onrun As Boolean
    ''' <summary>
    ''' Completion flags indexed by online suffix: half(ic) turns True once that suffix's tables are
    ''' renamed live. SubUpload grows the array with ReDim Preserve, and CheckHalf and GetHalf read
    ''' it to decide whether a new click resumes instead of starting over.
    ''' </summary>
    Dim half(0) As Boolean
    ''' <summary>
    ''' A field rather than a local loop variable, so a retry's For loop starts at the grid row
    ''' where the last attempt failed.
    ''' </summary>
    Private iHalf As Integer = 0
    ''' <summary>
    ''' Number of ProgressBar2 steps already done for the current row. On resume they are
    ''' subtracted, because that row's tables are uploaded again from the first one.
    ''' </summary>
    Private minusP As Integer = 0
    ''' <summary>
    ''' Rows fully moved online, reported in the FormClosing message after a partial run.
    ''' </summary>
    Private hoanthanh As Integer = 0

    ''' <summary>
    ''' Tạo sql cho quá trình chuyển dữ liệu
    ''' </summary>
    ''' <param name="t">Số thứ tự bảng để tạo sql, bảng theo thứ tự: Donkesan->Dsnhomthuoc->Dsthuoc_ban->Dsthuoc_kho->User->WriteLog->Dsquaythuoc</param>
    ''' <param name="i">STT bảng (vd: i=2 là _donkesan2, _dsnhomthuoc2, _dsthuoc_kho2, _dsthuoc_ban2, _donkesan2 ....)</param>
    Private Sub MakeSql(ByVal t As Integer, Optional ByVal i As Integer = 0)
        ' With i = 0 the names carry no suffix, so MakeSql(3) targets `_dsthuoc_ban` while
        ' MakeSql(3, 2) targets `_dsthuoc_ban2`.
        Dim s As String = i.ToString
        If i = 0 Then s = ""
        ' Only cases 1 to 4 use the suffix; cases 5 to 7 always build the single shared table. A t
        ' outside 1..7 leaves sql holding its previous text.
        Select Case t
            Case 1
                ' Every case holds a DROP and a CREATE in one command text. The leading underscore
                ' names a staging table, which DropAll or SecondRename later renames to the live
                ' name without the underscore.
                sql = "DROP TABLE IF EXISTS `_donkesan" & s & "`;" & _
                        "CREATE TABLE `_donkesan" & s & "` (" & _
                          "`stt` int(11) NOT NULL," & _
                          "`tenbenh` varchar(100) NOT NULL," & _
                          "`dtuong` tinyint(3) unsigned DEFAULT '1'," & _
                          "`thuoc1` varchar(15) DEFAULT NULL, " & _
                          "`sluong1` varchar(10) DEFAULT NULL," & _
                          "`slan1` varchar(5) DEFAULT NULL," & _
                          "`svien1` varchar(5) DEFAULT NULL," & _
                          "`cdung1` varchar(15) DEFAULT NULL," & _
                          "`sdung1` varchar(10) DEFAULT NULL," & _
                          "`thuoc2` varchar(15) DEFAULT NULL," & _
                          "`sluong2` varchar(10) DEFAULT NULL," & _
                          "`slan2` varchar(5) DEFAULT NULL," & _
                          "`svien2` varchar(5) DEFAULT NULL," & _
                          "`cdung2` varchar(15) DEFAULT NULL," & _
                          "`sdung2` varchar(10) DEFAULT NULL," & _
                          "`thuoc3` varchar(15) DEFAULT NULL," & _
                          "`sluong3` varchar(10) DEFAULT NULL," & _
                          "`slan3` varchar(5) DEFAULT NULL," & _
                          "`svien3` varchar(5) DEFAULT NULL," & _
                          "`cdung3` varchar(15) DEFAULT NULL," & _
                          "`sdung3` varchar(10) DEFAULT NULL," & _
                          "`thuoc4` varchar(15) DEFAULT NULL," & _
                          "`sluong4` varchar(10) DEFAULT NULL," & _
                          "`slan4` varchar(5) DEFAULT NULL," & _
                          "`svien4` varchar(5) DEFAULT NULL," & _
                          "`cdung4` varchar(15) DEFAULT NULL," & _
                          "`sdung4` varchar(10) DEFAULT NULL," & _
                          "`thuoc5` varchar(15) DEFAULT NULL," & _
                          "`sluong5` varchar(10) DEFAULT NULL," & _
                          "`slan5` varchar(5) DEFAULT NULL," & _
                          "`svien5` varchar(5) DEFAULT NULL," & _
                          "`cdung5` varchar(15) DEFAULT NULL," & _
                          "`sdung5` varchar(10) DEFAULT NULL," & _
                          "`thuoc6` varchar(15) DEFAULT NULL," & _
                          "`sluong6` varchar(10) DEFAULT NULL," & _
                          "`slan6` varchar(5) DEFAULT NULL," & _
                          "`svien6` varchar(5) DEFAULT NULL," & _
                          "`cdung6` varchar(15) DEFAULT NULL," & _
                          "`sdung6` varchar(10) DEFAULT NULL," & _
                          "`thuoc7` varchar(15) DEFAULT NULL," & _
                          "`sluong7` varchar(10) DEFAULT NULL," & _
                          "`slan7` varchar(5) DEFAULT NULL," & _
                          "`svien7` varchar(5) DEFAULT NULL," & _
                          "`cdung7` varchar(15) DEFAULT NULL," & _
                          "`sdung7` varchar(10) DEFAULT NULL," & _
                          "PRIMARY KEY (`stt`)" & _
                        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
            Case 2
                sql = "DROP TABLE IF EXISTS `_dsnhomthuoc" & s & "`;" & _
                        "CREATE TABLE `_dsnhomthuoc" & s & "` (" & _
                          "`manhom` int(11) NOT NULL," & _
                          "`tennhom` varchar(30) NOT NULL," & _
                          "PRIMARY KEY (`manhom`)" & _
                        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
            Case 3
                sql = "DROP TABLE IF EXISTS `_dsthuoc_ban" & s & "`;" & _
                        "CREATE TABLE `_dsthuoc_ban" & s & "` (" & _
                          "`stt` int(11) NOT NULL AUTO_INCREMENT," & _
                          "`ngayban` timestamp NOT NULL DEFAULT '0000-00-00 00:00:00'," & _
                          "`mathuoc` varchar(15) DEFAULT NULL," & _
                          "`slban` smallint(6) DEFAULT NULL," & _
                          "`hoadonID` varchar(25) DEFAULT 'HD.00.00.00.00.00.0000'," & _
                          "`ghichu` varchar(120) NOT NULL," & _
                          "`thanhtien_thuc` double DEFAULT '0'," & _
                          "`nguoiban` varchar(50) DEFAULT NULL," & _
                          "`tienvon` double DEFAULT '0'," & _
                          "`done` smallint(6) DEFAULT '0'," & _
                          "`nguoimua` tinytext," & _
                          "PRIMARY KEY (`stt`)" & _
                        ") ENGINE=InnoDB AUTO_INCREMENT=0 DEFAULT CHARSET=utf8;"
            Case 4
                sql = "DROP TABLE IF EXISTS `_dsthuoc_kho" & s & "`;" & _
                        "CREATE TABLE `_dsthuoc_kho" & s & "` (" & _
                          "`mathuoc` varchar(15) NOT NULL," & _
                          "`ten_hluong` varchar(100) DEFAULT NULL," & _
                          "`thanhphan` varchar(150) DEFAULT NULL," & _
                          "`nhom` int(11) NOT NULL DEFAULT '0'," & _
                          "`donvi` varchar(10) DEFAULT NULL," & _
                          "`soluong` int(11) NOT NULL DEFAULT '0'," & _
                          "`handung` datetime NOT NULL,`ngaynhap` timestamp NULL DEFAULT '0000-00-00 00:00:00'," & _
                          "`solo` varchar(20) DEFAULT NULL," & _
                          "`dongia` double DEFAULT '0'," & _
                          "`doc` int(11) DEFAULT '9'," & _
                          "`thongtin` varchar(100) DEFAULT NULL," & _
                          "`giagoc` double DEFAULT '0'," & _
                          "`daban` datetime DEFAULT NULL," & _
                          "`tempx` int(11) DEFAULT NULL," & _
                          "`del` tinyint(3) unsigned DEFAULT NULL," & _
                          "`quycach` VARCHAR(50) DEFAULT NULL," & _
                          "`sodangky` VARCHAR(50) DEFAULT NULL," & _
                          "`nhasanxuat` VARCHAR(150) DEFAULT NULL," & _
                          "`nhacungcap` VARCHAR(150) DEFAULT NULL," & _
                          "PRIMARY KEY (`mathuoc`)" & _
                        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
            ' Only one user table exists, so i is ignored here.
            Case 5
                sql = "DROP TABLE IF EXISTS `_user`;" & _
                        "CREATE TABLE `_user` (" & _
                          "`user` varchar(50) NOT NULL," & _
                          "`password` varchar(50) DEFAULT NULL," & _
                          "`mode` tinyint(3) unsigned NOT NULL DEFAULT '0'," & _
                          "`ten_user` varchar(50) DEFAULT NULL," & _
                          "`email_user` varchar(50) DEFAULT NULL," & _
                          "PRIMARY KEY (`user`)" & _
                        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
            Case 6
                sql = "DROP TABLE IF EXISTS `_writelog`;" & _
                        "CREATE TABLE `_writelog` (" & _
                          "`stt` int(11) NOT NULL AUTO_INCREMENT," & _
                          "`date_change` datetime DEFAULT NULL," & _
                          "`code` varchar(15) DEFAULT NULL," & _
                          "`name` varchar(100) DEFAULT NULL," & _
                          "`lot` varchar(20) DEFAULT NULL," & _
                          "`field_name` varchar(20) DEFAULT NULL," & _
                          "`old_value` varchar(100) DEFAULT NULL," & _
                          "`new_value` varchar(100) DEFAULT NULL," & _
                          "`method` smallint(6) DEFAULT NULL," & _
                          "`user_do` varchar(50) DEFAULT NULL," & _
                          "`db` int(11) DEFAULT NULL," & _
                          "PRIMARY KEY (`stt`)" & _
                        ") ENGINE=InnoDB AUTO_INCREMENT=0 DEFAULT CHARSET=utf8;"
            ' `order` is both primary key and unique key; SecondRename and DropAll assign order
            ' numbers 1..n to keep rows distinct.
            Case 7
                sql = "DROP TABLE IF EXISTS `_dsquaythuoc`;" & _
                        "CREATE TABLE `_dsquaythuoc` (" & _
                          "`order` int(11) NOT NULL," & _
                          "`code` int(11) DEFAULT NULL," & _
                          "`text` varchar(50) DEFAULT NULL," & _
                          "`name` varchar(18) DEFAULT NULL," & _
                          "`hiden` tinyint(6) DEFAULT NULL," & _
                          "`tenCuaHang` varchar(100) DEFAULT NULL," & _
                          "`diaChiCuaHang` varchar(100) DEFAULT NULL," & _
                          "`dtLienHe` varchar(50) DEFAULT NULL," & _
                          "PRIMARY KEY (`order`)," & _
                          "UNIQUE KEY `order_UNIQUE` (`order`)" & _
                        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        End Select

    End Sub
    ''' <summary>
    ''' Chuyển dữ liệu lên thực hiện, mỗi dữ liệu onffline là một bản ghi, nếu nhiều database online có code khác nhau thì nhiều bản ghi cho lần lượt từng databse.
    ''' Nghĩa là số dữ liệu off sắp được chuyển lên online là nhiều hay ít chỉ phụ thuộc vào số dữ liệu offlin không phụ thuộc vào số databse online hiện có.
    ''' </summary>
    Private Sub SubUpload()
        ' Busy-waits until the shared Connecting._onlyOneConnect flag is 0, then claims it. The
        ' flag is set back to 0 at label y and again in UploadDATA_FormClosed.
        Do Until Connecting._onlyOneConnect = 0
        Loop
        Connecting._onlyOneConnect = 1
        onrun = True
        ' On a retry after a partial run, the staging tables and shared tables are not rebuilt;
        ' work resumes in the per-row loop at x.
        If CheckHalf() = "half" Then

            GoTo x
        End If
        ProgressBar1.Value = 0
        Dim ic As Integer

        'Đưa các bảng chung lên, mỗi bảng gồm 2 cột vì thế chỉ cần 1 lần tạo bảng = 1 lần insert
        If RadioButton1.Checked Then
            ' Overwrite mode creates the seven unsuffixed staging tables plus four suffixed ones
            ' for each further confirmed row. For example, numOfdb = 3 gives 7 + 2*4 = 15 steps.
            ProgressBar1.Maximum = 7 + (numOfdb - 1) * 4
            '1. Tạo bảng
            For ic = 1 To 7
                MakeSql(ic)
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                ProgressBar1.Value = ic
            Next
            ' Suffixes 1..numOfdb-1 serve the second and later confirmed rows, matching ic values
            ' 1, 2, ... in the loop at x.
            If numOfdb > 1 Then
                For ic = 1 To numOfdb - 1
                    MakeSql(1, ic)
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    ProgressBar1.Value += 1
                    MakeSql(2, ic)
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    ProgressBar1.Value += 1
                    MakeSql(3, ic)
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    ProgressBar1.Value += 1
                    MakeSql(4, ic)
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    ProgressBar1.Value += 1
                Next
            End If
        Else
            ' Append mode creates only the four per-pharmacy tables, with suffixes after the
            ' existing mtp.n. For example, mtp.n = 2 and numOfdb = 2 create suffixes 3 and 4, 8
            ' steps in all.
            ProgressBar1.Maximum = numOfdb * 4
            For ic = 1 + mtp.n To numOfdb + mtp.n
                MakeSql(1, ic)
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                ProgressBar1.Value += 1
                MakeSql(2, ic)
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                ProgressBar1.Value += 1
                MakeSql(3, ic)
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                ProgressBar1.Value += 1
                MakeSql(4, ic)
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                ProgressBar1.Value += 1
            Next
        End If

        ' In a single-line If, everything after Else belongs to Else, so the ": GoTo x" runs only
        ' in append mode and skips the shared-table upload. Overwrite mode counts 2 shared steps
        ' plus 5 per row: numOfdb = 3 gives 7 + 2*5 = 17 = 2 + 3*5.
        If RadioButton1.Checked Then ProgressBar2.Maximum = 7 + (numOfdb - 1) * 5 Else ProgressBar2.Maximum = numOfdb * 5 : GoTo x

        'ic=0 bang thu nhat update data, ic<>0 bang thu ic = _(xxx)ic
        Try
            ' The counter table and the user table are uploaded only in overwrite mode, into their
            ' staging copies.
            table_name_on = "_dsquaythuoc"
            table_name_of = "Dsquaythuoc"
            UploadDT(0)
            ProgressBar2.Value += 1
            table_name_on = "_user"
            table_name_of = "User"
            UploadDT(0)
            ProgressBar2.Value += 1
        Catch ex As Exception
            ' No row has finished at this point, so numOfdb and lisQT are cleared and the next
            ' click rebuilds them. The jump to y skips the row loop and leaves done False.
            err = ex.Message
            ' SubUpload runs on a worker thread, so the message box is raised through Invoke.
            ' PopDialog reads err, which must be set first.
            Me.Invoke(New MethodInvoker(AddressOf PopDialog))
            btnXacnhan.Text = "Tiến hành lại"
            btnXacnhan.Enabled = True
            numOfdb = 0
            lisQT.Clear()

            GoTo y
        End Try


x:
        'Kiem tra xem la mode: ghi de hay ghi moi!
        If RadioButton1.Checked Then ic = 0 Else ic = mtp.n + 1
        ' Resume case: continue one past the highest completed suffix and take back the
        ' ProgressBar2 steps of the row that failed, since all its tables are uploaded again.
        If CheckHalf() = "half" Then
            ic = GetHalf() + 1
            ProgressBar2.Value -= minusP
        End If

        Try
            ' Starts from the current iHalf: 0 on a first run, the failed row on a retry. ic only
            ' moves on for rows that are uploaded, so skipped rows use no suffix.
            For iHalf = iHalf To DGV.RowCount - 1
                minusP = 0
                ' Rows left unset or set to the skip option in the dlonline column are passed
                ' over.
                If DGV.Rows(iHalf).Cells("dlonline").Value Is Nothing Or DGV.Rows(iHalf).Cells("dlonline").Value = "<__Không thực hiện__>" Then Continue For
                ' Grows half so that half(ic) exists; for ic = 0 the array already has its one
                ' element.
                If ic > 0 Then ReDim Preserve half(ic)

                ' Offline and online names are picked separately: an offline code of 0 means the
                ' unsuffixed table, otherwise the code is appended. Offline code 5 can therefore
                ' land online as suffix ic = 3.
                If DGV.Rows(iHalf).Cells("code").Value = 0 Then table_name_of = "Dsthuoc_kho" Else table_name_of = "Dsthuoc_kho" & DGV.Rows(iHalf).Cells("code").Value
                If ic = 0 Then table_name_on = "_dsthuoc_kho" Else table_name_on = "_dsthuoc_kho" & ic.ToString
                UploadDT(0)
                ProgressBar2.Value += 1

                ' minusP is raised after each step, so on failure it equals the number of steps
                ' finished for this row.
                minusP = 1
                If DGV.Rows(iHalf).Cells("code").Value = 0 Then table_name_of = "Dsthuoc_ban" Else table_name_of = "Dsthuoc_ban" & DGV.Rows(iHalf).Cells("code").Value
                If ic = 0 Then table_name_on = "_dsthuoc_ban" Else table_name_on = "_dsthuoc_ban" & ic.ToString
                UploadDT(0)
                ProgressBar2.Value += 1

                minusP = 2
                If DGV.Rows(iHalf).Cells("code").Value = 0 Then table_name_of = "Dsnhomthuoc" Else table_name_of = "Dsnhomthuoc" & DGV.Rows(iHalf).Cells("code").Value
                If ic = 0 Then table_name_on = "_dsnhomthuoc" Else table_name_on = "_dsnhomthuoc" & ic.ToString
                UploadDT(0)
                ProgressBar2.Value += 1

                minusP = 3
                If DGV.Rows(iHalf).Cells("code").Value = 0 Then table_name_of = "Donkesan" Else table_name_of = "Donkesan" & DGV.Rows(iHalf).Cells("code").Value
                If ic = 0 Then table_name_on = "_donkesan" Else table_name_on = "_donkesan" & ic.ToString
                UploadDT(0)
                ProgressBar2.Value += 1

                minusP = 4
                ' Only the first row in overwrite mode fills the staging _writelog. Every other
                ' row appends into the live writelog table, with the row's code passed to
                ' UploadDT.
                If ic = 0 And RadioButton1.Checked Then table_name_on = "_writelog" : table_name_of = "WriteLog" Else table_name_on = "writelog" : table_name_of = "WriteLog"
                UploadDT(DGV.Rows(iHalf).Cells("code").Value)
                ProgressBar2.Value += 1

                minusP = 5
                ' The first overwrite row swaps in the whole staged set through DropAll. Every
                ' later row, and every row in append mode, renames its four suffixed tables and
                ' adds its counter row through SecondRename.
                If ic = 0 And RadioButton1.Checked Then
                    DropAll()
                    half(0) = True
                Else
                    ' The index passed here becomes the code in dsquaythuoc. In append mode with
                    ' mtp.n = 1, lisQT is {-1, -1, 7, 9}, so code 7 gets 2 and code 9 gets 3, the
                    ' same as their ic values.
                    SecondRename(ic, lisQT.IndexOf(DGV.Rows(iHalf).Cells("code").Value), _
                                 DGV.Rows(iHalf).Cells("textx").Value, _
                                 DGV.Rows(iHalf).Cells("ten").Value, _
                                 DGV.Rows(iHalf).Cells("diachi").Value, _
                                 DGV.Rows(iHalf).Cells("lienhe").Value)
                    ' Marks the suffix as live. A later failure makes CheckHalf report "half" and
                    ' GetHalf return this index, so the retry resumes after it.
                    half(ic) = True
                End If

                'Hoan thanh qua trinh chuyen dl qt nay, chuyen sang mau khac!
                DGV.Rows(iHalf).DefaultCellStyle.BackColor = Color.FromArgb(192, 255, 255)
                ' Together with the row colour, shows which rows have been moved.
                DGV.Rows(iHalf).Cells("ghide").Value = "(Hoàn thành)"
                hoanthanh += 1

                ic += 1 ' Chuyen sang code moi khi hoan tat qua trinh chuyen du lieu nay.
            Next
            ' Reached only if no step threw, making this the sole place that marks success.
            done = True

        Catch ex As Exception
            'Dieu nay khi them try into
            err = ex.Message
            ' Failure inside the row loop: err is shown, and the button is re-enabled as a retry.
            Me.Invoke(New MethodInvoker(AddressOf PopDialog))
            btnXacnhan.Text = "Tiến hành lại"
            btnXacnhan.Enabled = True

            'Xóa bộ đếm số qt offline cần chuyển lên
            If CheckHalf() = "none" Then numOfdb = 0 : lisQT.Clear() Else If CheckHalf() = "half" Then ProgressBar1.Value = 0

            'Bỏ sự kiện đếm tiến trình
            Try
                ' Handlers are removed by the current table names; the empty Catch covers a table
                ' missing from temp_dtset.
                RemoveHandler temp_dtset.Tables(table_name_on).RowChanged, AddressOf Progress
                RemoveHandler temp_dtset.Tables(table_name_of & "_cop").RowChanged, AddressOf Progress
            Catch
            End Try
        End Try
y:
        ' After a partial run the offline connection stays open, because a retry jumps to Z in
        ' btnXacnhan_Click past conupload.Open.
        If Not CheckHalf() = "half" Then conupload.Close()

        ' Releases the flag claimed at the start, letting other connection users proceed.
        Connecting._onlyOneConnect = 0
        PictureBox2.Visible = False
        ' Success path only; a failed run leaves the button as the retry set up in the Catch
        ' blocks.
        If done Then
            Me.Invoke(New MethodInvoker(AddressOf PopDone))
            btnXacnhan.Text = "Hoàn thành"
            btnXacnhan.Enabled = True
        End If
        onrun = False
    End Sub

    Private Sub PopDone()
        Dim s As String
        ' The login hint depends on mode: after an overwrite the offline credentials apply, after
        ' an append the existing online ones.
        If RadioButton1.Checked Then
            s = "Chuyển dữ liệu thành công. Hãy đăng nhập bằng tên, mật khẩu của dữ liệu offline"
        Else
            s = "Chuyển dữ liệu thành công. Hãy đăng nhập bằng tên, mật khẩu của dữ liệu online cũ"
        End If
        Dim diag As New frmDialog(s)
    End Sub

    ''' <summary>
    ''' Kiểm tra xem là lần chạy đầu tiên hay lần chạy lại
    ''' </summary>
    ''' <returns>1. None: Lần chạy đầu tiên, chưa có giá trị TRUE nào trong mảng.
    '''          2. Half: Các lần chạy lại khi có lỗi xảy ra ở lần trước, miễn là còn giá trị False trong mảng thì còn Half
    '''          3. Full: Tất cả lần chạy hoàn thành </returns>
    Private Function CheckHalf() As String
        ' Returns "none" when no flag is True, "half" when any is, and "full" when the last one
        ' is, since the last check overrides. For example, {F,F} gives none, {T,F} gives half,
        ' {T,T} gives full.
        Dim s As String = "none"
        For iw = 0 To half.Length - 1
            If half(iw) = True Then s = "half" : Exit For
        Next
        If half(half.Length - 1) Then s = "full"
        Return s
    End Function
    ''' <summary>
    ''' Returns the highest index whose flag is True, or -1 if none are. SubUpload adds 1 to get the
    ''' next suffix to process.
    ''' </summary>
    Private Function GetHalf() As Integer
        Dim i As Integer = -1
        For iw = 0 To half.Length - 1
            If half(iw) = True Then i = iw
        Next
        Return i
    End Function
    ''' <summary>
    ''' Phải đổi tên để các dsthuoc_ban1,2,3 ... vào đúng đơn vi quầy thuốc
    ''' </summary>
    Private Sub SecondRename(ByVal j As Integer, ByVal c As Integer, ByVal textx As String, _
                             ByVal ten As String, ByVal dc As String, ByVal lh As String)
        ' j is the online suffix and c the counter code. The new dsquaythuoc row gets order j + 1
        ' and name menuQuaythuoc plus j + 1, so j = 3 gives order 4 and menuQuaythuoc4, with hiden
        ' 0. The three text fields are escaped before being put in quotes.
        cmd.CommandText = "RENAME TABLE _dsnhomthuoc" & j & " to dsnhomthuoc" & j & " ; " & _
                        "RENAME TABLE _dsthuoc_kho" & j & " to dsthuoc_kho" & j & " ;" & _
                        "RENAME TABLE _dsthuoc_ban" & j & " to dsthuoc_ban" & j & ";" & _
                        "RENAME TABLE _donkesan" & j & " to donkesan" & j & ";" & _
                        "Insert into dsquaythuoc Values(" & (j + 1).ToString & "," & c & ",'" & EscapeSql(textx) & "','menuQuaythuoc" & (j + 1).ToString & _
                        "',0,'" & EscapeSql(ten) & "','" & EscapeSql(dc) & "','" & EscapeSql(lh) & "')"
        cmd.ExecuteNonQuery()
    End Sub
    Private Function EscapeSql(ByVal s As String) As String
        ' Backslashes are doubled first and apostrophes second, so the added characters are not
        ' processed again. For example, O'Ha\ becomes O''Ha\\.
        Return Replace(Replace(s, "\", "\\"), "'", "''")
    End Function
    Private Function QuoteIdentifier(ByVal name As String) As String
        ' Wraps a name in backticks and doubles any backtick inside it, so "a`b" becomes `a``b`.
        Return "`" & Replace(name, "`", "``") & "`"
    End Function
    Private Sub DropAll()
        ' Dropping the foreign key first lets the live tables be dropped below. Its failure is
        ' ignored, for example when the key does not exist.
        cmd.CommandText = "ALTER TABLE `dsthuoc_ban` DROP FOREIGN KEY `Dsthuoc_khoDsthuoc_ban`;"
        Try : cmd.ExecuteNonQuery() : Catch : End Try

        ' The row count of the current live dsquaythuoc sets how many suffixed table sets to drop.
        ' It must be read before dsquaythuoc itself is dropped; for example, 3 rows drop suffixes
        ' 1 and 2.
        cmd.CommandText = "Select count(0) from dsquaythuoc"
        Dim iLast As Integer = cmd.ExecuteScalar
        ' All live tables go, including extend_info and the *_key tables, which have no staging
        ' copy.
        cmd.CommandText = "DROP TABLE IF EXISTS `user`;" & _
                        "DROP TABLE IF EXISTS `donkesan`;" & _
                        "DROP TABLE IF EXISTS `dsquaythuoc`;" & _
                        "DROP TABLE IF EXISTS `writeLog`;" & _
                        "DROP TABLE IF EXISTS `dsthuoc_kho`;" & _
                        "DROP TABLE IF EXISTS `dsthuoc_ban`;" & _
                        "DROP TABLE IF EXISTS `dsnhomthuoc`;" & _
                        "DROP TABLE IF EXISTS `extend_info`;" & _
                        "DROP TABLE IF EXISTS `dsthuoc_kho_key`;" & _
                        "DROP TABLE IF EXISTS `dsthuoc_ban_key`;"
        If iLast > 1 Then
            For i As Integer = 1 To iLast - 1
                cmd.CommandText = cmd.CommandText & "DROP TABLE IF EXISTS `donkesan" & i.ToString & "`;" & _
                             "DROP TABLE IF EXISTS `dsthuoc_kho" & i.ToString & "`;" & _
                             "DROP TABLE IF EXISTS `dsthuoc_ban" & i.ToString & "`;" & _
                             "DROP TABLE IF EXISTS `dsnhomthuoc" & i.ToString & "`;" & _
                             "DROP TABLE IF EXISTS `extend_info" & i.ToString & "`;" & _
                             "DROP TABLE IF EXISTS `dsthuoc_kho_key" & i.ToString & "`;" & _
                              "DROP TABLE IF EXISTS `dsthuoc_ban_key" & i.ToString & "`;"
            Next
        End If
        ' Staging tables take the live names only after the old tables are dropped in the same
        ' batch; otherwise the renames would collide.
        cmd.CommandText = cmd.CommandText & _
                        "RENAME TABLE _donkesan to donkesan;" & _
                        "RENAME TABLE _dsquaythuoc to dsquaythuoc;" & _
                        "RENAME TABLE _writeLog to writeLog;" & _
                        "RENAME TABLE _dsthuoc_kho to dsthuoc_kho;" & _
                        "RENAME TABLE _dsthuoc_ban to dsthuoc_ban;" & _
                        "RENAME TABLE _dsnhomthuoc to dsnhomthuoc;" & _
                        "RENAME TABLE `_user` to `user`;"
        'Update lai so quaythuoc trong database tu 1 -> n
        cmd.CommandText = cmd.CommandText & "Delete from dsquaythuoc where code <> " & lisQT.Item(0) & ";"
        ' Together with the Delete before it, this leaves only the first confirmed pharmacy in
        ' dsquaythuoc, renumbered as order 1, code 0. Later overwrite rows are added by
        ' SecondRename with order ic + 1.
        cmd.CommandText = cmd.CommandText & "Update dsquaythuoc set `order`=1, `code`=0, `name`='menuQuaythuoc1', hiden=0 where code=" & lisQT.Item(0) & ";"

        ' The foreign-key drop runs apart; the count query, drops, renames and counter rewrite all
        ' go in this one command.
        cmd.ExecuteNonQuery()

    End Sub
    Private Sub PopDialog()
        ' Shows the err text set by the caller just before it invokes this method.
        MsgBox("Quá trình chuyển dữ liệu offline lên online bị lỗi:" & vbCrLf & vbCrLf & err & vbCrLf & vbCrLf & "Hãy tiến hành tại", MsgBoxStyle.Critical, "Xuất hiện lỗi")
    End Sub
    ''' <summary>
    ''' Adds one to ProgressBar1 for each row change and shows the percentage with two decimals. For
    ''' example, 30 of 120 reads "25.00 % ".
    ''' </summary>
    Private Sub Progress(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        ProgressBar1.Value += 1
        lb.Text = Format(ProgressBar1.Value * 100 / ProgressBar1.Maximum, "N2") & " % "
    End Sub

    Private Sub UploadDATA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Timer4 is switched back on in FormClosed unless the upload finished.
        Fenvaza.Timer4.Enabled = False
        Dim op As New OpenFileDialog
        op.Title = "Hãy chọn file dữ liệu của Fenvaza offline cần đưa lên..."
        op.InitialDirectory = "C:\"
        op.Filter = "DATA |*.data"
        If op.ShowDialog = Windows.Forms.DialogResult.OK Then fData = op.FileName
        ' The file is analysed on Timer1's first tick rather than in Load.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If first Then
            first = False
            Timer1.Enabled = False
            ' A cancelled file dialog leaves fData empty and ends the form.
            If fData = "" Then Close() : Exit Sub

            Dim c As New Confik(fData)
            ' A stored ADBe value of "oleV4" or "oleV6" picks the connection string directly. Any
            ' other value probes StringOle first, then StringOle64, and stores the one that opens.
            If db.ADBe = "oleV4" Then
                conupload = New OleDbConnection(c.StringOle())
            ElseIf db.ADBe = "oleV6" Then
                conupload = New OleDbConnection(c.StringOle64())
            Else
                'Kiem tra Version cua Access Database
                ' Each probe makes its connection inside the Try: where there is no OLE DB at all
                ' (Mono), making the connection fails as opening it does.
                Try
                    conupload = New OleDbConnection(c.StringOle())
                    conupload.Open() : conupload.Close() : db.ADBe = "oleV4"
                Catch
                    Try
                        conupload = New OleDbConnection(c.StringOle64())
                        conupload.Open()
                    Catch ex As Exception
                        ' Thong bao neu chua cai dat database engine.
                        If ex.Message.IndexOf("Unrecognized database") > -1 Then
                            ' An "Unrecognized database" error means the chosen file cannot be
                            ' read, not that the engine is missing.
                            Dim diag As New frmDialog("File dữ liệu bị hỏng hoặc không đúng định dạng. Chọn file khác!!!")
                            Close() : Exit Sub
                        Else
                            ' Any other failure of both probes is handled by AskBdEngine before
                            ' the form closes.
                            Dim bd As New AskBdEngine(True)
                            Close() : Exit Sub
                        End If
                    End Try
                    ' Reached only when the second probe opened, so oleV6 is recorded.
                    conupload.Close() : db.ADBe = "oleV6"
                End Try
                ' Lưu db.ADBe để sử dụng
                Dim fs As New IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
                ' The object holding ADBe is written to config.bin next to the program, so later
                ' runs take the direct branch above.
                Dim f As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                f.Serialize(fs, db)
                fs.Close()
            End If

            'Mo file da chon, neu loi thong bao file khong dung.
            Try
                ' cmdupload must be bound to the open file before PhanTichDB, because CheckDB uses
                ' it.
                conupload.Open() : cmdupload.Connection = conupload
                ' An empty string means every expected table was readable.
                Dim s As String = PhanTichDB()
                'check loi
                If s <> "" Then
                    Label1.Text = s : Label1.ForeColor = Color.Red
                    ' Centres the label by setting Left to half the form width minus half the
                    ' label width.
                    Label1.Left = Me.Width / 2 - Label1.Width / 2
                    btnClose.Visible = True

                Else
                    Label1.Text = "File dữ liệu hợp lệ!" : Label1.ForeColor = Color.Blue
                    Label1.Left = Me.Width / 2 - Label1.Width / 2
                    btnXacnhan.Visible = True
                    DGV.Visible = True
                    ' Columns are looked up by name everywhere, so binding must not add generated
                    ' columns.
                    DGV.AutoGenerateColumns = False
                    DGV.Columns("textx").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomCenter
                    DGV.Columns("ghide").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomCenter
                    DGV.Columns("dlonline").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomCenter
                    ' SubUpload and btnXacnhan_Click compare the exact text of the skip option, so
                    ' rewording it must be matched in both.
                    Dim cb As DataGridViewComboBoxColumn = DGV.Columns("dlonline")
                    cb.Items.Add("<__Không thực hiện__>")
                    cb.Items.Add("Xác nhận tải lên")
                    ' Each grid row is one pharmacy from the offline Dsquaythuoc table, with its
                    ' code and shop details in named cells.
                    DGV.DataSource = temp_dtset.Tables("lstQuaythuoc")
                    For i = 0 To DGV.RowCount - 1
                        DGV.Rows(i).Cells("ghide").Value = "--->"
                    Next
                End If
                ' Closed after analysis; btnXacnhan_Click opens it again before starting the
                ' upload.
                conupload.Close()

            Catch ex As Exception
                'Kiem tra Version cua Access Database
                If ex.Message.IndexOf("Unrecognized database") > -1 Then


                Else
                    ' Errors other than a bad file format are shown as raw text, and the form
                    ' closes.
                    MsgBox(ex.Message)
                    conupload.Close() : Close()
                    Exit Sub
                End If
                ' Reached only through the "Unrecognized database" branch above.
                Dim diag As New frmDialog("File dữ liệu bị hỏng hoặc không đúng định dạng. Chọn file khác!!!")
                Close()
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Kiem tra cac db trong bang, neu thieu thong bao file dang xem la offline da bi thieu du lieu.
    ''' De phong su co cac truong hop: 1. Connect to database fail. 2. File grabage, for mat sai...
    ''' </summary>
    Private Function PhanTichDB() As String
        Dim valid, i, x As Integer
        Dim s As String = ""
        valid = 0
        ' If Dsquaythuoc cannot be read, the jump to nxt happens before n is set, so n is 0. The
        ' threshold is then 7 + 4*(-1) = 3, valid stays 0, and the error text is returned.
        Dim ada As New OleDbDataAdapter("Select * from Dsquaythuoc", conupload)
        Try
            ada.Fill(temp_dtset, "lstQuaythuoc")
        Catch
            GoTo nxt
        End Try
        ' Number of pharmacies in the file; each one after the first needs its own four suffixed
        ' tables.
        Dim n As Integer = temp_dtset.Tables("lstQuaythuoc").Rows.Count
        ' A table counts as valid when it can be counted at all, including when it is empty.
        ' CheckDB returns -1 only on failure.
        i = CheckDB("Donkesan")
        If i > -1 Then valid += 1
        i = CheckDB("Dsnhomthuoc")
        If i > -1 Then valid += 1
        i = CheckDB("Dsquaythuoc")
        If i > -1 Then valid += 1
        i = CheckDB("Dsthuoc_ban")
        If i > -1 Then valid += 1
        i = CheckDB("Dsthuoc_kho")
        If i > -1 Then valid += 1
        i = CheckDB("User")
        If i > -1 Then valid += 1
        i = CheckDB("WriteLog")
        If i > -1 Then valid += 1

        ' Suffixes 1..n-1 are checked, the same suffixes SubUpload later reads as offline codes.
        If n > 1 Then
            x = 7
            For ini As Integer = 1 To n - 1
                x += 1
                i = CheckDB("Dsnhomthuoc" & ini.ToString)
                If i > -1 Then valid += 1
                x += 1
                i = CheckDB("Dsthuoc_ban" & ini.ToString)
                If i > -1 Then valid += 1
                x += 1
                i = CheckDB("Dsthuoc_kho" & ini.ToString)
                If i > -1 Then valid += 1
                x += 1
                i = CheckDB("Donkesan" & ini.ToString)
                If i > -1 Then valid += 1
            Next
        End If
nxt:
        ' With n = 3, all 7 + 4*2 = 15 tables must be readable, or the file is rejected.
        If valid < 7 + 4 * (n - 1) Then s = "File dữ liệu có dữ liệu không hoàn chỉnh, không thể đưa lên online"
        Return s
    End Function
    Private Function CheckDB(ByVal dbname As String) As Integer
        ' Returns the row count, or -1 if the query fails for any reason, such as a missing table.
        cmdupload.CommandText = "Select count(0) From `" & dbname & "`"
        Try : Return cmdupload.ExecuteScalar : Catch : Return -1 : End Try
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnXacnhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXacnhan.Click

        ' After success the button reads "Hoàn thành" and only closes the form.
        If done Then Close() : Exit Sub
        If con.State <> ConnectionState.Open Then reconnect(True)
        ' Neu la lan day thi kiem tra
        If CheckHalf() = "half" Then GoTo Z

        ' tx is the total row count. Each check below stops only when every row is in the same
        ' state: all unset, or all set to skip.
        Dim tx As Integer = DGV.RowCount
        Dim null As Integer = 0
        For i = 0 To DGV.RowCount - 1
            If DGV.Rows(i).Cells("dlonline").Value Is Nothing Then null += 1
        Next
        'Neu khong chon bat ky thi dung
        If null = tx Then
            Dim diag1 As New frmDialog("Bạn chưa xác nhận tải lên cho bất cứ dữ liệu quầy thuốc nào.")
            Exit Sub
        End If

        null = 0
        For i = 0 To DGV.RowCount - 1
            If DGV.Rows(i).Cells("dlonline").Value = "<__Không thực hiện__>" Then null += 1
        Next
        'Neu bo chon bat ky thi dung
        If null = tx Then
            Dim diag1 As New frmDialog("Bạn chưa xác nhận tải lên cho bất cứ dữ liệu quầy thuốc nào")
            Exit Sub
        End If

        ' The grid is disabled only once an attempt has started, so this branch skips the
        ' confirmation and password prompts.
        If DGV.Enabled = False Then GoTo Y

        If RadioButton1.Checked Then
            Dim diag1 As New frmDialog("Thận trọng: bạn đang chọn ghi đè dữ liệu. Bạn có muốn tiếp tục?", True)
        Else
            Dim diag1 As New frmDialog("Xác nhận: dữ liệu tải lên sẽ ghi vào quầy thuốc mới. Bạn có xác nhận?", True)
        End If
        ' Reads the shared answer left by the yes/no dialog just shown.
        If frmDialog.ynValue = False Then Exit Sub

        Dim pass As New CheckPass("Hãy nhập mật khẩu của bạn trước khi thực hiện chuyển dữ liệu offline lên online")
        ' The password check's result is read from a shared field after the prompt.
        If CheckPass.checktrue = False Then Exit Sub
Y:
        ' Locks the grid, button and mode choice so the selection cannot change while the worker
        ' thread reads it.
        DGV.Enabled = False
        PictureBox2.Visible = True
        btnXacnhan.Enabled = False
        ProgressBar1.Value = 0
        ProgressBar2.Value = 0
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        ' Rebuilt on every start that reaches Y, so the row order here must match the SubUpload
        ' loop.
        lisQT = New List(Of Integer)
        'Tao ra mot danh sach cac quay thuoc offline de kiem tra xem muon chuyen du lieu cua quay thuoc nao
        If Not RadioButton1.Checked Then
            For i = 0 To mtp.n
                lisQT.Add(-1)
            Next
        End If
        For u = 0 To DGV.RowCount - 1
            If DGV.Rows(u).Cells("dlonline").Value Is Nothing Or DGV.Rows(u).Cells("dlonline").Value = "<__Không thực hiện__>" Then Continue For
            ' Only added to here. SubUpload resets it to 0 after a failure, so it does not keep
            ' growing across retries.
            numOfdb += 1
            lisQT.Add(DGV.Rows(u).Cells("code").Value)
        Next


        'Dong tat ca cac form con khac form nay, va form login
        NurseWarning.command_to_close = True : Fenvaza.quite = True
        Dim vi As Form
        ' Every MDI child other than the login form and this one is closed before tables are
        ' replaced.
        For Each vi In Fenvaza.MdiChildren
            If vi.Name <> "frmLogin" And vi.Name <> "UploadDATA" Then vi.Close()
        Next
        Fenvaza.MenuStrip1.Visible = False
        ' Opened once here; a retry that jumps to Z relies on SubUpload having left it open.
        conupload.Open()
Z:
        ' Turns off cross-thread checks, so SubUpload can set controls directly from its worker
        ' thread.
        Control.CheckForIllegalCrossThreadCalls = False
        Dim t As New Thread(AddressOf SubUpload)
        ' As a background thread, it does not keep the process alive if the application exits.
        t.IsBackground = True
        t.Start()
    End Sub


    Private Sub UploadDATA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the connection flag even if SubUpload never reached its own release.
        If conupload IsNot Nothing Then conupload.Close()
        _onlyOneConnect = 0
        ' After a successful upload, Timer4 stays off because the closing path logs the user out.
        If Not done Then Fenvaza.Timer4.Enabled = True
    End Sub

    Private Sub UploadDATA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' do khong dung try into nen dung if va ko cho dong
        If onrun Then
            e.Cancel = True
        Else
            'Neu chuyen ma so khong hoan tat thi chi chuyen vao quay moi vi thong tin quay cu bi dinh dang
            If CheckHalf() = "half" Then

                ' After a partial run, the completed pharmacies are usable; the message gives
                ' their count and the credentials to use before logging out.
                Dim s As String
                If RadioButton1.Checked Then s = "offline" Else s = "online cũ"
                MsgBox("Quá trình đưa dữ liệu offline lên online mới hoàn thành " & hoanthanh & " dữ liệu quầy thuốc. Tuy nhiên bạn vẫn có thể sử dụng. Hãy đăng nhập bằng tên và mật khẩu của dữ liệu " & s)
                GoTo logout
            Else
                ' With nothing uploaded, the menu hidden by btnXacnhan_Click is shown again.
                If CheckHalf() = "none" Then Fenvaza.MenuStrip1.Visible = True
            End If
        End If
        ' The logout below runs only after a partial or complete upload.
        If done = False Then Exit Sub
' Resets the main window to its login state, since the data behind the current session has been
' replaced.
logout:
        db.extended = False
        Dim vi As Form
        For Each vi In MdiChildren
            If vi.Name <> "frmLogin" And vi.Name <> "UploadDATA" Then vi.Close()
        Next
        Fenvaza.Timer3.Enabled = False : Fenvaza.Timer3.Interval = 500
        NurseWarning.command_to_close = True
        windownWarning.idle_waring = False
        Fenvaza.MenuStrip1.Enabled = False : Fenvaza.MenuStrip1.Visible = False
        Fenvaza.StatusStrip1.Visible = False
        mtp.fix = False
        Fenvaza.fLogin.txtUser.Text = ""
        Fenvaza.fLogin.txtPass.Text = "" : Fenvaza.fLogin.Show()
    End Sub

    ''' <summary>
    ''' Builds one multi-row INSERT from tableSource into tableDestin, leaving out column autocol. A
    ''' problem produces one of the sentinel strings "no_column", "error_auto_column" or "no_row"
    ''' instead of SQL.
    ''' </summary>
    Private Function MySQLUpdate(ByVal tableSource As DataTable, ByVal tableDestin As String, Optional ByVal autocol As Integer = -1) As String
        Dim demChar As String = "\'"

        Dim sqlStr As New StringBuilder
        Dim BuffStr, Buff2Str, Buff3Str As String
        Dim numCol, numRow As Integer
        BuffStr = ""
        numCol = 0
        numRow = 0

        numCol = tableSource.Columns.Count
        ' Neu tableSource khong co cot nao hoac chi co duy nhat cot tu dong tang thi thoat.
        If numCol = 0 Or numCol = 1 And autocol > -1 Then Return "no_column"
        ' An autocol past the last column index is rejected.
        If autocol > numCol - 1 Then Return "error_auto_column"
        'Them mot phan khai bao cac du lieu cot
        numRow = tableSource.Rows.Count
        If numRow = 0 Then Return "no_row"
        For i As Integer = 0 To numCol - 1
            'Bo qua cot chi muc tu dong tang
            If i = autocol Then Continue For
            BuffStr = BuffStr & ", " & QuoteIdentifier(tableSource.Columns(i).ColumnName)
        Next
        ' Drops the leading comma but keeps its space, so ", `a`, `b`" becomes " `a`, `b`".
        BuffStr = BuffStr.Substring(1)
        sqlStr.AppendLine("Insert into " & QuoteIdentifier(tableDestin) & "(" & BuffStr & ") Values")
        'Lap de lay gia tri dong cua bang nguon ----------------  
        Dim ii As Integer = 0
        Dim TypeCol As String
        For Each row As DataRow In tableSource.Rows
            ii += 1
            Buff2Str = ""
            For i As Integer = 0 To numCol - 1
                'Bo qua cot chi muc tu dong tang
                If i = autocol Then Continue For
                ' Lay kieu du lieu cua cot trong table nguon
                TypeCol = row(i).GetType.ToString
                If TypeCol = "System.DBNull" Then
                    Buff3Str = "NULL"
                ElseIf TypeCol = "System.Byte" Or TypeCol = "System.Int16" Or TypeCol = "System.Int32" Or TypeCol = "System.Double" Then
                    ' Invariant culture keeps '.' as the decimal mark, so 2.5 is written as 2.5 on
                    ' any locale. Other numeric types such as Int64 or Decimal fall through to the
                    ' quoted branch.
                    Buff3Str = Convert.ToString(row(i), System.Globalization.CultureInfo.InvariantCulture)
                ElseIf TypeCol = "System.DateTime" Then
                    ' Dates are written in MySQL's literal format, for example '2020-01-31
                    ' 14:05:00'.
                    Buff3Str = "'" & Format(row(i), "yyyy-MM-dd HH:mm:ss") & "'"
                Else
                    ' demChar(0) is the backslash and demChar(1) the apostrophe. Both are removed
                    ' rather than escaped, so O'Brien is stored as OBrien.
                    Buff3Str = "'" & row(i).ToString.Replace(demChar(0), "").Replace(demChar(1), "") & "'"
                End If
                Buff2Str = Buff2Str & ", " & Buff3Str
            Next
            ' The last row ends the statement with ";", every other row with ",". Two rows give "(
            ' 1, 'a'),( 2, 'b');".
            If ii = numRow Then Buff2Str = "(" & Buff2Str.Substring(1) & ");" _
            Else Buff2Str = "(" & Buff2Str.Substring(1) & "),"
            sqlStr.Append(Buff2Str)
        Next

        Return sqlStr.ToString
    End Function
End Class
