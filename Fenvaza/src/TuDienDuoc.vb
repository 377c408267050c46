' Shows a medicine dictionary with two searchable lists: generic entries from table TDDUOC and
' brand-name drugs from vmdix joined to vmdix2, all read from medicine.dic beside the executable.
' On first display, a one-shot timer works out which of the two DataTables in the shared dcset
' still need loading. It then picks or probes the OLE DB connection string, points the shared
' adapters at it, and runs a Loading form; catchException reads the outcome from Loading.runErr
' and Loading.doneRun. Tables already in dcset are reused, so the database is read only when one
' is missing. Each list is bound to a DataView that its text box filters, and a selection formats
' its row into a summary box.
Imports Fenvaza.Connecting
Imports System.IO
Public Class TuDienDuoc

    ''' <summary>
    ''' Shared adapter for the TDDUOC query; Timer1_Tick gives it its SelectCommand and
    ''' commissionLoadTD and commissionLoadTD_All fill from it.
    ''' </summary>
    Private Shared dicAdapter As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Shared adapter for the vmdix/vmdix2 join; it gets a command only when BietDuoc has to be
    ''' loaded.
    ''' </summary>
    Private Shared dicAdapter2 As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Empty views until Timer1_Tick rebinds them to the loaded tables; the TextChanged handlers
    ''' set RowFilter on these.
    ''' </summary>
    Dim dtview As New DataView
    Dim dtview2 As New DataView


    Private Sub TuDienDuoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loading is deferred to the timer so it starts from the message loop after Load has
        ' returned, not inside it.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the tick body runs once even though the timer keeps its interval.
        Timer1.Enabled = False

        Me.txtBietDuoc.Focus()

        ' Both tables already in dcset: skip straight to binding, no database access.
        If dcset.Tables("TuDienDuoc") IsNot Nothing AndAlso dcset.Tables("BietDuoc") IsNot Nothing Then

        Else
            Dim biet As Boolean
            Dim tho As Boolean
            ' biet is True when BietDuoc is missing, which loads both tables; tho is True when
            ' only TuDienDuoc can be missing, which loads just TDDUOC.
            If dcset.Tables("BietDuoc") Is Nothing Then
                biet = True
                tho = False
            Else
                biet = False
                tho = True
            End If
            Dim loader As Loading
            Dim filepath As String = My.Application.Info.DirectoryPath & "\medicine.dic"
            Dim fileseek As New FileInfo(filepath)

            ' Without the data file the form closes before any connection is attempted.
            If fileseek.Exists = False Then
                Dim notify As New frmDialog("File dữ liệu thuốc/biệt dược đã bị xóa, không thể sử dụng tính năng này.")
                Me.Close()
                Exit Sub
            End If

            Dim jetconex As New Confik(filepath, "quanyc8683")
            Dim dicex As OleDb.OleDbConnection
            Dim dicquery As New OleDb.OleDbCommand
            Dim jetquery2 As New OleDb.OleDbCommand

            ' Connecting.db.ADBe selects StringOle for "oleV4" or StringOle64 for "oleV6"; any
            ' other value falls through to probing both in that order.
            If Connecting.db.ADBe = "oleV4" Then
                dicex = New OleDb.OleDbConnection(jetconex.StringOle)
            ElseIf Connecting.db.ADBe = "oleV6" Then
                dicex = New OleDb.OleDbConnection(jetconex.StringOle64)
            Else
                ' Each probe makes its connection inside the Try: where there is no OLE DB at all
                ' (Mono), making the connection fails as opening it does.
                Try
                    dicex = New OleDb.OleDbConnection(jetconex.StringOle)
                    dicex.Open()
                    dicex.Close()
                    ' The first string that opens is recorded, and GoTo skips the second probe.
                    db.ADBe = "oleV4"
                    GoTo saveconfig
                Catch
                End Try
                Try
                    dicex = New OleDb.OleDbConnection(jetconex.StringOle64)
                    dicex.Open()
                Catch
                    ' Neither connection string opens, so the form closes after AskBdEngine is
                    ' created and nothing is loaded.
                    Dim manage As New AskBdEngine(True)
                    Me.Close()
                    Exit Sub
                End Try
                ' The probe connection stays in dicex, closed; DataAdapter.Fill opens a closed
                ' connection itself and closes it again afterwards.
                dicex.Close()
                db.ADBe = "oleV6"

