' Lets the user pick an extension level with checkboxes and applies it to the database and to
' config.bin. The form loads the current state through a Loading run with "check_ext", then
' SetCheck reflects Opt in the boxes and TinhDiem turns the ticked boxes into the level code c.
' The update button runs "update_level" through Loading, then refreshes the boxes the same way.
' _upDateLevel, UpToLv0 and UpToLv1 report failures by setting Loading.runErr and
' ErrManagement.Err, which catchException reads after each Loading run.
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class Extend
    ''' <summary>
    ''' Level code built by TinhDiem from c1 and c2. It is shared, so the value is held across every
    ''' instance of this form.
    ''' </summary>
    Shared c As Integer
    Private Sub Extend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer is switched off first, so the check runs once after the form loads.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Dim l As New Loading(True)
        l.Command = "check_ext"
        l.RunLoadModal()
        If catchException() Then Return
        SetCheck()
        TinhDiem()
    End Sub

    Private Sub SetCheck()
        c0.Checked = False
        c0.ForeColor = Color.Black
        c1.Checked = False
        c1.ForeColor = Color.Black
        c2.Checked = False
        c2.ForeColor = Color.Black
        ' While oneTime is True, the CheckedChanged handlers record Tag and set the colour for
        ' values set by code, not by the user.
        oneTime = True
        c0.Checked = Opt.level_ext0
        c1.Checked = Opt.level_ext1
        c2.Checked = Opt.level_ext2
        oneTime = False
    End Sub

    ''' <summary>
    ''' Polls the Loading flags until the run either fails or finishes. It returns True only on
    ''' failure, after it has shown the message and closed the form.
    ''' </summary>
    Private Function catchException() As Boolean
        While True
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Close()
                Return True
            ElseIf Loading.doneRun = True And Not Loading.runErr Then
                Exit While
            End If
        End While
        Return False
    End Function

    ''' <summary>
    ''' Example: c1 and c2 both ticked gives c = 1 + 2 = 3, and only c2 ticked gives 2. c0 adds
    ''' nothing, so level 0 is the case where neither c1 nor c2 is ticked.
    ''' </summary>
    Private Sub TinhDiem()
        c = 0
        If c1.Checked Then c += 1
        If c2.Checked Then c += 2
        Opt_ = New ExtendOption(c)
    End Sub

    Private Sub btnExtend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtend.Click
        ' If the chosen code matches the stored level, nothing is sent to the database.
        If c = db.level_ext Then Return
        If Not db.extended Then
            Dim f As New frmDialog("Lỗi ngoài dự kiến, vui lòng mở lại cửa sổ này.")
            Return
        End If
        Dim l As New Loading(True)
        l.Command = "update_level"
        l.RunLoadModal()
        If catchException() Then Return
        If Opt_.level_ext0 Then
            Dim f As New frmDialog("Đã hủy các chức năng mở rộng thành công")
        Else
            Dim f As New frmDialog("Đã mở rộng chức năng thành công")
        End If
        SetCheck()
        TinhDiem()
    End Sub

    ''' <summary>
    ''' Level 0 resets the stored level and returns without schema changes. Otherwise the table
    ''' changes for level 1 run before the new level is written.
    ''' </summary>
    Friend Sub _upDateLevel()
        If Opt_.level_ext0 Then
            UpToLv0()
            Return
        End If
        If Opt_.level_ext1 Then UpToLv1()
        cmd.CommandText = "update " & Multi.extend_info & " set `id`=" & c & ",`level`=" & c
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
            Return
        End Try
        ' This runs only when the update above succeeded, so config.bin holds the level the database
        ' took.
        db.level_ext = c
        Opt = New ExtendOption(db.level_ext)
        ' FileMode.Create truncates any existing config.bin, so the file holds only the newly
        ' serialized object.
        Dim FS As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
        Dim bft As New BinaryFormatter
        bft.Serialize(FS, db)
        FS.Close()
    End Sub

    Private Sub UpToLv0()
        cmd.CommandText = "update " & Multi.extend_info & " set `id`=0,`level`=0"
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
            Return
        End Try
        ' c is 0 here whenever c1 and c2 are both unticked, which matches the 0 written to the
        ' table above.
        db.level_ext = c
        Opt = New ExtendOption(db.level_ext)
        Dim FS As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
        Dim bft As New BinaryFormatter
        bft.Serialize(FS, db)
        FS.Close()
    End Sub

    Private Sub UpToLv1()
        ' Runs once per numbered table from 0 to Multi.mtp.n inclusive.
        For i As Integer = 0 To Multi.mtp.n
            Dim d As String
            ' Example: i = 0 targets `dsthuoc_kho`, and i = 2 targets `dsthuoc_kho2`.
            If i = 0 Then d = "" Else d = i.ToString
            If db.typeDB = "mysql" Then
                cmd.CommandText = "ALTER TABLE `dsthuoc_kho" & d & "` CHANGE COLUMN `thanhphan` `thanhphan` VARCHAR(150) NULL DEFAULT NULL ,ADD COLUMN `quycach` VARCHAR(50) NULL AFTER `del`,ADD COLUMN `sodangky` VARCHAR(50) NULL DEFAULT NULL AFTER `quycach`,ADD COLUMN `nhasanxuat` VARCHAR(150) NULL DEFAULT NULL AFTER `sodangky`,ADD COLUMN `nhacungcap` VARCHAR(150) NULL DEFAULT NULL AFTER `nhasanxuat`;"
                Try
                    cmd.ExecuteNonQuery()
                Catch
                    ' A failed ALTER skips only that table and leaves Loading.runErr unset, so the
                    ' level update still goes ahead.
                    Continue For
                End Try
            ElseIf db.typeDB = "oledb" Then
                Try
                    cmd.CommandText = "ALTER TABLE `dsthuoc_kho" & d & "` ADD COLUMN `quycach` VARCHAR(50) ,`sodangky` VARCHAR(50),`nhasanxuat` VARCHAR(150),`nhacungcap` VARCHAR(150);"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "ALTER TABLE `dsthuoc_kho" & d & "` ALTER COLUMN `thanhphan` VARCHAR(150);"
                    cmd.ExecuteNonQuery()
                Catch
                    Continue For
                End Try
            End If
        Next
    End Sub

    Private Sub ct1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ct1.Click
        TextBox1.Text = "**Thêm thông tin quản lý vào kho thuốc. Bao gồm:" & vbCrLf & _
                        "  - Quy cách" & vbCrLf & _
                        "  - Số đăng ký" & vbCrLf & _
                        "  - Nơi sản xuất" & vbCrLf & _
                        "  - Nhà cung cấp" & vbCrLf & _
                        "**Từ đó có thể tìm lọc kho thuốc theo:" & vbCrLf & _
                        "  - Nơi sản xuất" & vbCrLf & _
                        "  - Nhà cung cấp"

    End Sub

    Private Sub c0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c0.CheckedChanged
        CheckChange()
    End Sub
    ''' <summary>
    ''' Tells programmatic checkbox changes (made in SetCheck) apart from user clicks.
    ''' </summary>
    Dim oneTime As Boolean
    Private Sub CheckChange()
        ' Only a focused checkbox means a user click. Ticking c0 clears c1 and c2, while unticking
        ' it restores their last values saved in Tag.
        If c0.Focused Then
            If c0.Checked Then
                c1.Checked = False
                c2.Checked = False
            Else
                c1.Checked = CBool(c1.Tag)
                c2.Checked = CBool(c2.Tag)
            End If
            TinhDiem()
        End If
        If oneTime Then
            If c0.Checked Then
                c0.ForeColor = Color.Blue
            Else
                c0.ForeColor = Color.Black
            End If
        End If
    End Sub

    Private Sub c1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c1.CheckedChanged
        ' On a user click, ticking c1 clears c0, the choice is saved in Tag for c0 to restore
        ' later, and the level code is recomputed.
        If c1.Focused Then
            If c1.Checked Then c0.Checked = False
            c1.Tag = c1.Checked
            TinhDiem()
        End If
        If oneTime Then
            c1.Tag = c1.Checked
            If c1.Checked Then
                c1.ForeColor = Color.Blue
            Else
                c1.ForeColor = Color.Black
            End If
        End If
    End Sub

    Private Sub c2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c2.CheckedChanged
        ' Mirrors the c1 handler: a user tick clears c0, the choice is saved in Tag, and TinhDiem
        ' recomputes c.
        If c2.Focused Then
            If c2.Checked Then c0.Checked = False
            c2.Tag = c2.Checked
            TinhDiem()
        End If
        ' During SetCheck, Tag takes the loaded value, and blue marks a level that is currently
        ' stored.
        If oneTime Then
            c2.Tag = c2.Checked
            If c2.Checked Then
                c2.ForeColor = Color.Blue
            Else
                c2.ForeColor = Color.Black
            End If
        End If
    End Sub
End Class
