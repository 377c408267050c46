' Drives a tabbed form that shows, edits or adds a set of seven rows (indices 0–6), each made of
' controls looked up by name as a prefix plus the row index. Changing tab first hides everything
' with ChonDon0 and HideImage, then switches the rows to a locked white view (ChonDon1) or an
' unlocked yellow editing state (ThemDon), and records the tab in the shared mode field. The +/-
' buttons rescale each row's amount in "vien" when the day count in txtSongay changes. Each "xoa"
' button clears its own row and the matching slot of th. The last tab reloads a list through
' Loading and checks the outcome with catchException.
Partial Public Class DonThuoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any missing "ok"/"fail" control makes the lookup return Nothing, and the empty Catch then
    ''' ends the loop quietly, so rows after that index stay as they were.
    ''' </summary>
    Private Sub HideImage()
        Try
            Dim i As Integer = 0
            While i < 7
                Me.Controls("ok" & i).Visible = False
                Me.Controls("fail" & i).Visible = False
                i += 1
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every tab branch calls this first, so each state starts with all seven rows, the note labels
    ''' and the add-row button hidden, and the add-row button back at its default position.
    ''' </summary>
    Private Sub ChonDon0()
        grNL_TE.Visible = False
        grpNgayuong.Visible = False
        luu_y1.Visible = False
        luu_y2.Visible = False

        Dim i As Integer = 0
        While i < 7
            Me.Controls("stt" & i).Visible = False
            Me.Controls("thuoc" & i).Visible = False
            Me.Controls("x" & i).Visible = False
            Me.Controls("vien" & i).Visible = False
            Me.Controls("donvi" & i).Visible = False
            Me.Controls("n" & i).Visible = False
            Me.Controls("uong" & i).Visible = False
            Me.Controls("lan" & i).Visible = False
            Me.Controls("l" & i).Visible = False
            Me.Controls("dvien" & i).Visible = False
            Me.Controls("dvi" & i).Visible = False
            Me.Controls("xoa" & i).Visible = False
            i += 1
        End While
        btnThemdong.Visible = False
        btnThemdong.Top = 143
        btnThemdong.Left = 181
    End Sub

    ''' <summary>
    ''' Sets the locked view state, with a three-day count that the +/- buttons can change. NL and
    ''' TE are shown but cannot be changed.
    ''' </summary>
    Private Sub ChonDon1()
        grNL_TE.Visible = True
        NL.Enabled = False
        TE.Enabled = False
        grpNgayuong.Visible = True
        btnCong.Visible = True
        btnTru.Visible = True
        txtSongay.Text = 3

        luu_y1.Visible = False
        luu_y2.Visible = False

        Dim i As Integer = 0
        While i < 7
            Me.Controls("thuoc" & i).BackColor = Color.White
            Me.Controls("vien" & i).BackColor = Color.White
            Me.Controls("uong" & i).BackColor = Color.White
            Me.Controls("lan" & i).BackColor = Color.White
            Me.Controls("dvien" & i).BackColor = Color.White
            Me.Controls("dvi" & i).BackColor = Color.White

            ' Me.Controls returns a Control, and it is converted to the TextBox parameter at run
            ' time. Each named control must therefore really be a TextBox.
            LockText(Me.Controls("thuoc" & i), True)
            LockText(Me.Controls("vien" & i), True)
            LockText(Me.Controls("uong" & i), True)
            LockText(Me.Controls("lan" & i), True)
            LockText(Me.Controls("dvien" & i), True)
            LockText(Me.Controls("dvi" & i), True)
            i += 1
        End While

    End Sub

    ''' <summary>
    ''' Sets the editing state: rows are yellow and writable, NL starts checked, and the day count
    ''' is fixed at 1 because the +/- buttons are hidden.
    ''' </summary>
    Private Sub ThemDon()
        grNL_TE.Visible = True
        NL.Enabled = True
        TE.Enabled = True
        NL.Select() : NL.Checked = True
        grpNgayuong.Visible = True
        btnCong.Visible = False
        btnTru.Visible = False
        txtSongay.Text = 1
        luu_y1.Visible = True
        luu_y2.Visible = True

        Dim i As Integer = 0
        While i < 7
            Me.Controls("thuoc" & i).BackColor = Color.Yellow
            Me.Controls("vien" & i).BackColor = Color.Yellow
            Me.Controls("uong" & i).BackColor = Color.Yellow
            Me.Controls("lan" & i).BackColor = Color.Yellow
            Me.Controls("dvien" & i).BackColor = Color.Yellow
            Me.Controls("dvi" & i).BackColor = Color.Yellow

            LockText(Me.Controls("thuoc" & i), False)
            LockText(Me.Controls("vien" & i), False)
            LockText(Me.Controls("uong" & i), False)
            LockText(Me.Controls("lan" & i), False)
            LockText(Me.Controls("dvien" & i), False)
            LockText(Me.Controls("dvi" & i), False)
            i += 1
        End While
        btnThemdong.Visible = True

    End Sub
    ''' <summary>
    ''' Resets the text of all seven rows to the placeholder or to empty, and clears th as well.
    ''' </summary>
    Private Sub ClearAll()
        Dim i As Integer = 0
        While i < 7
            Me.Controls("thuoc" & i).Text = "<Tên thuốc, hàm lượng>"
            Me.Controls("vien" & i).Text = ""
            Me.Controls("donvi" & i).Text = ""
            Me.Controls("uong" & i).Text = ""
            Me.Controls("lan" & i).Text = ""
            Me.Controls("dvien" & i).Text = ""
            Me.Controls("dvi" & i).Text = ""
            i += 1
        End While

        ' XoaDong maps row r to th(r + 1), so clearing eight slots starting at 0 covers slot 0 and
        ' all seven rows. This needs th to hold at least eight elements.
        Array.Clear(th, 0, 8)
    End Sub

    Private Sub LockText(ByRef txt As TextBox, ByVal val As Boolean)
        txt.ReadOnly = val
    End Sub

    ''' <summary>
    ''' Works in two passes. The first pass turns each visible, numeric amount into a per-day value
    ''' using the old day count. The second pass multiplies that value by the new count. Rows that
    ''' are hidden or not numeric keep tmp = 0 and are skipped in both passes, so their text is left
    ''' unchanged.
    ''' </summary>
    Private Sub btnCong_Click(sender As Object, e As EventArgs) Handles btnCong.Click
        If Not IsNumeric(txtSongay.Text) Then Exit Sub
        Dim tmp(6) As Double

        '-> Kiểm tra toàn bộ tạo tmp để update qua ngày mới
        Dim i As Integer = 0
        While i < 7
            If Not Me.Controls("vien" & i).Visible Then
                i += 1
                Continue While
            End If
            If Not IsNumeric(Me.Controls("vien" & i).Text) Then
                i += 1
                Continue While
            End If
            ' The per-day amount is kept unrounded and only the new count is rounded, e.g. 10 over
            ' 3 days gives 3.33 a day, so moving to 4 days gives 13.
            tmp(i) = CDbl(Me.Controls("vien" & i).Text) / CInt(txtSongay.Text)
            i += 1
        End While

        '-> Kiểm tra sô ngày => chuyển update
        txtSongay.Text = CInt(txtSongay.Text) + 1
        If CInt(txtSongay.Text) < 1 Then
            txtSongay.Text = 1
        End If

        i = 0
        While i < 7
            If Not Me.Controls("vien" & i).Visible Then
                i += 1
                Continue While
            End If
            If Not IsNumeric(Me.Controls("vien" & i).Text) Then
                i += 1
                Continue While
            End If
            ' CInt rounds to the nearest integer, with exact halves going to the even number. For
            ' example, 2.5 gives 2.
            Me.Controls("vien" & i).Text = CInt(CInt(txtSongay.Text) * tmp(i))
            i += 1
        End While

    End Sub

    ''' <summary>
    ''' Mirrors btnCong_Click with a decrement. For example, 10 over 3 days is 3.333 a day, and
    ''' moving to 2 days gives CInt(6.667) = 7.
    ''' </summary>
    Private Sub btnTru_Click(sender As Object, e As EventArgs) Handles btnTru.Click
        If Not IsNumeric(txtSongay.Text) Then Exit Sub
        Dim tmp(6) As Double

        '-> Kiểm tra toàn bộ tạo tmp để update qua ngày mới
        Dim i As Integer = 0
        While i < 7
            If Not Me.Controls("vien" & i).Visible Then
                i += 1
                Continue While
            End If
            If Not IsNumeric(Me.Controls("vien" & i).Text) Then
                i += 1
                Continue While
            End If
            tmp(i) = CDbl(Me.Controls("vien" & i).Text) / CInt(txtSongay.Text)
            i += 1
        End While

        '-> Kiểm tra sô ngày => Chuyển update
        txtSongay.Text = CInt(txtSongay.Text) - 1
        ' At 1 day, the decrement gives 0, which is clamped back to 1. The amounts are then
        ' rewritten as 1 × (x / 1), so they stay the same.
        If CInt(txtSongay.Text) < 1 Then
            txtSongay.Text = 1
        End If

        i = 0
        While i < 7
            If Not Me.Controls("vien" & i).Visible Then
                i += 1
                Continue While
            End If
            If Not IsNumeric(Me.Controls("vien" & i).Text) Then
                i += 1
                Continue While
            End If
            Me.Controls("vien" & i).Text = CInt(CInt(txtSongay.Text) * tmp(i))
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' The row index is the last character of the sender's name, so this works only for
    ''' single-digit suffixes such as xoa0 to xoa6.
    ''' </summary>
    Private Sub XoaDong(ByVal sender As Object)
        Dim ctlName As String = sender.name
        ctlName = ctlName.Last()

        Dim t As Integer = CInt(ctlName) + 1

        ' Row r owns slot r + 1 of th, the same layout that ClearAll relies on.
        th(t) = ""
        Me.Controls("thuoc" & ctlName).Text = "<Tên thuốc, hàm lượng>"
        Me.Controls("vien" & ctlName).Text = ""
        Me.Controls("donvi" & ctlName).Text = ""
        Me.Controls("uong" & ctlName).Text = ""
        Me.Controls("lan" & ctlName).Text = ""
        Me.Controls("dvien" & ctlName).Text = ""
        Me.Controls("dvi" & ctlName).Text = ""
    End Sub

    Private Sub xoa0_Click(sender As Object, e As EventArgs) Handles xoa0.Click
        XoaDong(sender)
    End Sub

    Private Sub xoa1_Click(sender As Object, e As EventArgs) Handles xoa1.Click
        XoaDong(sender)
    End Sub

    Private Sub xoa2_Click(sender As Object, e As EventArgs) Handles xoa2.Click
        XoaDong(sender)
    End Sub

    Private Sub xoa3_Click(sender As Object, e As EventArgs) Handles xoa3.Click
        XoaDong(sender)
    End Sub

    Private Sub xoa4_Click(sender As Object, e As EventArgs) Handles xoa4.Click
        XoaDong(sender)
    End Sub

    Private Sub xoa5_Click(sender As Object, e As EventArgs) Handles xoa5.Click
        XoaDong(sender)
    End Sub

    Private Sub xoa6_Click(sender As Object, e As EventArgs) Handles xoa6.Click
        XoaDong(sender)
    End Sub

    ''' <summary>
    ''' Opens in view mode with all rows hidden. It places the form 3 pixels from the top and at
    ''' Fenvaza.Width - 497 from the left.
    ''' </summary>
    Private Sub DonThuoc_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        mode = "xem"
        ChonDon0()
        ' When these pages are removed, the remaining pages shift to lower indices. The Select
        ' Case in TabControl1_SelectedIndexChanged works by position, so it depends on this page
        ' order.
        If Fenvaza.modex > 3 Then
            TabControl1.TabPages.Remove(TabPage2)
            TabControl1.TabPages.Remove(TabPage3)
            TabControl1.TabPages.Remove(TabPage4)
        End If
        Me.Top = 3
        Me.Left = Fenvaza.Width - 472 - 25
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Each case resets the panel, the indicator images and the rows before setting which buttons
    ''' are visible for that mode.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0 ' xem
                Panel1.Visible = False
                HideImage()
                ChonDon0()
                btnImport.Visible = True
                btnXoa.Visible = False
                btnUpdate.Visible = False
                btnThem.Visible = False
                btnIn.Visible = True
                ' Rows are filled only when an entry is selected in cmbDonThuoc. Otherwise they
                ' stay hidden from ChonDon0.
                If cmbDonThuoc.SelectedIndex >= 0 Then
                    ChonDon1()
                    ClearAll()
                    ShowDonthuoc(False)
                End If
                mode = "xem"
            Case 1 ' sửa
                Panel1.Visible = False
                HideImage()
                ChonDon0()
                btnImport.Visible = False
                btnXoa.Visible = True
                btnUpdate.Visible = True
                btnThem.Visible = False
                btnIn.Visible = False

                ' The selected name is copied into txtTenDonthuoc so the edit can start from it.
                ' The rows are then unlocked and refilled.
                If Me.cmbDonThuoc.SelectedIndex >= 0 Then
                    txtTenDonthuoc.Text = cmbDonThuoc.Text
                    ThemDon()
                    ClearAll()
                    ShowDonthuoc(True)
                End If
                mode = "sua"

            Case 2 ' them
                Panel1.Visible = False
                HideImage()
                ChonDon0()
                ThemDon()
                ClearAll()
                btnImport.Visible = False
                btnXoa.Visible = False
                btnUpdate.Visible = False
                btnThem.Visible = True
                btnIn.Visible = False
                mode = "them"

            Case 3 ' set Face
                Panel1.Visible = True

                ' Detaching the list before the reload means it does not stay bound to the table
                ' that Loading is about to refill.
                listDulieu.DataSource = Nothing
                CheckBox1.Checked = False
                CheckBox2.Checked = False

                ' RunLoadModal runs the "get_dulieu_quay" command. catchException then reads the
                ' Loading flags to decide whether to go on.
                Dim ld As New Loading With {.Command = "get_dulieu_quay"}
                ld.RunLoadModal()

                If catchException() Then Exit Select

                ' The code is the text after the first 11 characters of dsnhomthuoc, and an empty
                ' remainder is treated as "0". This call fails if the string is shorter than 11
                ' characters.
                Dim curCode As String = Multi.dsnhomthuoc.Substring(11)
                If curCode = "" Then curCode = "0"

                ' The suffix is written into the dataset row itself, so the matching entry shows "
                ' - (Hiện tại)" for as long as that table is kept.
                For Each row As DataRow In Connecting.dtSet.Tables("lstDulieu").Rows
                    If row.Item("code") = curCode Then
                        row.Item("text") = row.Item("text").ToString() & " - (Hiện tại)"
                    End If
                Next

                listDulieu.DataSource = Connecting.dtSet.Tables("lstDulieu")
                listDulieu.ValueMember = "code"
                listDulieu.DisplayMember = "text"
                ' Selecting index 0 assumes the loaded table has at least one row.
                listDulieu.SelectedIndex = 0
                If Multi.mtp.multiFuction = False Then listDulieu.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Loops until Loading reports either an error or completion, and returns True when the caller
    ''' should stop. Errors starting with "Concurrency" return True after creating a retry dialog.
    ''' Any other error shows the message and closes the form.
    ''' </summary>
    Private Function catchException() As Boolean
        While True
            If Loading.runErr Then
                If ErrManagement.Err.StartsWith("Concurrency", StringComparison.Ordinal) Then
                    Dim alert As New frmDialog("Cập nhật thất bại, hãy thử lại lần nữa!")
                    Return True
                End If
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbNewLine & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            End If

            ' Success exits the loop and returns False, so the caller continues to bind the loaded
            ' data.
            If Loading.doneRun And Not Loading.runErr Then
                'Thành công
                Exit While
            End If
        End While
        Return False
    End Function
End Class