saveconfig:
                ' Reached after either successful probe; FileMode.Create overwrites config.bin
                ' with the whole serialized Connecting.db, so the detected engine is stored.
                Dim fsconfig As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
                Dim serconfig As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                serconfig.Serialize(fsconfig, Connecting.db)
                fsconfig.Close()
            End If

            ' Only TuDienDuoc is missing, so the join query is not built, and dicAdapter2 keeps
            ' whatever command it had before.
            If tho Then
                GoTo loadtho
            End If

            ' Joined on stt; columns are listed in a fixed order because chonList2 reads them by
            ' position (0 stt, 1 tenthuoc, through 20 baoquan).
            jetquery2.Connection = dicex
            jetquery2.CommandText = "SELECT vmdix.stt, vmdix.tenthuoc, vmdix.sdk, vmdix2.nhom, vmdix2.nsx, vmdix2.ndk, vmdix2.hamluong, " & _
                "vmdix2.donggoi, vmdix2.quycach, vmdix2.thanhphan, vmdix.warn, vmdix2.duocluc, vmdix2.duocdong, " & _
                "vmdix2.coche, vmdix2.chidinh, vmdix2.cchidinh, vmdix2.ttthuoc, vmdix2.tdungphu, vmdix2.cachdung, " & _
                "vmdix2.qualieu, vmdix2.baoquan FROM vmdix INNER JOIN vmdix2 ON vmdix.stt = vmdix2.stt order by tenthuoc"

            dicAdapter2.SelectCommand = jetquery2

