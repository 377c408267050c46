Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

''' <summary>
''' Holds the program's one connection and its shared commands, adapters and builders; the module's
''' Sub New makes them of typeOfConnect's kind before db exists, which connect relies on for the
''' Access path, where it sets the connection string without calling NewCommands.
''' </summary>
Module Connecting
    Private dbFile As New IO.FileInfo(My.Application.Info.DirectoryPath + "\config.bin")

    Public db As Confik
    Public conErr As Boolean = False
    Public dtSet As New DataSet
    Public dcset As New DataSet
    ''' <summary>
    ''' 0 when free; CopyDonthuoc waits for 0, sets it to 1 while copying and sets it back to 0 when
    ''' its box closes.
    ''' </summary>
    Public _onlyOneConnect As Integer = 0
    ''' <summary>The kind of database this program works on: "typeOfConnect" of the program's .config, "oledb" if it names none.</summary>
    Public typeOfConnect As String = If(Configuration.ConfigurationManager.AppSettings("typeOfConnect"), "oledb")
    ' The shared connection objects are MySQL ones when the configuration says "mysql" (NewCommands), OleDb otherwise.
    Public con As Object
    ''' <summary>
    ''' Used by many forms in turn, which is why callers clear its parameters around each use.
    ''' </summary>
    Public cmd As Object
    Public cmd1 As Object
    Public cmd2 As Object
    Public dtreader As Object
    Public adapter1 As Object
    Public adapter2 As Object
    Public cmdbuider1 As Object
    Public cmdbuider2 As Object

    Sub New()
        NewCommands(True, typeOfConnect)
    End Sub

    ''' <summary>
    ''' Makes new shared commands, adapters and builders of the configuration's kind (or of kind);
    ''' with newConnection also the connection and cmd.
    ''' </summary>
    Public Sub NewCommands(Optional ByVal newConnection As Boolean = False, Optional ByVal kind As String = "")
        ' With no kind given db.typeDB is read, so db must already be loaded; Sub New passes
        ' typeOfConnect because db is still Nothing then.
        If kind = "" Then kind = db.typeDB
        If kind = "mysql" Then
            ' In a one-line If every statement after Then is conditional, so cmd is replaced only
            ' together with the connection.
            If newConnection Then con = New MySqlConnection : cmd = New MySqlCommand
            cmd1 = New MySqlCommand : cmd2 = New MySqlCommand
            adapter1 = New MySqlDataAdapter : adapter2 = New MySqlDataAdapter
            ' Each builder is tied to its adapter and derives insert, update and delete commands
            ' from that adapter's select command.
            cmdbuider1 = New MySqlCommandBuilder(adapter1) : cmdbuider2 = New MySqlCommandBuilder(adapter2)
        Else
            If newConnection Then con = New OleDbConnection : cmd = New OleDb.OleDbCommand
            cmd1 = New OleDb.OleDbCommand : cmd2 = New OleDb.OleDbCommand
            adapter1 = New OleDb.OleDbDataAdapter : adapter2 = New OleDb.OleDbDataAdapter
            cmdbuider1 = New OleDb.OleDbCommandBuilder(adapter1) : cmdbuider2 = New OleDb.OleDbCommandBuilder(adapter2)
        End If
    End Sub

    Public Sub connect()
        If dbFile.Exists Then
            Dim fs As New IO.FileStream(My.Application.Info.DirectoryPath + "\config.bin", IO.FileMode.Open)
            Dim df As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Try
                db = df.Deserialize(fs)
                fs.Close()
                ' A saved configuration of the other kind is dropped for a default one, so
                ' changing typeOfConnect in the .config discards config.bin's settings.
                If db.typeDB <> typeOfConnect Then
                    db = New Confik()
                End If
            Catch
                fs.Close()
                db = New Confik()
            End Try
        Else
            db = New Confik()
        End If

        ' MySQL leaves through Exit Sub, so a failed open only sets Loading.errCon and config.bin
        ' is not written back on this path.
        If db.typeDB = "mysql" Then
            ' A code that does not connect sends the start to AddCode.
            NewCommands(True)
            con.ConnectionString = db.StringMySQL()
            Try
                con.Open()
            Catch
                Loading.errCon = True
            End Try
            Exit Sub
        End If

        Dim adbeValue As String = ""
        ' ADBe remembers which provider opened the file last time: empty or oleV4 tries Jet 4.0,
        ' oleV6 goes straight to ACE 12.0.
        Do
            adbeValue = ""
            If db.ADBe = "" Then
                con.ConnectionString = db.StringOle()
                adbeValue = "oleV4"
            ElseIf db.ADBe = "oleV4" Then
                con.ConnectionString = db.StringOle()
                adbeValue = "oleV4"
            ElseIf db.ADBe = "oleV6" Then
' Reached by GoTo when Jet is not registered; after the ACE string is set, control falls through
' to the Try below and opens again with ACE.
oleV6:
                con.ConnectionString = db.StringOle64()
                adbeValue = "oleV6"
            End If

            Try
                conErr = False
                con.Open()
            Catch ex As Exception
                conErr = True
                ' Cases are told apart by exact message text; any other text goes to the last
                ' branch.
                If ex.Message.Equals("The 'Microsoft.Jet.OLEDB.4.0' provider is not registered on the local machine.") Then
                    GoTo oleV6
                ElseIf ex.Message.Equals("The 'Microsoft.ACE.OLEDB.12.0' provider is not registered on the local machine.") Then
                    AskBdEngine.ShowDialog()
                    Application.Exit()
                    Exit Sub
                ElseIf ex.Message.Equals("Not a valid password.") Then
                    Dim assExit As New frmDialog("Truy cập dữ liệu bị ngăn cấm")
                    Application.Exit()
                    Exit Sub
                Else
                    ' A missing-file message skips the error box; either way the user is then
                    ' asked to pick a data file.
                    If (Not ex.Message.Substring(0, 14) = "Could not find") Then
                        MessageBox.Show(ex.Message, "Lỗi dữ liệu", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                    Dim ms As New frmDialog("Không tìm thấy file dữ liệu, hãy chỉ định đường dẫn file dữ liệu")
                    ' A cancelled file dialog returns an empty path, which ends the program; a
                    ' chosen file is retried through Continue Do with ADBe unchanged.
                    db.SourceDB = ReFindOleDB()
                    If db.SourceDB = "" Then
                        Application.Exit()
                        Exit Sub
                    End If
                    Continue Do
                End If

            End Try
            Exit Do
        Loop

        ' Reached only after a successful open, so config.bin stores the provider that worked and
        ' any newly chosen file for the next start.
        db.ADBe = adbeValue
        Dim fs1 As New IO.FileStream(My.Application.Info.DirectoryPath + "\config.bin", IO.FileMode.Create)
        Dim ds As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        ds.Serialize(fs1, db)
        fs1.Close()
    End Sub
    Public Function CheckConnect() As Boolean
        Dim ct As Boolean = False
        ' Only Open counts; Closed, Broken or Connecting all give False.
        If con.State = ConnectionState.Open Then
            ct = True
        End If
        Return ct
    End Function
    ''' <summary>
    ''' Returns True whenever the connection was down, whatever the reconnect gave, and False when
    ''' it was open; answering No ends the program.
    ''' </summary>
    Public Function CheckReconect() As Boolean
        If Not CheckConnect() Then
            Dim rct As New frmDialog("Mất kết nối, bạn có muốn thử kết nối lại?", True)
            If frmDialog.ynValue Then
                reconnect()
            Else
                Application.Exit()
            End If

            Return True
        End If
        Return False
    End Function
    ' Function reconnect(Optional):
    ' silence: true if don't wanna display success message
    Public Function reconnect(Optional ByVal silence As Boolean = False) As Boolean
        ' The reconnect runs through Loading's "reconnect" command, with the connecting label
        ' shown in place of the processing one.
        If Not con.State = ConnectionState.Open Then
            Dim rctDialog As New Loading
            rctDialog.Command = "reconnect"
            rctDialog.lbXuly.Visible = False
            rctDialog.lbKetnoi.Visible = True
            rctDialog.RunLoadModal()

            If Loading.runErr Then
                ' With silence a failure asks whether to go on and No ends the program; without it
                ' a plain error box is shown and False returned.
                If silence Then
                    If MessageBox.Show("Bị mất kết nối, bạn có muốn thử kết nối lại không?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
                        Application.Exit()
                    End If
                Else
                    MessageBox.Show("Lỗi kết nối, không thể tái kết nối được", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            ElseIf Loading.doneRun And Not Loading.runErr Then
                If Not silence Then
                    Dim warn As New frmDialog("Tái kết nối thành công! Hãy tiếp tục làm việc.")
                    Return True
                Else
                    Return True
                End If
            Else
            End If
        Else
        End If
    End Function
    ''' <summary>
    ''' Keeps retrying while the user answers Yes; No ends the program and the loop is left with
    ''' False.
    ''' </summary>
    Public Function reconnect2() As Boolean
        If Not con.State = ConnectionState.Open Then
            Do
                Dim rctDialog As New Loading
                rctDialog.Command = "reconnect"
                rctDialog.lbXuly.Visible = False
                rctDialog.lbKetnoi.Visible = True
                rctDialog.RunLoadModal()

                If Loading.runErr Then
                    If MessageBox.Show("Bị mất kết nối, bạn có muốn thử kết nối lại không?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
                        Application.Exit()
                        Exit Do
                    End If
                Else
                    ' A load that ends without reporting done or error also leaves the loop and
                    ' returns False.
                    If Loading.doneRun And Not Loading.runErr Then
                        Return True
                    End If
                    Exit Do
                End If
            Loop
            Return False
        Else
        End If
    End Function

    ''' <summary>
    ''' Returns an empty string when the dialog is cancelled, which connect treats as a reason to
    ''' quit; only .data files are offered.
    ''' </summary>
    Public Function ReFindOleDB() As String
        Dim FindOleDB As New OpenFileDialog
        Dim filePath As String = ""
        FindOleDB.Title = "Chỉ định đường dẫn file dữ liệu"
        FindOleDB.InitialDirectory = My.Application.Info.DirectoryPath
        FindOleDB.Filter = "Fenvaza data (*.data)|*.data"
        FindOleDB.Multiselect = False
        If FindOleDB.ShowDialog = Windows.Forms.DialogResult.OK Then
            filePath = FindOleDB.FileName
        Else
        End If
        Return filePath
    End Function
    Public Function OS64bit() As Boolean

    End Function
End Module
