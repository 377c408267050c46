Imports System.Threading

Public Class update
    Dim lx() As String
    Dim launch As Boolean = False
    Dim dir As String
    ' The update or restore thread; Timer2 does not start the app while it runs.
    Dim worker As Thread
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dir = My.Application.Info.DirectoryPath
    End Sub

    Private Sub update_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        If System.IO.File.Exists(dir & "\list.txt") = True Then
            Dim UpdateTheard As New Threading.Thread(AddressOf RunUpDate)
            UpdateTheard.IsBackground = True
            UpdateTheard.Start()
            worker = UpdateTheard
        ElseIf System.IO.File.Exists(dir & "\updated") = True Then
            Dim UpdatedTheard As New Threading.Thread(AddressOf RunBackDate)
            UpdatedTheard.IsBackground = True
            UpdatedTheard.Start()
            worker = UpdatedTheard
        Else
            Application.Exit()
        End If
        ' Timer1 polls the launch flag set by the worker thread.
        Me.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Waits for Fenvaza to exit without killing it, then renames each "_old" file back over the
    ''' current one. The app is launched only if at least one file was restored.
    ''' </summary>
    Private Sub RunBackDate()
        Do
            Dim pp() As Process = FenvazaProcesses()
            If pp.Count = 0 Then Exit Do
            Thread.Sleep(500)
        Loop
        Try
            Dim i As Integer = 0
            lx = IO.Directory.GetFiles(dir)
            For Each ll In lx
                If ll.IndexOf("_old") > -1 And ll.IndexOf("update.exe") < 0 Then
                    i += 1
                    Dim st As String = IO.Path.GetFileName(ll)
                    Dim sto As String = st.Replace("_old", "")
                    If IO.File.Exists(dir & "\" & sto) = True Then
                        IO.File.Delete(dir & "\" & sto)
                        My.Computer.FileSystem.RenameFile(dir & "\" & st, sto)
                    Else
                        My.Computer.FileSystem.RenameFile(dir & "\" & st, sto)
                    End If

                End If
            Next
            If i > 0 Then
                launch = True
            Else
                Application.Exit()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Kills every Fenvaza process and repeats until none is left, so the files are no longer in
    ''' use. For each name in list.txt the new copy is expected as name plus "__": "core.dll"
    ''' becomes "core.dll_old" and "core.dll__" becomes "core.dll".
    ''' </summary>
    Private Sub RunUpDate()
        Do
            Dim pp() As Process = FenvazaProcesses()
            If pp.Count = 0 Then Exit Do
            For i As Integer = 0 To pp.Count - 1
                pp(i).Kill()
                pp(i).WaitForExit()
            Next
            Thread.Sleep(500)
        Loop
        Dim sRead As IO.StreamReader
        Dim cNum As String
        sRead = IO.File.OpenText(dir & "\list.txt")
        cNum = sRead.ReadToEnd
        sRead.Close()
        ' Empty lines are skipped below, so a trailing line break is harmless.
        lx = Split(cNum, vbNewLine)
        For Each l As String In lx
            If l <> "" And l <> "update.exe" Then
                Dim st As String = l
                Dim ts As String = st & "__"
                If IO.File.Exists(dir & "\" & st) = True Then
                    ' An older backup is deleted first, because the rename fails if the target
                    ' name already exists.
                    If IO.File.Exists(dir & "\" & st & "_old") = True Then
                        IO.File.Delete(dir & "\" & st & "_old")
                    End If
                    My.Computer.FileSystem.RenameFile(dir & "\" & st, st & "_old")
                    My.Computer.FileSystem.RenameFile(dir & "\" & ts, st)
                Else
                    My.Computer.FileSystem.RenameFile(dir & "\" & ts, st)
                End If
            End If

        Next
        ' This marker sends the next run without list.txt into the restore path.
        Dim r As New System.IO.FileStream(dir & "\updated", IO.FileMode.Create)
        r.Close()
        ' Removing the list keeps the swap from running again on the next start.
        IO.File.Delete(dir & "\list.txt")

        If Not IO.File.Exists(dir & "\list.txt") Then
            Try
                IO.File.Delete(dir & "\Runup")

            Catch ex As Exception

            End Try
        End If
        launch = True
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        If launch = True Then
            Me.Timer1.Enabled = False
            ' Fenvaza is started by its real path, as Mono reads its .config (settings, proxy) only under that.
            System.Diagnostics.Process.Start(IO.Path.Combine(dir, "Fenvaza.exe"))
            Do
                Dim pp() As Process = FenvazaProcesses()
                If pp.Count > 0 Then Exit Do
                Thread.Sleep(500)
            Loop
            Application.Exit()
        End If
    End Sub
    Dim dem As Integer
    ''' <summary>
    ''' Timer2 ticks every 1000 ms, so after 5 ticks the app is started anyway, once no update or
    ''' restore thread is still swapping files.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        dem += 1
        If dem < 5 OrElse (worker IsNot Nothing AndAlso worker.IsAlive) Then Exit Sub
        Me.Timer2.Enabled = False
        Me.Button1.Visible = True
        Me.PictureBox1.Visible = False
        Button1_Click(Nothing, Nothing)

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        System.Diagnostics.Process.Start(IO.Path.Combine(dir, "Fenvaza.exe"))
        Do
            Dim pp() As Process = FenvazaProcesses()
            If pp.Count > 0 Then Exit Do
            Thread.Sleep(100)
        Loop
        Application.Exit()

    End Sub
End Class