loadtho:
            dicquery.Connection = dicex
            dicquery.CommandText = "Select * from TDDUOC order by TenThuoc"
            dicAdapter.SelectCommand = dicquery
            ' Command is "load_tu_dien_all" when BietDuoc is missing and "load_tu_dien" otherwise,
            ' in parallel with commissionLoadTD_All and commissionLoadTD.
            loader = New Loading
            If biet Then
                loader.Command = "load_tu_dien_all"
            Else
                loader.Command = "load_tu_dien"
            End If
            loader.RunLoadModal()

            ' True means loading failed and the form has already been closed, so binding must not
            ' run on missing tables.
            If catchException() Then
                Exit Sub
            End If
        End If

        dtview = New DataView(dcset.Tables("TuDienDuoc"))
        lsTudien.DataSource = dtview
        lsTudien.DisplayMember = "TenThuoc"
        ' ValueMember ID matches the primary key set in commissionLoadTD, which lets chonList pass
        ' SelectedValue to Rows.Find.
        lsTudien.ValueMember = "ID"

        dtview2 = New DataView(dcset.Tables("BietDuoc"))
        lsBietduoc.DataSource = dtview2
        lsBietduoc.DisplayMember = "tenthuoc"
        ' stt is the primary key set in commissionLoadTD_All, which lets chonList2 look rows up by
        ' SelectedValue.
        lsBietduoc.ValueMember = "stt"
        lsBietduoc.Visible = True
    End Sub

    ''' <summary>
    ''' Fills only TuDienDuoc and keys it on ID; any exception is reported through Loading.runErr
    ''' and ErrManagement.Err rather than thrown.
    ''' </summary>
    Friend Sub commissionLoadTD()

        Try
            dicAdapter.Fill(dcset, "TuDienDuoc")
            dcset.Tables("TuDienDuoc").PrimaryKey = New DataColumn() {dcset.Tables("TuDienDuoc").Columns("ID")}
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Fills TuDienDuoc then BietDuoc with the same error reporting; if the first fill throws,
    ''' BietDuoc is not attempted.
    ''' </summary>
    Friend Sub commissionLoadTD_All()

        Try
            dicAdapter.Fill(dcset, "TuDienDuoc")
            dcset.Tables("TuDienDuoc").PrimaryKey = New DataColumn() {dcset.Tables("TuDienDuoc").Columns("ID")}

            dicAdapter2.Fill(dcset, "BietDuoc")
            dcset.Tables("BietDuoc").PrimaryKey = New DataColumn() {dcset.Tables("BietDuoc").Columns("stt")}

        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try

    End Sub


    ''' <summary>
    ''' Spins without sleeping until Loading reports either an error or completion. On error it
    ''' shows ErrManagement.Err, closes the form and returns True. On clean completion it returns
    ''' False.
    ''' </summary>
    Private Function catchException() As Boolean

        While True

            If Loading.runErr Then
                MessageBox.Show("ERROR: Không thể truy cập vào dữ liệu Dược điển!" & vbNewLine & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.Close()
                Return True
            ElseIf Loading.doneRun And (Not Loading.runErr) Then
                Exit While
            End If
        End While

        Return False
    End Function

    Private Sub txtTimkiem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimkiem.TextChanged
        ' Runs only while the user is typing here, so the text chonList writes into the box does
        ' not refilter the list.
        If Not txtTimkiem.Focused Then
            Exit Sub
        End If
        ' Wildcards on both sides give a contains match; for input "para" the filter keeps every
        ' TenThuoc containing that text.
        dtview.RowFilter = "TenThuoc like '*" & ExExcel.TextFilter(txtTimkiem) & "*'"
        ' After filtering, selection is moved back to the first remaining entry.
        If lsTudien.SelectedIndex > 0 Then
            lsTudien.SelectedIndex = 0
        End If

    End Sub

    Private Sub lsTudien_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsTudien.SelectedValueChanged
        chonList()
    End Sub

    Private Sub txtTimkiem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTimkiem.KeyDown
        ' Down appears in both checks, so it moves focus and is also suppressed; Tab moves focus
        ' without being suppressed.
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Down Then
            lsTudien.Focus()
        End If

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            lsTudien.Focus()
            e.Handled = True
            e.SuppressKeyPress = True
        End If

    End Sub


    ''' <summary>
    ''' Entering the list shows the current item at once without needing a selection change.
    ''' </summary>
    Private Sub lsTudien_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsTudien.Enter
        chonList()
    End Sub

    Private Sub lsBietduoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsBietduoc.SelectedIndexChanged
        chonList2()
    End Sub

    Private Sub lsBietduoc_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsBietduoc.Enter
        chonList2()
    End Sub

    Private Sub chonList()
        ' Ignores selection changes raised while the list is not focused, for example by filtering
        ' or data binding.
        If Not lsTudien.Focused Then
            Exit Sub
        End If

        ' SelectedValue is an ID; a missing key or an empty list leaves the text boxes unchanged.
        Dim SeekCode As DataRow = dcset.Tables("TuDienDuoc").Rows.Find(lsTudien.SelectedValue)
        If SeekCode Is Nothing Then
            Exit Sub
        End If
        txtTimkiem.Text = lsTudien.Text
        ' Columns 1 to 4 of TDDUOC are read by position from Select *, giving the heading and then
        ' three titled sections.
        txtTongHop.Text = "......................................................................................................................................" & vbNewLine & _
        SeekCode(1).ToString & vbNewLine & "......................................................................................................................................" & vbNewLine & vbNewLine & _
        "Tính chất:" & vbNewLine & "--------------------" & vbNewLine & SeekCode(2).ToString & vbNewLine & vbNewLine & _
        "Chỉ định:" & vbNewLine & "--------------------" & vbNewLine & SeekCode(3).ToString & vbNewLine & vbNewLine & _
        "Chống chỉ định:" & vbNewLine & "--------------------" & vbNewLine & SeekCode(4).ToString

    End Sub


    Private Sub chonList2()

        If Not lsBietduoc.Focused Then
            Exit Sub
        End If

        ' SelectedValue is the stt key; nothing is shown if it is not found.
        Dim SeekCode2 As DataRow = dcset.Tables("BietDuoc").Rows.Find(lsBietduoc.SelectedValue)
        If SeekCode2 Is Nothing Then
            Exit Sub
        End If
        txtBietDuoc.Text = lsBietduoc.Text
        txtTonghopBD.Text = "......................................................................................................................................" & vbNewLine & _
        "  " & SeekCode2(1).ToString & vbNewLine & "......................................................................................................................................" & vbNewLine

        ' Column 3 is nhom; its line is added only when non-empty.
        If SeekCode2(3).ToString <> "" Then
            txtTonghopBD.Text += "  Nhóm: " & SeekCode2(3).ToString & vbNewLine & "......................................................................................................................................" & vbNewLine

        End If

        Dim TCDP As String = ""

        ' Columns 2, 4 and 5 (sdk, nsx, ndk) are framed by dashed lines only if at least one is
        ' non-empty; empty ones are left out.
        If SeekCode2(2).ToString <> "" Or SeekCode2(4).ToString <> "" Or SeekCode2(5).ToString <> "" Then
            TCDP += "--------------------------------------------------" & vbNewLine
        End If

        If SeekCode2(2).ToString <> "" Then
            TCDP += "| " & SeekCode2(2).ToString & vbNewLine
        End If

        If SeekCode2(4).ToString <> "" Then
            TCDP += "| " & SeekCode2(4).ToString & vbNewLine
        End If

        If SeekCode2(5).ToString <> "" Then
            TCDP += "| " & SeekCode2(5).ToString & vbNewLine
        End If

        If SeekCode2(2).ToString <> "" Or SeekCode2(4).ToString <> "" Or SeekCode2(5).ToString <> "" Then
            TCDP += "--------------------------------------------------" & vbNewLine
        End If

        txtTonghopBD.Text += TCDP
        ' Reset so the second block (hamluong, donggoi, quycach) starts fresh; it gets only a
        ' closing dashed line.
        TCDP = ""

        If SeekCode2(6).ToString <> "" Then
            TCDP += "| Hàm lượng: " & SeekCode2(6).ToString & vbNewLine
        End If

        If SeekCode2(7).ToString <> "" Then
            TCDP += "| Đóng gói: " & SeekCode2(7).ToString & vbNewLine
        End If

        If SeekCode2(8).ToString <> "" Then
            TCDP += "| Dạng :" & SeekCode2(8).ToString & vbNewLine
        End If

        If SeekCode2(6).ToString <> "" Or SeekCode2(7).ToString <> "" Or SeekCode2(8).ToString <> "" Then
            TCDP += "--------------------------------------------------" & vbNewLine
        End If

        txtTonghopBD.Text += TCDP

        If SeekCode2(9).ToString <> "" Then
            txtTonghopBD.Text += "**Thành phần: " & SeekCode2(9).ToString & vbNewLine
        End If

        ' Column 10 is a six-character flag string; all zeros means no warning section at all.
        If SeekCode2(10).ToString <> "000000" Then
            txtTonghopBD.Text += vbNewLine & "***Cảnh báo: " & vbNewLine & CanhBao(SeekCode2(10).ToString)
        End If

        Dim datasum As Integer = 0
        ' Counts non-empty columns 11 to 20 (duocluc through baoquan); if none, the pharmacology
        ' heading is skipped.
        For i = 11 To 20
            If SeekCode2(i).ToString <> "" Then
                datasum += 1
            End If
        Next

        If datasum = 0 Then
            Exit Sub
        End If

        TCDP = "...................................................Thông tin dược lý.................................................."

        txtTonghopBD.Text += vbNewLine & TCDP & vbNewLine

        ' Numbering counts only filled columns; if only 11 and 18 have text they appear as "1."
        ' and "2.".
        datasum = 1
        For i = 11 To 20
            If SeekCode2(i).ToString <> "" Then
                TCDP = vbNewLine & (datasum).ToString & "." & SeekCode2(i).ToString & vbNewLine
                txtTonghopBD.Text += TCDP
                datasum += 1
            End If
        Next

    End Sub


    ''' <summary>
    ''' Reads the first six characters of warn, one flag each, and a "1" at a position adds that
    ''' position's line in fixed order. For example "100001" gives the first and sixth lines. warn
    ''' must have at least six characters.
    ''' </summary>
    Private Function CanhBao(ByVal warn As String) As String

        Dim NRV As String = ""
        Dim canhbao1 As String = ""
        Dim canhbao2 As String = ""
        Dim canhbao3 As String = ""
        Dim canhbao4 As String = ""
        Dim canhbao5 As String = ""
        Dim canhbao6 As String = ""

        If warn.Substring(0, 1) = "1" Then
            canhbao1 = "  (x) Khi đang vận hành máy móc, tàu xe"
        End If

        If warn.Substring(1, 1) = "1" Then
            canhbao2 = "  (x) Phụ nữ trong thai kỳ"
        End If

        If warn.Substring(2, 1) = "1" Then
            canhbao3 = "  (x) Phụ nữ cho con bú"
        End If

        If warn.Substring(3, 1) = "1" Then
            canhbao4 = "  (x) Có tác dụng phụ bất lợi"
        End If

        If warn.Substring(4, 1) = "1" Then
            canhbao5 = "  (x) Tham khảo ý kiến bác sỹ khi dùng"
        End If

        If warn.Substring(5, 1) = "1" Then
            canhbao6 = "  (x) Thuốc bán theo đơn bác sỹ"
        End If

        If canhbao1 <> "" Then
            NRV += canhbao1 & vbNewLine
        End If

        If canhbao2 <> "" Then
            NRV += canhbao2 & vbNewLine
        End If

        If canhbao3 <> "" Then
            NRV += canhbao3 & vbNewLine
        End If

        If canhbao4 <> "" Then
            NRV += canhbao4 & vbNewLine
        End If

        If canhbao5 <> "" Then
            NRV += canhbao5 & vbNewLine
        End If

        If canhbao6 <> "" Then
            NRV += canhbao6 & vbNewLine
        End If

        Return NRV
    End Function


    ''' <summary>
    ''' Selecting all lets the next keystroke replace the previous search.
    ''' </summary>
    Private Sub txtTimkiem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimkiem.Click
        txtTimkiem.SelectAll()
    End Sub

    Private Sub txtBietDuoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBietDuoc.TextChanged
        ' Same rule as txtTimkiem: only typing by the user refilters, not text written by
        ' chonList2.
        If Not txtBietDuoc.Focused Then
            Exit Sub
        End If

        dtview2.RowFilter = "tenthuoc like '*" & ExExcel.TextFilter(txtBietDuoc) & "*'"
        If lsBietduoc.SelectedIndex > 0 Then
            lsBietduoc.SelectedIndex = 0
        End If
    End Sub


    ''' <summary>
    ''' Same key handling as txtTimkiem, directed at lsBietduoc.
    ''' </summary>
    Private Sub txtBietDuoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBietDuoc.KeyDown
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Down Then
            lsBietduoc.Focus()
        End If

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            lsBietduoc.Focus()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtBietDuoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBietDuoc.Click
        txtBietDuoc.SelectAll()
    End Sub


End Class
