' Copies data from the connected source database (MySQL or OLE DB) into a new local OLE DB file
' that the user picks, built from the Savedata.dll template beside the application. Load picks the
' file and the databases to include through DownloadOption, then starts Timer1. Its single tick
' opens the local file, creates numbered per-database tables, and calls DownDT once per table,
' setting table_name_on (source) and table_name_of (local) before each call. DownDT fills both
' tables into the shared temp_dtset, copies rows across with per-table column mapping and
' renumbering, and writes them back through a command builder. The running flag blocks closing the
' form while the copy runs, and the shared _onlyOneConnect flag is held at 1 for the duration.
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading
Imports MySql.Data.MySqlClient
Public Class DownloadDATA
    ''' <summary>
    ''' Full path of the file chosen in the save dialog; the template is copied there and Confik
    ''' builds the local connection strings from it.
    ''' </summary>
    Dim fData As String = ""
    Dim done As Boolean = False
    ''' <summary>
    ''' True from the start of the timer tick until it finishes or fails; FormClosing cancels any
    ''' close while it is set.
    ''' </summary>
    Dim running As Boolean = False
    ' Made by the provider probe in Timer1_Tick.
    Dim condownload As OleDbConnection
    Dim cmddownload As New OleDbCommand
    Dim adapdownload As OleDbDataAdapter
    Dim cmdbuilt_dl As OleDbCommandBuilder
    Dim temp_dtset As New DataSet
    ''' <summary>
    ''' Declared as Object so the same late-bound calls (SelectCommand, Fill) work whether Load made
    ''' a MySqlDataAdapter or an OleDbDataAdapter for the source.
    ''' </summary>
    Dim adap As Object
    ''' <summary>
    ''' Shared flag that is True from Load until FormClosed, so other code can tell whether this
    ''' window is open.
    ''' </summary>
    Public Shared meOn As Boolean
    Private Sub DownloadDATA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        meOn = True
        ' Only the source side depends on typeOfConnect; the local file is always read and written
        ' through OLE DB.
        If typeOfConnect = "mysql" Then
            adap = New MySqlDataAdapter
        Else
            adap = New OleDbDataAdapter
        End If


        Dim frmsf As New SaveFileDialog
        frmsf.Title = "Lưu dữ liệu tải về tại..."
        frmsf.InitialDirectory = "C:\"
        frmsf.Filter = "DATA |*.data"
        If frmsf.ShowDialog = Windows.Forms.DialogResult.OK Then
            fData = frmsf.FileName
        Else
            Close()
            Return
        End If
        Try
            ' Overwrites any existing file at the chosen path with the template. On failure the
            ' method exits before Timer1 is enabled, so no download starts.
            File.Copy(My.Application.Info.DirectoryPath & "\Savedata.dll", fData, True)
        Catch
            Dim Tb As New frmDialog("Lỗi.Không lưu được dữ liệu!")
            Exit Sub
        End Try

        ' With selectable databases the user chooses them in DownloadOption, and a refusal closes
        ' the form and deletes the template copy just made. Otherwise listx is reset to hold just
        ' 0, so only the unnumbered tables are copied.
        If Multi.mtp.n > 0 Then

            DownloadOption.ShowDialog()
            If Not DownloadOption.accept Then
                Me.Close()
                Dim fl As New FileInfo(fData)
                Try
                    If fl.Exists Then
                        File.Delete(fData)
                    End If
                Catch

                End Try
                Exit Sub
            End If
        Else
            DownloadOption.listx.Clear()
            DownloadOption.listx.Add(0)
        End If

        ' The copy runs from the timer tick rather than from Load, so the form can be shown first.
        Timer1.Enabled = True

    End Sub
    ''' <summary>
    ''' table_name_of is the local table being written and table_name_on the source table being
    ''' read; the caller sets both before each DownDT call.
    ''' </summary>
    Dim table_name_of As String
    Dim table_name_on As String
    ''' <summary>
    ''' Row count of the current source table, used to size ProgressBar1.
    ''' </summary>
    Dim p As Integer
    ''' <summary>
    ''' RowChanged handler for both tables in DownDT. Each event advances ProgressBar1 by one and
    ''' shows the percentage; for example, Value 30 of Maximum 200 shows "15.00 % ". DoEvents keeps
    ''' the form repainting during the long copy.
    ''' </summary>
    Private Sub Progress(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)

        ProgressBar1.Value += 1
        lb.Text = Format((ProgressBar1.Value * 100) / ProgressBar1.Maximum, "N2") & " % "
        Application.DoEvents()


    End Sub
    ''' <summary>
    ''' Copies one table: table_name_on from the source into table_name_of in the local file. The
    ''' local table is filled first so its schema defines the new rows. The source rows go into a
    ''' temporary "_cop" table in the same DataSet, are mapped into new local rows, and Update
    ''' inserts them. The sender and e arguments are not used.
    ''' </summary>
    Private Sub DownDT(ByVal sender As System.Object, ByVal e As System.EventArgs)

        adapdownload = New OleDbDataAdapter
        ' The builder generates the insert command that Update needs from the Select below;
        ' brackets quote the generated names on the OLE DB side.
        cmdbuilt_dl = New OleDbCommandBuilder(adapdownload)
        cmdbuilt_dl.QuotePrefix = "["
        cmdbuilt_dl.QuoteSuffix = "]"


        ' If counting fails the table is treated as absent: the bar is shown full and the table is
        ' skipped without error.
        cmd.CommandText = "Select count(1) from `" & table_name_on & "`"
        Try
            p = cmd.ExecuteScalar
        Catch
            Me.ProgressBar1.Maximum = 1
            Me.ProgressBar1.Value = 1
            Return
        End Try
        ProgressBar1.Value = 0
        ' Sized at four steps per source row to cover the RowChanged events a row can raise across
        ' the source Fill, the Rows.Add below and the Update. For example, 50 rows give a maximum
        ' of 200.
        ProgressBar1.Maximum = p * 4
        cmddownload.CommandText = "Select * from `" & table_name_of & "`"
        adapdownload.SelectCommand = cmddownload
        adapdownload.Fill(temp_dtset, table_name_of)
        ' Attached after the local Fill, so rows already present in the local file do not advance
        ' the bar.
        AddHandler temp_dtset.Tables(table_name_of).RowChanged, AddressOf Progress
        cmd.CommandText = "Select * from `" & table_name_on & "`"
        adap.SelectCommand = cmd
        ' The "_cop" suffix keeps the source copy apart from the local table when both have the
        ' same name, as Dsquaythuoc, User and WriteLog do.
        temp_dtset.Tables.Add(table_name_on & "_cop")
        AddHandler temp_dtset.Tables(table_name_on & "_cop").RowChanged, AddressOf Progress
        adap.Fill(temp_dtset, table_name_on & "_cop")


        Dim dr_temp_tb_self As DataRow
        Dim dr_temp_tb_to As DataRow
        Dim var As Integer = 0
        ' Each source row becomes one new local row; the branch chosen by the local table name
        ' decides which columns are copied and whether the row is kept.
        For Each dr_temp_tb_to In temp_dtset.Tables(table_name_on & "_cop").Rows
            dr_temp_tb_self = temp_dtset.Tables(table_name_of).NewRow()
            ' Stock tables copy named columns. The last four are copied only when the source has
            ' them, so source tables without those columns still load.
            If table_name_of.IndexOf("Dsthuoc_kho") > -1 Then
                dr_temp_tb_self.Item("mathuoc") = dr_temp_tb_to.Item("mathuoc")
                dr_temp_tb_self.Item("ten_hluong") = dr_temp_tb_to.Item("ten_hluong")
                dr_temp_tb_self.Item("thanhphan") = dr_temp_tb_to.Item("thanhphan")
                dr_temp_tb_self.Item("nhom") = dr_temp_tb_to.Item("nhom")
                dr_temp_tb_self.Item("donvi") = dr_temp_tb_to.Item("donvi")
                dr_temp_tb_self.Item("soluong") = dr_temp_tb_to.Item("soluong")
                dr_temp_tb_self.Item("handung") = dr_temp_tb_to.Item("handung")
                dr_temp_tb_self.Item("ngaynhap") = dr_temp_tb_to.Item("ngaynhap")
                dr_temp_tb_self.Item("solo") = dr_temp_tb_to.Item("solo")
                dr_temp_tb_self.Item("dongia") = dr_temp_tb_to.Item("dongia")
                dr_temp_tb_self.Item("doc") = dr_temp_tb_to.Item("doc")
                dr_temp_tb_self.Item("thongtin") = dr_temp_tb_to.Item("thongtin")
                dr_temp_tb_self.Item("giagoc") = dr_temp_tb_to.Item("giagoc")
                dr_temp_tb_self.Item("tempx") = dr_temp_tb_to.Item("tempx")
                dr_temp_tb_self.Item("del") = dr_temp_tb_to.Item("del")
                If dr_temp_tb_to.Table.Columns.Contains("quycach") Then
                    dr_temp_tb_self.Item("quycach") = dr_temp_tb_to.Item("quycach")
                End If
                If dr_temp_tb_to.Table.Columns.Contains("sodangky") Then
                    dr_temp_tb_self.Item("sodangky") = dr_temp_tb_to.Item("sodangky")
                End If
                If dr_temp_tb_to.Table.Columns.Contains("nhacungcap") Then
                    dr_temp_tb_self.Item("nhacungcap") = dr_temp_tb_to.Item("nhacungcap")
                End If
                If dr_temp_tb_to.Table.Columns.Contains("nhasanxuat") Then
                    dr_temp_tb_self.Item("nhasanxuat") = dr_temp_tb_to.Item("nhasanxuat")
                End If

            ElseIf table_name_of.IndexOf("Dsquaythuoc") > -1 Then
                For Each db As Integer In DownloadOption.listx
                    If dr_temp_tb_to.Item("code") = db Then
                        dr_temp_tb_self.ItemArray = dr_temp_tb_to.ItemArray
                        dr_temp_tb_self.Item("code") = var
                        dr_temp_tb_self.Item("order") = var + 1
                        dr_temp_tb_self.Item("name") = "menuQuaythuoc" & (var + 1).ToString
                        var += 1
                        ' Leaves the inner loop once a match is found, so a row is added at most
                        ' once.
                        GoTo go_add
                    End If
                Next
                GoTo id_
            ElseIf table_name_of.IndexOf("Dsthuoc_ban") > -1 Then
                dr_temp_tb_self.Item("stt") = dr_temp_tb_to.Item("stt")
                dr_temp_tb_self.Item("ngayban") = dr_temp_tb_to.Item("ngayban")
                dr_temp_tb_self.Item("mathuoc") = dr_temp_tb_to.Item("mathuoc")
                dr_temp_tb_self.Item("slban") = dr_temp_tb_to.Item("slban")
                dr_temp_tb_self.Item("hoadonID") = dr_temp_tb_to.Item("hoadonID")
                dr_temp_tb_self.Item("ghichu") = dr_temp_tb_to.Item("ghichu")
                dr_temp_tb_self.Item("thanhtien_thuc") = dr_temp_tb_to.Item("thanhtien_thuc")
                dr_temp_tb_self.Item("nguoimua") = dr_temp_tb_to.Item("nguoimua")
                dr_temp_tb_self.Item("nguoiban") = dr_temp_tb_to.Item("nguoiban")
                dr_temp_tb_self.Item("tienvon") = dr_temp_tb_to.Item("tienvon")
                dr_temp_tb_self.Item("done") = dr_temp_tb_to.Item("done")
            ElseIf table_name_of = "WriteLog" Then
                If DownloadOption.listx.IndexOf(dr_temp_tb_to.Item("db")) = -1 Then
                    GoTo id_
                End If
                dr_temp_tb_self.ItemArray = dr_temp_tb_to.ItemArray
                dr_temp_tb_self.Item("db") = DownloadOption.listx.IndexOf(dr_temp_tb_to.Item("db"))
            Else
                dr_temp_tb_self.ItemArray = dr_temp_tb_to.ItemArray
            End If

