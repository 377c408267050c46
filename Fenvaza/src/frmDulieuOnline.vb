' Lets the user enter a new usage code, test that it opens a MySQL connection, and then switch the
' application to it. btnCheck_Click builds a Confik from the code, validates it, and shows a modal
' Loading form while the test connection is attempted; the outcome picks RightCode or WrongCode,
' and the accepted text is remembered in code_valid. btnUse_Click proceeds only for that
' remembered text: it replaces the shared Connecting settings, reopens the connection through
' Loading, saves the settings to config.bin and multiDB1.bin, and returns the main window to its
' login screen. Errors pass from the connection routines to the dialogs through ErrManagement.Err
' and Loading.runErr.
Imports System.IO
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Office.Interop

Public Class frmDulieuOnline

    ''' <summary>
    ''' Shared fields: btnCheck_Click sets both before the test connection is attempted, and
    ''' commissionCheckCode2 opens conTest.
    ''' </summary>
    Private Shared newdb As Confik
    Private Shared conTest As MySqlConnection
    ''' <summary>
    ''' "*" means no code has passed the check yet; otherwise it holds the exact text that passed.
    ''' </summary>
    Private code_valid As String = "*"
    ''' <summary>
    ''' When True, btnUse_Click skips the password prompt and Timer4, and closing the form shows the
    ''' login form again.
    ''' </summary>
    Private re_code As Boolean

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Sub New(ByVal recode As Boolean)
        Me.New()
        re_code = recode
    End Sub

    Private Sub DulieuOnline_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The alias is shown when it is non-empty; otherwise the raw CodeDB is shown.
        txtCode.Text = If(Connecting.db.CodeDB_alias = "", Connecting.db.CodeDB, Connecting.db.CodeDB_alias)
    End Sub

    Private Sub btnCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCheck.Click
        If txtNewCode.Text.Trim = "" Then Exit Sub
        txtNewCode.Text = txtNewCode.Text.Trim
        ' The trimmed text is written back first, so code_valid and later comparisons use the
        ' trimmed form.
        newdb = New Confik(txtNewCode.Text, 18)
        If newdb.CheckCode() Then
            conTest = New MySqlConnection
            conTest.ConnectionString = newdb.StringMySQL

            Dim load As New Loading
            load.Command = "check_code_2"
            load.RunLoadModal()

            ' State converts to Boolean: Closed is 0 and gives False, so any other state counts as
            ' a successful connection.
            If conTest.State Then
                RightCode()
                code_valid = txtNewCode.Text
                conTest.Close()
            Else
                WrongCode()
            End If
        Else
            WrongCode(True)
        End If
    End Sub

    ''' <summary>
    ''' Failures are stored rather than rethrown, so WrongCode can choose its message from
    ''' ErrManagement.Err afterwards.
    ''' </summary>
    Friend Sub commissionCheckCode2()
        Try
            conTest.Open()
        Catch ex As Exception
            ' MySql.Data 8 wraps the server's refusal (Access denied, Unknown database) in its own
            ' "Authentication to host ..." text; WrongCode reads the server's.
            ErrManagement.Err = If(TypeOf ex.InnerException Is MySqlException, ex.InnerException.Message, ex.Message)
        End Try
    End Sub

    Private Sub btnPaste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPaste.Click
        txtNewCode.Text = Clipboard.GetText
    End Sub

    Private Sub WrongCode(Optional ByVal badcode As Boolean = False)
        If badcode Then
            Dim dia As New frmDialog("Mã số sử dụng không đúng, vui lòng kiểm tra lại")
        ElseIf ErrManagement.Err.Substring(0, 13) = "Access denied" Then
            Dim dia As New frmDialog("Mã số sử dụng đã hết hạn, vui lòng gia hạn hoặc nhập mã số khác")
        ElseIf ErrManagement.Err.Substring(0, 16) = "Unknown database" Then
            Dim dia As New frmDialog("Không tìm thấy database, hãy liên hệ admin")
        ElseIf ErrManagement.Err.Substring(0, 17) = "Unable to connect" Then
            Dim dia As New frmDialog("Không thể kết nối đến dữ liệu, hãy kiểm tra lại kết nối mạng")
        Else
            Dim dia As New frmDialog(ErrManagement.Err)
        End If
        lbWrong.Visible = True
        lbRight.Visible = False
        txtNote.Visible = False
        btnCheck.Enabled = True
        btnUse.Enabled = False
    End Sub

    Private Sub RightCode()
        lbWrong.Visible = False
        lbRight.Visible = True
        txtNote.Visible = True
        btnCheck.Enabled = False
        btnUse.Enabled = True
    End Sub

    Private Sub txtNewCode_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtNewCode.TextChanged
        ' Retyping a code that already passed restores the passed state without checking it again.
        If code_valid <> "*" Then
            If txtNewCode.Text = code_valid Then
                RightCode()
                Exit Sub
            End If
        End If

        lbWrong.Visible = False
        lbRight.Visible = False
        txtNote.Visible = False
        btnCheck.Enabled = True
        btnUse.Enabled = False
    End Sub

    Private Sub btnUse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUse.Click
        ' This blocks codes that were edited after passing the check.
        If code_valid <> txtNewCode.Text Then Exit Sub
        If txtNewCode.Text.ToUpper = txtCode.Text.ToUpper Then
            Dim dia As New frmDialog("Mã số này hiện đang được bạn sử dụng.")
            Exit Sub
        End If

        If Not re_code Then
            Dim pass As New CheckPass("Hãy nhập mật khẩu hiện tại trước khi thực hiện đổi mã số sử dụng")
            If Not CheckPass.checktrue Then Exit Sub

            My.Forms.Fenvaza.Timer4.Enabled = False
        End If

        ' The connection is closed first because an ADO.NET connection string can't be changed
        ' while the connection is open.
        Connecting.db = New Confik(txtNewCode.Text, 18)
        Connecting.con.Close()
        Connecting.con.ConnectionString = Connecting.db.StringMySQL

        Dim load As New Loading
        load.Command = "change_code"
        load.RunLoadModal()

        ' On failure, catchException shows the error and closes the form, and nothing is saved.
        If catchException() Then Exit Sub

        Me.Close()


        ' The settings are saved only if the new connection actually opened.
        If Not Connecting.con.State = ConnectionState.Open Then Exit Sub

        Connecting.db.extended = False
        Dim fs As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
        Dim bf As New BinaryFormatter()
        bf.Serialize(fs, Connecting.db)
        fs.Close()

        ' Only for this one fixed code is an empty demo marker file created; any other code
        ' deletes the marker, and a failed delete is ignored.
        If txtNewCode.Text.Trim = "hXdG4d-8shXdG-43WP3W-WRLGWL-l4ZTBT-lhMDO" Then
            Dim fs2 As New FileStream(My.Application.Info.DirectoryPath & "\demo", FileMode.Create)
            fs2.Close()
        Else
            Dim fi As New FileInfo(My.Application.Info.DirectoryPath & "\demo")
            If fi.Exists Then
                Try
                    fi.Delete()
                Catch
                End Try
            End If
        End If


        ' quite stays True only while the MDI children other than frmLogin are being closed, and
        ' is reset afterwards.
        My.Forms.Fenvaza.quite = True
        For Each frm As Form In My.Forms.Fenvaza.MdiChildren
            If frm.Name <> "frmLogin" Then frm.Close()
        Next

        My.Forms.Fenvaza.MenuStrip1.Enabled = False
        My.Forms.Fenvaza.MenuStrip1.Visible = False
        My.Forms.Fenvaza.StatusStrip1.Visible = False

        My.Forms.Fenvaza.fLogin.Show()

        My.Forms.Fenvaza.quite = False
        NurseWarning.command_to_close = True
        windownWarning.idle_waring = False
        My.Forms.Fenvaza.Timer3.Enabled = False
        My.Forms.Fenvaza.Timer3.Interval = 500

        Connecting.db.extended = False
        Multi.mtp.fix = False

        ' Multi.mtp is saved with fix cleared, in the same way config.bin is written above.
        Dim f2 As New FileStream(My.Application.Info.DirectoryPath & "\multiDB1.bin", FileMode.Create)
        Dim f As New BinaryFormatter()
        f.Serialize(f2, Multi.mtp)
        f2.Close()
    End Sub

    Friend Sub commissionChangeCode()
        Try
            Connecting.con.Open()
        Catch ex As Exception
            ' runErr is what catchException waits for, so it must be set along with the message.
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Polls until Loading reports an error or finishes without one; an error wins even if doneRun
    ''' is also set.
    ''' </summary>
    Private Function catchException() As Boolean
        Do
            If Loading.runErr Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" _
                                        & vbCrLf & ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            End If
            If Loading.doneRun And Not Loading.runErr Then Exit Do
        Loop
        Return False
    End Function

    Private Sub frmDulieuOnline_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' For a re-code session, the login form is shown whenever this form closes, including
        ' after an error.
        If re_code Then My.Forms.Fenvaza.fLogin.Show()
    End Sub

End Class
