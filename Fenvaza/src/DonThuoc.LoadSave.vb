' Loads prescription templates and a reference list of drugs into the shared data set, shows the
' selected template in numbered controls, and writes edits back. Each template row has seven drug
' slots, with the columns thuocN, sluongN, slanN, svienN, cdungN and sdungN for N from 1 to 7. The
' timer runs once to do the first load and bind, and the begin flag keeps the combo's change
' handler quiet while loading or saving. The load and save routines never throw; they set
' Loading.runErr and ErrManagement.Err, which callers check through catchException after the modal
' Loading box returns. Saving reuses the adapter and command builder created during loading, so
' the load must run first.
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class DonThuoc
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer only triggers the first load, so it is switched off before anything else to
        ' stop a second tick from repeating the work.
        Me.Timer1.Enabled = False
        If db.typeDB = "oledb" Then
            ' Older configs may hold fewer flags, so the array is grown to seven entries, making
            ' index 6 valid; Preserve keeps the earlier flags.
            If db.fix.Length < 7 Then
                ReDim Preserve db.fix(6)
            End If
            ' Flag 6 records that the Donkesan columns have been altered; it is set only after all
            ' eight ALTERs run, and db is then written back so later starts skip this block.
            If Not db.fix(6) Then
                cmd.CommandText = "ALTER TABLE Donkesan ALTER COLUMN stt Long"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE Donkesan ALTER COLUMN `tenbenh` TEXT(100)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE Donkesan ALTER COLUMN `thuoc1` TEXT(15)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE Donkesan ALTER COLUMN `thuoc2` TEXT(15)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE Donkesan ALTER COLUMN `thuoc3` TEXT(15)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE Donkesan ALTER COLUMN `thuoc4` TEXT(15)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE Donkesan ALTER COLUMN `thuoc5` TEXT(15)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE Donkesan ALTER COLUMN `thuoc6` TEXT(15)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE Donkesan ALTER COLUMN `thuoc7` TEXT(15)"
                cmd.ExecuteNonQuery()
                db.fix(6) = True
                ' FileMode.Create overwrites config.bin with the whole serialized db object, flags
                ' included.
                Dim fs11x As FileStream = New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
                Dim formatter1x As System.Runtime.Serialization.IFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                formatter1x.Serialize(fs11x, db)
                fs11x.Close()
            End If
        End If
        ' The Loading box runs the named command modally; success or failure is read afterwards
        ' through catchException.
        Dim box1 As New Loading
        box1.Command = "load_don_thuoc"

        box1.RunLoadModal()
        If catchException() Then Return

        ' One view serves both the combo and the grid, sorted by name, so both list templates
        ' alphabetically and SelectedValue yields the stt key.
        dtview = New DataView(dtSet.Tables("DsDonthuoc"))  'dataview cua bang donkesan
        dtview.Sort = "tenbenh"
        cmbDonThuoc.DataSource = dtview
        cmbDonThuoc.DisplayMember = "tenbenh"
        cmbDonThuoc.ValueMember = "stt"

        DGV2.AutoGenerateColumns = False
        DGV2.DataSource = dtview
        ' With no templates nothing is selected, so the method returns before showing a row and
        ' leaves begin as it was.
        If cmbDonThuoc.SelectedIndex = -1 Then Return
        ChonDon1()
        ShowDonthuoc()
        ' begin is cleared last so selection events raised by data binding are ignored until the
        ' first template is shown.
        begin = False
    End Sub

    ''' <summary>
    ''' Slot i of the controls (0 to 6) maps to column suffix i+1. th(0) keeps the stt key and
    ''' th(1..7) the drug codes that btnUpdate writes back. Empty slots are skipped and their
    ''' controls are left untouched. xoa also shows each slot's delete button.
    ''' </summary>
    Private Sub ShowDonthuoc(Optional ByVal xoa As Boolean = False)
        Dim i, stt As Integer : Dim thuoc As String = ""
        stt = CInt(cmbDonThuoc.SelectedValue)
        th(0) = cmbDonThuoc.SelectedValue
        ' Rows.Find depends on the primary keys set in commissionLoadDonThuoc, stt here and
        ' mathuoc for the drug lookup below.
        Dim drRow1 As DataRow = dtSet.Tables("DsDonthuoc").Rows.Find(stt)
        Dim drRowx As DataRow

        ' dtuong 1 selects adult (NL) and 2 selects child (TE). Any other value leaves the radio
        ' buttons as they were. Under Mono, Select only moves the focus, so the button is ticked too.
        If drRow1("dtuong") = 1 Then
            NL.Select() : NL.Checked = True
        ElseIf drRow1("dtuong") = 2 Then
            TE.Select() : TE.Checked = True
        End If
        ngayuong = CInt(txtSongay.Text)
        For i = 0 To 6
            If drRow1("thuoc" & i + 1).ToString = "" Then Continue For
            th(i + 1) = drRow1("thuoc" & i + 1).ToString
            thuoc = CStr(drRow1("thuoc" & i + 1).ToString)
            ' The drug code is looked up in the reference list. Item(1) and Item(2) are ten_hluong
            ' and donvi, following the column order of its SELECT. A code not in the list shows a
            ' placeholder name and a blank unit.
            drRowx = dtSet.Tables("DsThuoc_thamchieu").Rows.Find(thuoc)
            Me.Controls.Item("stt" & i).Visible = True
            Me.Controls.Item("thuoc" & i).Visible = True
            If drRowx Is Nothing Then
                Me.Controls.Item("thuoc" & i).Text = "<<Không có sẵn trong kho thuốc>>"
            Else
                Me.Controls.Item("thuoc" & i).Text = drRowx.Item(1).ToString
            End If

            Me.Controls.Item("vien" & i).Visible = True
            ' The quantity shown is the total: empty gives 0, a number is multiplied by the days,
            ' so 2 per day for 5 days shows 10, and any other text is shown as is.
            If drRow1("sluong" & i + 1).ToString = "" Then
                Me.Controls.Item("vien" & i).Text = 0
            ElseIf IsNumeric(drRow1("sluong" & i + 1).ToString) Then
                Me.Controls.Item("vien" & i).Text = CInt(drRow1("sluong" & i + 1).ToString) * ngayuong
            Else
                Me.Controls.Item("vien" & i).Text = drRow1("sluong" & i + 1).ToString
            End If
            Me.Controls.Item("donvi" & i).Visible = True
            If drRowx Is Nothing Then
                Me.Controls.Item("donvi" & i).Text = ""
            Else
                Me.Controls.Item("donvi" & i).Text = drRowx.Item(2).ToString
            End If

            Me.Controls.Item("uong" & i).Visible = True
            Me.Controls.Item("uong" & i).Text = drRow1("cdung" & i + 1).ToString

            Me.Controls.Item("lan" & i).Visible = True
            Me.Controls.Item("lan" & i).Text = drRow1("slan" & i + 1).ToString

            Me.Controls.Item("dvien" & i).Visible = True
            Me.Controls.Item("dvien" & i).Text = drRow1("svien" & i + 1).ToString

            Me.Controls.Item("dvi" & i).Visible = True
            Me.Controls.Item("dvi" & i).Text = drRow1("sdung" & i + 1).ToString

            Me.Controls.Item("x" & i).Visible = True
            Me.Controls.Item("n" & i).Visible = True
            Me.Controls.Item("l" & i).Visible = True

            If xoa Then Me.Controls.Item("xoa" & i).Visible = True
            ' The add-row button sits 57 pixels below each shown slot: after slot 0 it is at 200,
            ' after slot 6 at 542, which means all seven slots are used, so it is hidden.
            If btnThemdong.Top < 542 Then btnThemdong.Top = 57 * (i + 1) + 143
            If btnThemdong.Top = 542 Then btnThemdong.Visible = False
        Next

    End Sub

    ''' <summary>
    ''' OverwriteChanges makes the builder's generated UPDATE and DELETE match rows by primary key
    ''' alone, so a save overwrites whatever the database holds for that stt.
    ''' </summary>
    Friend Sub commissionLoadDonThuoc()
        Try
            If db.typeDB = "mysql" Then
                adapterx = New MySqlDataAdapter
                adapterx1 = New MySqlDataAdapter
                cmdx = New MySqlCommand
                cmdbuiderx = New MySqlCommandBuilder(adapterx)
                cmdbuiderx.ConflictOption = ConflictOption.OverwriteChanges
            Else
                adapterx = New OleDb.OleDbDataAdapter
                adapterx1 = New OleDb.OleDbDataAdapter
                cmdx = New OleDb.OleDbCommand
                cmdbuiderx = New OleDb.OleDbCommandBuilder(adapterx)
                cmdbuiderx.ConflictOption = ConflictOption.OverwriteChanges
            End If
            cmdx.Connection = con
            If db.typeDB = "mysql" Then
                ' This probe query only checks that the table exists; any exception is taken as a
                ' missing table and leads to CREATE TABLE.
                cmdx.CommandText = "Select stt from " & donkesan & " limit 1"
            Else
                cmdx.CommandText = "Select last(stt) from " & donkesan
            End If
            Try
                cmdx.ExecuteScalar()
            Catch ex As Exception
                If db.typeDB = "mysql" Then

                    ' The created schema matches what the form reads and writes: stt as key, the
                    ' name, dtuong, then seven groups of six text columns.
                    cmdx.CommandText = "CREATE TABLE `" & donkesan & "` ( `stt` int(11) NOT NULL,`tenbenh` varchar(100) NOT NULL,`dtuong` tinyint(3) unsigned DEFAULT '1',`thuoc1` varchar(15) DEFAULT NULL,`sluong1` varchar(10) DEFAULT NULL,`slan1` varchar(5) DEFAULT NULL,`svien1` varchar(5) DEFAULT NULL,`cdung1` varchar(15) DEFAULT NULL,`sdung1` varchar(10) DEFAULT NULL,`thuoc2` varchar(15) DEFAULT NULL,`sluong2` varchar(10) DEFAULT NULL,`slan2` varchar(5) DEFAULT NULL,`svien2` varchar(5) DEFAULT NULL,`cdung2` varchar(15) DEFAULT NULL,`sdung2` varchar(10) DEFAULT NULL,`thuoc3` varchar(15) DEFAULT NULL,`sluong3` varchar(10) DEFAULT NULL,`slan3` varchar(5) DEFAULT NULL,`svien3` varchar(5) DEFAULT NULL,`cdung3` varchar(15) DEFAULT NULL,`sdung3` varchar(10) DEFAULT NULL,`thuoc4` varchar(15) DEFAULT NULL,`sluong4` varchar(10) DEFAULT NULL,`slan4` varchar(5) DEFAULT NULL,`svien4` varchar(5) DEFAULT NULL,`cdung4` varchar(15) DEFAULT NULL,`sdung4` varchar(10) DEFAULT NULL,`thuoc5` varchar(15) DEFAULT NULL,`sluong5` varchar(10) DEFAULT NULL,`slan5` varchar(5) DEFAULT NULL,`svien5` varchar(5) DEFAULT NULL,`cdung5` varchar(15) DEFAULT NULL,`sdung5` varchar(10) DEFAULT NULL,`thuoc6` varchar(15) DEFAULT NULL,`sluong6` varchar(10) DEFAULT NULL,`slan6` varchar(5) DEFAULT NULL,`svien6` varchar(5) DEFAULT NULL,`cdung6` varchar(15) DEFAULT NULL,`sdung6` varchar(10) DEFAULT NULL,`thuoc7` varchar(15) DEFAULT NULL,`sluong7` varchar(10) DEFAULT NULL,`slan7` varchar(5) DEFAULT NULL,`svien7` varchar(5) DEFAULT NULL,`cdung7` varchar(15) DEFAULT NULL,`sdung7` varchar(10) DEFAULT NULL,PRIMARY KEY (`stt`)) ENGINE=InnoDB DEFAULT CHARSET=utf8;"
                Else
                    cmdx.CommandText = "CREATE TABLE `" & donkesan & "` ( `stt` int,`tenbenh` varchar(100),`dtuong` int,`thuoc1` varchar(15),`sluong1` varchar(10),`slan1` varchar(5),`svien1` varchar(5),`cdung1` varchar(15),`sdung1` varchar(10),`thuoc2` varchar(15),`sluong2` varchar(10),`slan2` varchar(5),`svien2` varchar(5),`cdung2` varchar(15),`sdung2` varchar(10),`thuoc3` varchar(15),`sluong3` varchar(10),`slan3` varchar(5),`svien3` varchar(5),`cdung3` varchar(15),`sdung3` varchar(10),`thuoc4` varchar(15),`sluong4` varchar(10),`slan4` varchar(5),`svien4` varchar(5),`cdung4` varchar(15),`sdung4` varchar(10),`thuoc5` varchar(15),`sluong5` varchar(10),`slan5` varchar(5),`svien5` varchar(5),`cdung5` varchar(15),`sdung5` varchar(10),`thuoc6` varchar(15),`sluong6` varchar(10),`slan6` varchar(5),`svien6` varchar(5),`cdung6` varchar(15),`sdung6` varchar(10),`thuoc7` varchar(15),`sluong7` varchar(10),`slan7` varchar(5),`svien7` varchar(5),`cdung7` varchar(15),`sdung7` varchar(10),PRIMARY KEY (`stt`));"
                End If
                cmdx.ExecuteNonQuery()
            End Try


            ' Only drugs whose del is null enter the reference list, so codes of removed drugs
            ' show the placeholder name.
            cmdx.CommandText = "SELECT mathuoc, ten_hluong, donvi FROM " & dsthuoc_kho & " WHERE del Is Null"
            adapterx1.SelectCommand = cmdx
            ' Tables are cleared before Fill so a reload does not stack rows; the primary key is
            ' then set so Rows.Find works.
            If dtSet.Tables("DsThuoc_thamchieu") IsNot Nothing Then dtSet.Tables("DsThuoc_thamchieu").Clear()
            adapterx1.Fill(dtSet, "DsThuoc_thamchieu")
            dtSet.Tables("DsThuoc_thamchieu").PrimaryKey = New DataColumn() {dtSet.Tables("DsThuoc_thamchieu").Columns("mathuoc")}
            ' SELECT * over the whole table gives the command builder the key and every column it
            ' needs to build the save commands.
            cmdx.CommandText = "SELECT * FROM " & donkesan
            adapterx.SelectCommand = cmdx
            If dtSet.Tables("DsDonthuoc") IsNot Nothing Then dtSet.Tables("DsDonthuoc").Clear()
            adapterx.Fill(dtSet, "DsDonthuoc")
            dtSet.Tables("DsDonthuoc").PrimaryKey = New DataColumn() {dtSet.Tables("DsDonthuoc").Columns("stt")}
            ' Only the reference adapter is disposed; adapterx stays alive for
            ' commisionSaveDonthuoc.
            adapterx1.Dispose()
        Catch ex As Exception
            ' Errors are recorded, not rethrown, so the Loading box can report them and the
            ' caller's catchException returns True.
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    Private Sub DonThuoc_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not adapterx Is Nothing Then adapterx.Dispose()
        If Not cmdbuiderx Is Nothing Then cmdbuiderx.Dispose()
        If Not cmdx Is Nothing Then cmdx.Dispose()
        If Not frmChange Is Nothing Then frmChange.Close()
        ' The shared tables are let go, so the next window's reload does not run this closed one's handlers.
        cmbDonThuoc.DataSource = Nothing : DGV2.DataSource = Nothing : DGV.DataSource = Nothing : listDulieu.DataSource = Nothing
    End Sub

    Private Sub cmbDonThuoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDonThuoc.SelectedIndexChanged
        If begin Then Return
        ' All eight th entries, the key and seven drug codes, are wiped before the new template
        ' fills them.
        Array.Clear(th, 0, 8)
        HideImage()
        If cmbDonThuoc.SelectedIndex = -1 Then Return
        ChonDon0()
        ChonDon1()
        ShowDonthuoc()
        txtTenDonthuoc.Text = cmbDonThuoc.Text
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        ' Saving does nothing while grNL_TE is hidden.
        If grNL_TE.Visible = False Then Return
        If txtTenDonthuoc.Text.Trim = "" Then
            Dim frm As New frmDialog("Tên đơn thuốc không thể để trống")
            txtTenDonthuoc.Focus()
            ' Undo restores the name the box held before it was blanked.
            txtTenDonthuoc.Undo()
            Return
        End If
        Dim j As Integer, i As Integer = 1
        Dim drRow1 As DataRow
        ' begin stays True through the save, so combo events raised by the row and view changes do
        ' not reload the display.
        begin = True
        drRow1 = dtSet.Tables("DsDonthuoc").Rows.Find(th(0))
        ' dtuong becomes 1 or 2, and the name's tag is switched to match, so "Ho (TE)" saved as
        ' adult becomes "Ho (NL)".
        If NL.Checked Then
            drRow1.Item(2) = 1
            If txtTenDonthuoc.Text.IndexOf("(TE)") >= 0 Then
                txtTenDonthuoc.Text = txtTenDonthuoc.Text.Replace("(TE)", "(NL)")
            End If
        End If
        If TE.Checked Then
            drRow1.Item(2) = 2
            If txtTenDonthuoc.Text.IndexOf("(NL)") >= 0 Then
                txtTenDonthuoc.Text = txtTenDonthuoc.Text.Replace("(NL)", "(TE)")
            End If
        End If
        Standardize()
        drRow1.Item(1) = txtTenDonthuoc.Text.Trim

        ' All seven slots are cleared and then refilled from th in order, packing out the gaps:
        ' codes in th(2) and th(4) only end up in slots 1 and 2.
        For j = 1 To 7
            drRow1.Item("thuoc" & j) = ""
            drRow1.Item("sluong" & j) = ""
            drRow1.Item("slan" & j) = ""
            drRow1.Item("svien" & j) = ""
            drRow1.Item("cdung" & j) = ""
            drRow1.Item("sdung" & j) = ""
        Next

        For j = 0 To 6
            If th(j + 1) = "" Then Continue For
            drRow1.Item("thuoc" & CStr(i)) = th(j + 1)
            drRow1.Item("sluong" & CStr(i)) = Me.Controls.Item("vien" & j).Text.Trim
            drRow1.Item("slan" & CStr(i)) = Me.Controls.Item("lan" & j).Text.Trim
            drRow1.Item("svien" & CStr(i)) = Me.Controls.Item("dvien" & j).Text.Trim
            drRow1.Item("cdung" & CStr(i)) = Me.Controls.Item("uong" & j).Text.Trim
            drRow1.Item("sdung" & CStr(i)) = Me.Controls.Item("dvi" & j).Text.Trim
            i += 1
        Next

        Dim box As New Loading
        box.Command = "save_don_thuoc"
        box.RunLoadModal()
        If catchException() Then
            ' On failure RejectChanges returns the row to its last accepted values, undoing the
            ' edits above.
            drRow1.RejectChanges()
            begin = False
            Return
        End If
        ' After a successful save the display is rebuilt from the saved row, with delete buttons
        ' shown.
        ChonDon0()
        ThemDon()
        ClearAll()
        ShowDonthuoc(True)
        begin = False
    End Sub

    Friend Sub commisionSaveDonthuoc()
        Try
            ' Update writes the changed rows of DsDonthuoc using the commands built from adapterx
            ' during loading; failures are recorded the same way as in loading.
            adapterx.Update(dtSet.Tables("DsDonthuoc"))
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub

End Class