go_add:
            temp_dtset.Tables(table_name_of).Rows.Add(dr_temp_tb_self)
            Application.DoEvents()
id_:
        Next
        ' Removing the temporary table leaves only local tables in temp_dtset for the Update;
        ' temp_dtset is kept across calls.
        temp_dtset.Tables.Remove(table_name_on & "_cop")
        Thread.Sleep(1)
        ' Inserts the added rows into the local file through cmddownload's connection.
        adapdownload.Update(temp_dtset, table_name_of)
        Thread.Sleep(1)

    End Sub
    ''' <summary>
    ''' Cancels any close while running is True, including closes the code itself requests.
    ''' </summary>
    Private Sub DownloadDATA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If running Then
            Dim f As New frmDialog("Không thể đóng cửa sổ khi chưa download xong. Vui lòng đợi.")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Runs once, because the timer is disabled as soon as the shared _onlyOneConnect flag is free.
    ''' The loop spins on the UI thread until that flag is 0, then holds it at 1 until the copy ends
    ''' or fails.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        While _onlyOneConnect <> 0

        End While
        _onlyOneConnect = 1
        Timer1.Enabled = False
        running = True
        Dim con2copy As New Confik(fData)
        ' A provider already recorded in db.ADBe is used directly. Otherwise StringOle is tried
        ' before StringOle64, and the one that opens is recorded and saved with db to config.bin
        ' so later runs skip the probe. If neither opens, AskBdEngine is created and the form
        ' closes.
        If db.ADBe = "oleV4" Then
            condownload = New OleDbConnection(con2copy.StringOle())
        ElseIf db.ADBe = "oleV6" Then
            condownload = New OleDbConnection(con2copy.StringOle64())
        Else
            ' Each probe makes its connection inside the Try: where there is no OLE DB at all
            ' (Mono), making the connection fails as opening it does.
            Try
                condownload = New OleDbConnection(con2copy.StringOle())
                condownload.Open()
                condownload.Close()
                db.ADBe = "oleV4"
            Catch
                Try
                    condownload = New OleDbConnection(con2copy.StringOle64())
                    condownload.Open()
                Catch
                    Dim act As New AskBdEngine(True)
                    running = False
                    _onlyOneConnect = 0
                    Me.Close()
                    Return
                End Try

                condownload.Close()
                db.ADBe = "oleV6"
            End Try
            Dim file_write As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
            Dim xt As New BinaryFormatter
            xt.Serialize(file_write, db)
            file_write.Close()
        End If


        ' The chosen file is checked again before use; if it is missing, the form closes with an
        ' error and nothing is copied.
        Dim fl As New FileInfo(fData)
        If Not fl.Exists Then
            Dim Tb As New frmDialog("Lỗi.Không lưu được dữ liệu!")
            done = True
            running = False
            _onlyOneConnect = 0
            Me.Close()
            Return
        End If
        cmddownload.Connection = condownload
        Try
            ' The unnumbered tables for the first database are not created here, so they must
            ' already be in the file copied from Savedata.dll. Numbered tables 1 to listx.Count -
            ' 1 are created for the other chosen databases.
            If Multi.mtp.dbSelected.GetLength(1) > 1 Then
                condownload.Open()
                For count As Integer = 1 To DownloadOption.listx.Count - 1
                    Dim create_talbe As String = "CREATE TABLE `Dsthuoc_ban" & count & "` (`stt` AUTOINCREMENT,`ngayban` timestamp,`mathuoc` varchar(15),`slban` int,`hoadonID` varchar(25),`ghichu` varchar(120),`thanhtien_thuc` double,`nguoiban` varchar(50),`tienvon` double,`done` int,`nguoimua`  varchar(30),PRIMARY KEY (`stt`)) ;"
                    cmddownload.CommandText = create_talbe
                    cmddownload.ExecuteNonQuery()

                    create_talbe = "CREATE TABLE `Dsthuoc_kho" & count & "` (`mathuoc` varchar(15),`ten_hluong` varchar(100),`thanhphan` varchar(150),`nhom` int,`donvi` varchar(10),`soluong` int,`handung` datetime,`ngaynhap` timestamp,`solo` varchar(20),`dongia` double,`doc` int,`thongtin` varchar(100),`giagoc` double,`daban` datetime,`tempx` int,`del` int,`quycach` VARCHAR(50),`sodangky` VARCHAR(50),`nhasanxuat` VARCHAR(150),`nhacungcap` VARCHAR(150),PRIMARY KEY (`mathuoc`));"
                    cmddownload.CommandText = create_talbe
                    cmddownload.ExecuteNonQuery()

                    create_talbe = "CREATE TABLE `Dsnhomthuoc" & count & "` (`manhom` int,`tennhom` varchar(30),PRIMARY KEY (`manhom`));"
                    cmddownload.CommandText = create_talbe
                    cmddownload.ExecuteNonQuery()

                    create_talbe = "CREATE TABLE `Donkesan" & count & "` ( `stt` int,`tenbenh` varchar(100),`dtuong` int,`thuoc1` varchar(15),`sluong1` varchar(10),`slan1` varchar(5),`svien1` varchar(5),`cdung1` varchar(15),`sdung1` varchar(10),`thuoc2` varchar(15),`sluong2` varchar(10),`slan2` varchar(5),`svien2` varchar(5),`cdung2` varchar(15),`sdung2` varchar(10),`thuoc3` varchar(15),`sluong3` varchar(10),`slan3` varchar(5),`svien3` varchar(5),`cdung3` varchar(15),`sdung3` varchar(10),`thuoc4` varchar(15),`sluong4` varchar(10),`slan4` varchar(5),`svien4` varchar(5),`cdung4` varchar(15),`sdung4` varchar(10),`thuoc5` varchar(15),`sluong5` varchar(10),`slan5` varchar(5),`svien5` varchar(5),`cdung5` varchar(15),`sdung5` varchar(10),`thuoc6` varchar(15),`sluong6` varchar(10),`slan6` varchar(5),`svien6` varchar(5),`cdung6` varchar(15),`sdung6` varchar(10),`thuoc7` varchar(15),`sluong7` varchar(10),`slan7` varchar(5),`svien7` varchar(5),`cdung7` varchar(15),`sdung7` varchar(10),PRIMARY KEY (`stt`));"
                    cmddownload.CommandText = create_talbe
                    cmddownload.ExecuteNonQuery()
                Next
                condownload.Close()
            End If

            ' One step for each of the three shared tables plus four per chosen database. For
            ' example, two databases give 3 + 8 = 11 steps.
            ProgressBar2.Maximum = 3 + DownloadOption.listx.Count * 4

            table_name_on = "Dsquaythuoc"
            table_name_of = "Dsquaythuoc"
            DownDT(sender, e)
            ProgressBar2.Value += 1
            Thread.Sleep(1)
            table_name_on = "User"
            table_name_of = "User"
            DownDT(sender, e)
            ProgressBar2.Value += 1
            Thread.Sleep(1)
            table_name_on = "WriteLog"
            table_name_of = "WriteLog"
            DownDT(sender, e)
            ProgressBar2.Value += 1
            Thread.Sleep(1)
            ' The local suffix is the position in listx and the source suffix is the database
            ' number stored there, with 0 meaning no suffix on either side. For example, listx [0,
            ' 3] copies Dsthuoc_kho3 from the source into Dsthuoc_kho1 locally.
            For db_num As Integer = 0 To DownloadOption.listx.Count - 1
                Dim db_nums, db_numst As String
                db_nums = db_num.ToString
                If db_num = 0 Then db_nums = ""
                Dim db_numx As Integer = DownloadOption.listx(db_num)
                db_numst = db_numx.ToString
                If db_numst = "0" Then db_numst = ""
                table_name_on = "Dsnhomthuoc" & (db_numst)
                table_name_of = "Dsnhomthuoc" & db_nums
                DownDT(sender, e)
                ProgressBar2.Value += 1
                Thread.Sleep(1)

                table_name_on = "Dsthuoc_ban" & (db_numst)
                table_name_of = "Dsthuoc_ban" & db_nums
                DownDT(sender, e)
                ProgressBar2.Value += 1
                Thread.Sleep(1)

                table_name_on = "Dsthuoc_kho" & (db_numst)
                table_name_of = "Dsthuoc_kho" & db_nums
                DownDT(sender, e)
                ProgressBar2.Value += 1
                Thread.Sleep(1)
                table_name_on = "Donkesan" & (db_numst)
                table_name_of = "Donkesan" & db_nums
                DownDT(sender, e)
                ProgressBar2.Value += 1
                Thread.Sleep(1)
            Next
            _onlyOneConnect = 0
        Catch ex As Exception
            condownload.Close()
            _onlyOneConnect = 0
            Me.TopMost = False
            MessageBox.Show("Lỗi tải dữ liệu. Hãy đóng cửa sổ này và thực hiện lại" & vbCrLf & table_name_on & ":" & ex.Message)
            Dim flx As New FileInfo(fData)
            Try
                If flx.Exists Then
                    File.Delete(fData)
                End If
            Catch

            End Try
            running = False
            Me.Close()
            Return
        End Try

        ' On success the progress view is replaced by the finished message and the path of the
        ' saved file.
        ProgressBar1.Visible = False
        Label1.Visible = True
        Label2.Visible = False
        running = False
        done = True
        Me.PictureBox1.Visible = False
        Me.Button1.Visible = True
        Me.TextBox1.Text = "File dữ liệu đã được tải về: " & fData
        Me.TextBox1.Visible = True

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub



    Private Sub DownloadDATA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        meOn = False
    End Sub
End Class
