Imports MySql.Data.MySqlClient
Imports System.IO

''' <summary>
''' Form that takes a code, builds a new Confik from it and checks it through a Loading form run
''' with the command "check_code", while the form itself is hidden. The shared CheckCode asks db to
''' validate the code, then opens the shared connection con with db's connection string; any failure
''' shows a dialog and sets Loading.runErr. commissionCheckCode saves db to config.bin only after
''' CheckCode succeeds. TimerCheckConnect_Tick polls that shared state: it closes the form once con
''' is open, or restores the earlier code and shows the form again when runErr is set.
''' </summary>
Public Class AddCode
    Public loadForm As Loading
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    Private Sub cmdPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPaste.Click
        txtCode.Text = Clipboard.GetText
    End Sub
    Private Sub AddCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If db IsNot Nothing Then
            ' Tag keeps the code shown at load, preferring the alias when it is non-empty, so a
            ' failed check can put it back in the timer.
            txtCode.Tag = If(db.CodeDB_alias = "", db.CodeDB, db.CodeDB_alias)
            txtCode.Text = If(db.CodeDB_alias = "", db.CodeDB, db.CodeDB_alias)
        Else
            txtCode.Tag = ""
            txtCode.Text = ""
        End If
    End Sub
    Private Sub cmdXacNhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXacNhan.Click
        If txtCode.Text.Trim = "" Then Exit Sub
        ' Single quotes, double quotes and backslashes are stripped before the text is passed to
        ' Confik.
        txtCode.Text = txtCode.Text.Trim.Replace("'", "").Replace("""", "").Replace("\", "")
        ' db is replaced before any check, so after a rejected code db still holds this new
        ' Confik.
        db = New Confik(txtCode.Text.Trim, 18)
        ' The form is hidden rather than closed while the check runs; the timer makes it visible
        ' again on error.
        Me.Opacity = 0
        ' A "demo" file beside the executable is created for these two codes and deleted for any
        ' other; a failed delete is ignored.
        If txtCode.Text.Trim = "hXdG4d-8shXdG-43WP3W-WRLGWL-l4ZTBT-lhMDO" Or txtCode.Text.Trim.ToUpper = "AAA-AAA-AAA" Then
            Dim demo As New FileStream(My.Application.Info.DirectoryPath & "\demo", FileMode.Create)
            demo.Close()
        Else
            Dim demo As New FileInfo(My.Application.Info.DirectoryPath & "\demo")
            If demo.Exists Then
                Try
                    demo.Delete()
                Catch
                End Try
            End If
        End If
        ' The handler returns without waiting for a result; TimerCheckConnect_Tick picks up the
        ' outcome later.
        loadForm = New Loading
        loadForm.Command = "check_code"
        loadForm.TopMost = False
        loadForm.RunLoad()
    End Sub
    ''' <summary>
    ''' Returns False on a rejected code or a failed open. The dialog text is chosen by the start of
    ''' the exception message, and an unmatched message is shown as it is.
    ''' </summary>
    Private Shared Function CheckCode() As Boolean
        If Not db.CheckCode() Then
            Dim dlg As New frmDialog("Mã số này không đúng, vui lòng liểm tra lại")
            Loading.runErr = True
            Return False
        Else
            con.ConnectionString = db.StringMySQL()
            Try
                con.Open()
                Return 1
            Catch ex As Exception
                If ex.Message.Substring(0, 13) = "Access denied" Then
                    Dim dlg As New frmDialog("Mã số sử dụng đã hết hạn, vui lòng gia hạn hoặc nhập mã số khác")
                ElseIf ex.Message.Substring(0, 16) = "Unknown database" Then
                    Dim dlg As New frmDialog("Không tìm thấy database, hãy liên hệ admin")
                ElseIf ex.Message.Substring(0, 17) = "Unable to connect" Then
                    Dim dlg As New frmDialog("Không thể kết nối đến dữ liệu, hãy kiểm tra lại kết nối mạng")
                Else
                    Dim dlg As New frmDialog(ex.Message)
                End If
                Loading.runErr = True
                Return False
            End Try
        End If

    End Function
    Friend Shared Sub commissionCheckCode()
        If CheckCode() Then
            ' config.bin is overwritten with the binary-serialized db only after con has opened,
            ' and conErr is then cleared.
            Dim file As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
            Dim binary As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            binary.Serialize(file, db)
            file.Close()
            conErr = False
        End If
    End Sub
    Private Sub TimerCheckConnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckConnect.Tick
        ' An open con is the success signal, so the form closes and the timer stops.
        If con.State = ConnectionState.Open Then
            TimerCheckConnect.Enabled = False
            Me.Close()
        End If
        If Loading.runErr Then
            ' The code from load is restored and the flag is reset, so each failure is handled
            ' only once.
            txtCode.Text = txtCode.Tag.ToString
            Me.Opacity = 100
            Loading.runErr = False
        End If
        If Not IsNothing(loadForm) Then
            If loadForm.TopMost Then loadForm.TopMost = False
        End If
    End Sub
End Class
