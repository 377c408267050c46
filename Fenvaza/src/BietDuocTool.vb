' Shows a drug and supply catalogue read from the local medicine.dic file through OLE DB, and
' copies the chosen entry's name and composition into the NhapKho form on Fenvaza. The form sits
' as a 57-pixel strip and expands to 297 pixels when btnActive is clicked. Deactivate shrinks it
' back. The first expansion runs LoadData, which picks a provider and sets the shared adapter's
' command. LoadData then runs the Loading dialog, where commissioningLoadTool fills the shared
' dcset table, and Timer1 binds the list afterwards. Closing is cancelled and the form sent to the
' back unless the shared allowClose flag is set.
Option Strict On

Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Thư viện thuốc/Vật tư
''' </summary>
Public Class BietDuocTool
    Public Sub New()
        InitializeComponent()
    End Sub


    Public Const WM_NCLBUTTONDBLCLK As Integer = &HA3
    ''' <summary>
    ''' Swallowing the non-client double click keeps a double click on the title bar from maximizing
    ''' or restoring the form, so its strip and expanded heights stay as set.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg <> WM_NCLBUTTONDBLCLK Then
            MyBase.WndProc(m)
        End If
    End Sub
    ''' <summary>
    ''' posX holds the Top value and posY the Left value; they are set before Show so that the Load
    ''' handler can apply them.
    ''' </summary>
    Private posX, posY As Integer
    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        Me.New()
        
        MdiParent = My.Forms.Fenvaza
        posX = x
        posY = y
        Me.Show()
    End Sub
    ''' <summary>
    ''' The first argument goes to Top and the second to Left, the same order as the constructor.
    ''' </summary>
    Public Sub Relocate(ByVal x As Integer, ByVal y As Integer)
        Top = x : Left = y
    End Sub
    ''' <summary>
    ''' Stays Nothing until Timer1_Tick binds it, so btnActive and the search box use it as the sign
    ''' that the data is loaded.
    ''' </summary>
    Friend dtview As DataView
    Friend s_dtview As String

    Private max As Boolean = False

    Private r As DataRow
    ''' <summary>
    ''' Set only after the provider has been probed, so FormClosing saves the chosen provider once.
    ''' </summary>
    Private ghi As Boolean = False
    Friend Shared allowClose As Boolean
    Private Sub BietDuocTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Top = posX : Left = posY
        allowClose = False
    End Sub

    Private Sub btnActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActive.Click
        If Not max Then
            SwapPosition(Panel1, Panel2)
            PictureBox1.Visible = True
            txtTimkiem.Visible = True
            btnActive.Visible = False
            Text = btnActive.Text
            Dim pr As Integer = 297
            ' The form grows upward with its bottom edge fixed: from Top 600 and height 57 it
            ' becomes Top 360 and height 297, with the bottom at 657 in both.
            Top = Top - pr + 57 : Height = pr
            max = True
        End If

        If dtview IsNot Nothing Then
            ListBox1.Visible = True
            btnGet.Visible = True
            If My.Forms.Fenvaza.NhapKho.newTen_hluong.Text.Trim <> "" Then
                txtTimkiem.Text = My.Forms.Fenvaza.NhapKho.newTen_hluong.Text.Trim
            End If
            txtTimkiem.Focus()
            Exit Sub
        End If

        LoadData()
    End Sub
    Private Sub LoadData()
        ' The table lives in the shared dcset, so later opens reuse it without reading the file
        ' again.
        If dcset.Tables("BietDuoc") Is Nothing Then
            Dim dataDir As String = My.Application.Info.DirectoryPath & "\medicine.dic"
            Dim fi As New FileInfo(dataDir)
            If Not fi.Exists Then
                Dim frm As New frmDialog("File dữ liệu thuốc/biệt dược đã bị xóa, không thể sử dụng tính năng này.")
                Me.Close()
                Exit Sub
            End If

            Dim dta As New DataView
            Dim cf As New Confik(dataDir, "<DATABASE_PASSWORD>")
            Dim cnn As OleDbConnection = Nothing
            Dim sql As New OleDbCommand

            ' db.ADBe stores which connection string worked: "oleV4" uses StringOle, "oleV6" uses
            ' StringOle64, and any other value starts a probe of both in that order.
            If db.ADBe = "oleV4" Then
                cnn = New OleDbConnection(cf.StringOle)
            ElseIf db.ADBe = "oleV6" Then
                cnn = New OleDbConnection(cf.StringOle64)
            Else
                ' Each probe makes its connection inside the Try: where there is no OLE DB at all
                ' (Mono), making the connection fails as opening it does.
                Try
                    cnn = New OleDbConnection(cf.StringOle)
                    cnn.Open()
                    cnn.Close()
                    db.ADBe = "oleV4"
                Catch
                    Try
                        cnn = New OleDbConnection(cf.StringOle64)
                        cnn.Open()
                    Catch
                        ' If neither provider opens, AskBdEngine is created and the form closes
                        ' without loading.
                        Dim alert As New AskBdEngine(True)
                        Close() : Exit Sub
                    End Try
                    cnn.Close()
                    db.ADBe = "oleV6"

                End Try
                ghi = True
            End If

            sql.Connection = cnn
            sql.CommandText = "SELECT vmdix.stt, vmdix.tenthuoc, vmdix.sdk, " & _
                                            "vmdix2.nhom, vmdix2.nsx, vmdix2.ndk, vmdix2.hamluong, " & _
                                            "vmdix2.donggoi, vmdix2.quycach, vmdix2.thanhphan, vmdix.warn, " & _
                                            "vmdix2.duocluc, vmdix2.duocdong, vmdix2.coche, vmdix2.chidinh, vmdix2.cchidinh, vmdix2.ttthuoc, vmdix2.tdungphu, vmdix2.cachdung, vmdix2.qualieu, vmdix2.baoquan FROM vmdix " & _
                                            "INNER JOIN vmdix2 ON vmdix.stt = vmdix2.stt order by tenthuoc"
            ' pAdapter is Shared, so the command set here is the one commissioningLoadTool fills
            ' from.
            pAdapter.SelectCommand = sql

            Dim load As New Loading
            load.Command = "load_Tool"
            load.RunLoadModal()

            If catchException() Then Exit Sub
        End If
        ' Binding is deferred to Timer1_Tick, which runs it once and then disables the timer.
        Timer1.Enabled = True
    End Sub

    Private Shared pAdapter As New OleDbDataAdapter
    
    ''' <summary>
    ''' Fills the BietDuoc table and keys it on stt, which Rows.Find in
    ''' ListBox1_SelectedValueChanged needs. A failure is recorded in Loading.runErr and
    ''' ErrManagement.Err instead of being thrown.
    ''' </summary>
    Friend Sub commissioningLoadTool()


        Try
            pAdapter.Fill(dcset, "BietDuoc")
            dcset.Tables("BietDuoc").PrimaryKey = New DataColumn(0) {dcset.Tables("BietDuoc").Columns("stt")}

        Catch ex As Exception
            Loading.runErr = True : ErrManagement.Err = ex.Message
        End Try
    End Sub

    Private Function catchException() As Boolean
        ' Spins until the load is done; it returns True after showing the error when runErr is
        ' set, and False once doneRun is set without an error.
        Do While Not Loading.doneRun Or Loading.runErr
            If Loading.runErr Then
                MessageBox.Show("ERROR: Không thể truy cập vào dữ liệu Dược điển!" & vbNewLine & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.Close() : Return True
            End If
        Loop
        Return False
    End Function

    Private Sub SwapPosition(ByVal c1 As Control, ByVal c2 As Control)
        Dim table As TableLayoutPanel = TryCast(c1.Parent, TableLayoutPanel)
        ' Does nothing unless both controls sit in the same TableLayoutPanel; calling it twice
        ' restores the original cells.
        If table Is Nothing OrElse table IsNot c2.Parent Then
            Return
        End If
        Dim p1 As TableLayoutPanelCellPosition = table.GetCellPosition(c1)
        Dim p2 As TableLayoutPanelCellPosition = table.GetCellPosition(c2)
        table.SetCellPosition(c2, p1)
        table.SetCellPosition(c1, p2)
    End Sub

    Private Sub BietDuocTool_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        If max Then
            SwapPosition(Panel1, Panel2)
            
            ListBox1.Visible = False
            PictureBox1.Visible = False
            txtTimkiem.Visible = False
            btnActive.Visible = True
            Text = ""
            Top = Top + Height - 57 : Height = 57
            max = False

        End If
    End Sub

   
    Private Sub txtTimkiem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimkiem.TextChanged

        If dtview Is Nothing Then Exit Sub
        ' Wildcards on both sides match the text anywhere in the name: typing "para" gives the
        ' filter tenthuoc like '*para*'.
        dtview.RowFilter = "tenthuoc like '*" & ExExcel.TextFilter(txtTimkiem) & "*'"

    End Sub

    Private Sub txtTimkiem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTimkiem.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Tab Then
            ListBox1.Focus()
        End If
        If e.KeyCode = Keys.Enter Then
            ListBox1.Focus()
            ' Resetting to -1 before 0 makes SelectedValueChanged fire even when the first row was
            ' already selected.
            ListBox1.SelectedIndex = -1
            If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
            ' Marking the key handled stops Enter from going on to the text box.
            e.Handled = True : e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub BietDuocTool_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.ghi Then
            ' FileMode.Create overwrites any earlier config.bin with the current db settings.
            Dim fs As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
            Dim fm As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            fm.Serialize(fs, db)
            fs.Close() : ghi = False
        End If
        If allowClose Then
            e.Cancel = False
        Else
            e.Cancel = True
            ' The form stays alive behind other windows, so its loaded list and state survive for
            ' the next use.
            SendToBack()
        End If
    End Sub

    Private Sub ListBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedValueChanged
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        ' Any error, such as Find returning Nothing, jumps to L0 and leaves the text boxes as they
        ' were.
        On Error GoTo L0
        Dim stt As Integer = CInt(ListBox1.SelectedValue)
        Dim hl1, hl2, hl3 As String
        hl1 = "" : hl2 = "" : hl3 = ""

        ' r is kept for GetBD, which copies its thanhphan.
        r = dcset.Tables("BietDuoc").Rows.Find(stt)

        If r("hamluong").ToString <> "" Then hl1 = r("hamluong").ToString

        If r("donggoi").ToString <> "" Then
            If hl1 <> "" Then
                hl2 = " | " & r("donggoi").ToString
            Else : hl2 = r("donggoi").ToString
            End If
        End If

        If r("quycach").ToString <> "" Then
            ' A " | " separator is added only after earlier non-empty parts: hamluong "500mg", an
            ' empty donggoi and quycach "Box 10" give "500mg | Box 10".
            If hl1 & hl2 <> "" Then
                hl3 = " | " & r("quycach").ToString
            Else : hl3 = r("quycach").ToString
            End If
        End If

        txtHamluong.Text = hl1 & hl2 & hl3
        ' Longer text is cut to 43 characters plus "...", so a 50-character value shows as 46
        ' characters.
        If txtHamluong.Text.Length > 43 Then txtHamluong.Text = txtHamluong.Text.Substring(0, 43) & "..."
        txtThanhphan.Text = r("thanhphan").ToString
        If txtThanhphan.Text.Length > 43 Then txtThanhphan.Text = txtThanhphan.Text.Substring(0, 43) & "..."
L0:
    End Sub

    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        GetBD()
        ' TaoMaThuoc runs after GetBD has filled NhapKho's name and composition fields.
        My.Forms.Fenvaza.NhapKho.TaoMaThuoc()

    End Sub
    Private Sub GetBD()
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        If r Is Nothing Then Exit Sub 'Phòng hờ trường hợp chuột vuốt đến nỗi listbox1.index có giá trị nhưng r lại nothing
        ' ListBox1.Text is the tenthuoc display text of the selected row.
        My.Forms.Fenvaza.NhapKho.newTen_hluong.Text = ListBox1.Text
        My.Forms.Fenvaza.NhapKho.newThanhphan.Text = r("thanhphan").ToString
    End Sub

    Private Sub ListBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            GetBD()
            My.Forms.Fenvaza.NhapKho.TaoMaThuoc()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False

        dtview = New DataView(dcset.Tables("BietDuoc"))
        ' DoEvents between steps lets the form repaint while the large list binds.
        Application.DoEvents()
        ListBox1.DataSource = dtview
        Application.DoEvents()
        ListBox1.DisplayMember = "Tenthuoc"
        ListBox1.ValueMember = "stt"
        ' Prefills the search with the name already typed in NhapKho, which filters the list
        ' straight away.
        If My.Forms.Fenvaza.NhapKho.newTen_hluong.Text.Trim <> "" Then
            txtTimkiem.Text = My.Forms.Fenvaza.NhapKho.newTen_hluong.Text.Trim
        End If
        ListBox1.Visible = True
        btnGet.Visible = True
        txtTimkiem.Focus()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Only checking CheckBox1 acts: it unchecks NhapKho's showTool, and unchecking does
        ' nothing.
        If CheckBox1.Checked Then My.Forms.Fenvaza.NhapKho.showTool.Checked = False

    End Sub
End Class
