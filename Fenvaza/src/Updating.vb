Imports System.IO
Imports System.Threading
Imports System.Net

''' <summary>
''' Form that reads an update list, downloads the selected files under names ending in "__", swaps
''' in update.exe and starts it; the numbered failure dialogs share one fallback.
''' </summary>
Public Class Updating

    Dim renew_file_update As Boolean = True
    Dim version As String
    'List files can update:
    Dim l(0) As String
    'Counter
    Dim c As Integer = 0
    Dim f1 As Integer = 0
    ''' <summary>
    ''' Counts finished downloads, failed or not, since e.Error is never read.
    ''' </summary>
    Dim f2 As Integer = 0
    'Go to site for update level 2
    Dim gotosite As Boolean = False
    ''' <summary>
    ''' Stays "" when db.typeDB is neither "mysql" nor "oledb".
    ''' </summary>
    Dim link_down As String = ""
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal v As String)
        Me.New()
        version = v
    End Sub

    ''' <summary>
    ''' Me. reaches the field, since the String parameter has the same name; the field ends True
    ''' whatever bool holds.
    ''' </summary>
    Public Sub New(ByVal bool As Boolean, ByVal gotosite As String)
        Me.New()
        Me.gotosite = bool
        Me.gotosite = True
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Updating_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopped first so the download sequence runs once.
        Timer1.Enabled = False
        If db.typeDB = "mysql" Then
            link_down = "http://product-site.example/fenvaza-online-2/"
        ElseIf db.typeDB = "oledb" Then
            link_down = "http://product-site.example/fenvaza_offline/"
        End If


        Dim s_link_down_l As String = ""

        'Download, Rename New Files and Update
        Dim dw As New WebClient
        Try
            'Load update list from server:
            s_link_down_l = dw.DownloadString("http://update-server.example/update/downlist.txt")
        Catch
            Dim f_noUpload_l As New frmDialog("Cập nhật tự động thất bại, hãy vào trang product-site.example để tải về (1)")
            ' Either the page opens or FUpdate's LinkLabel1 replaces LinkLabel2; then this form
            ' closes before any download.
            If gotosite Then 'tu update 1.5
                Process.Start(link_down)
            Else
                Fenvaza.FUpdate.LinkLabel1.Visible = True
                Fenvaza.FUpdate.LinkLabel2.Visible = False
            End If
            Me.Close()
            Return
        End Try

        ' A reply without CRLF becomes the only entry, with none of the filters below applied.
        If s_link_down_l.IndexOf(vbCrLf) = -1 Then
            l(0) = s_link_down_l
        Else
            Dim cc As Integer = 0
            For Each i As String In Split(s_link_down_l, vbCrLf)
                Dim s As String = i
                ' In a kept line the last "_" ends the file name, "$" skips the already-present
                ' check and "~" starts a database tag.
                If (s.Trim = "" Or s.IndexOf("#") > -1 Or s.IndexOf("_") < 0) Then Continue For
                Dim link_tmp As String = s.Replace("$", "")
                If link_tmp.IndexOf("~") > -1 Then link_tmp = link_tmp.Substring(0, s.IndexOf("~"))

                ' The same line gives "app.exe": the text before the last "_", then the text after
                ' the last "/".
                Dim file_name = s.Replace("$", "").Substring(0, s.LastIndexOf("_")).Substring(s.LastIndexOf("/") + 1)

                ' With no "~", IndexOf gives -1, so the test reads the line's first two
                ' characters.
                If db.typeDB = "mysql" Then
                    If s.Substring(s.IndexOf("~") + 1, 2) = "of" Then Continue For
                ElseIf db.typeDB = "oledb" Then
                    If s.Substring(s.IndexOf("~") + 1, 2) = "on" Then Continue For
                End If


                If s.IndexOf("$") < 0 And File.Exists(My.Application.Info.DirectoryPath + "\" + file_name) Then Continue For


                ' If nothing is kept, l(0) stays Nothing, which the check below catches.
                ReDim Preserve l(cc)
                l(cc) = link_tmp
                cc = cc + 1
            Next
        End If

        If l(0) Is Nothing Then
            ' Every listed file is here already and none is marked to be replaced: there is nothing to download.
            Dim f_noFile_l As New frmDialog("Cập nhật tự động thất bại, hãy vào trang product-site.example để tải về (3)")
            If gotosite Then
                Process.Start(link_down)
            Else
                Fenvaza.FUpdate.LinkLabel1.Visible = True
                Fenvaza.FUpdate.LinkLabel2.Visible = False
            End If
            Me.Close()
            Return
        End If
        GhiList()
        ' Upper bound l.Length leaves one spare slot; c is raised before use, so slots 1 to
        ' l.Length are filled and slot 0 stays Nothing.
        Dim dws(l.Length) As WebClient

        Dim username As String = ""
        Dim password As String = ""

        For Each im In l

            c = c + 1
            dws(c) = New WebClient
            dws(c).Credentials = New NetworkCredential(username, password)

            'Update
            AddHandler dws(c).DownloadProgressChanged, AddressOf client_ProgressChanged
            ' WebClient raises these events through the context captured when each download
            ' starts, so both handlers run on the UI thread one at a time.
            AddHandler dws(c).DownloadFileCompleted, AddressOf client_DownloadCompleted
            Dim filepath As New Uri(im)
            Dim f As String = im.Substring(im.LastIndexOf("/") + 1)
            f = f.Substring(0, f.LastIndexOf("_")) + "__"

            dws(c).DownloadFileAsync(filepath, f)

            System.Threading.Thread.Sleep(100)

        Next

    End Sub


    Private Sub client_ProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        ' The bar is shared, so it shows the last file to report: 512 of 2048 bytes gives 25.
        Dim bytesIn As Double = Double.Parse(e.BytesReceived.ToString())
        Dim totalBytes As Double = Double.Parse(e.TotalBytesToReceive.ToString())
        Dim percentage As Double = bytesIn / totalBytes * 100
        ProgressBar.Value = Integer.Parse(Math.Truncate(percentage).ToString())
        If e.ProgressPercentage = 100 Then
            f1 = f1 + 1
        End If
    End Sub

    Private Sub client_DownloadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        f2 = f2 + 1
        ' Only the last completion goes on; if f1 falls short, nothing more happens and the form
        ' stays open.
        If f2 = l.Length Then
            ' Every file reached 100 % (Mono reports it once a file, .NET twice).
            If f1 >= l.Length Then

                If File.Exists(My.Application.Info.DirectoryPath + "\update.exe__") Then
                    Try
                        ' The old file is deleted first because RenameFile throws when the target
                        ' exists; any error jumps to the fallback.
                        If File.Exists(My.Application.Info.DirectoryPath + "\update.exe") Then File.Delete(My.Application.Info.DirectoryPath + "\update.exe")
                        My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath + "\update.exe__", "update.exe")
                    Catch
                        GoTo updateFail
                    End Try
                Else
                    ' With no new update.exe__, an existing update.exe is enough to proceed.
                    If Not File.Exists(My.Application.Info.DirectoryPath + "\update.exe") Then
                        GoTo updateFail
                    End If
                End If

                MessageBox.Show("Cập nhật thành công, hãy click OK để khởi động lại phần mềm", "Cập nhật Fenvaza", MessageBoxButtons.OK)
                ' Started by its real path: Mono reads a program's .config (update.exe's binding redirects) only under that.
                Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "update.exe"))
                Thread.Sleep(200)
                ' The Return keeps the fallback below from running on success.
                System.Windows.Forms.Application.ExitThread()
                Return
' Reached only by GoTo, when the swap fails or no update.exe exists.
updateFail:
                Dim f_noUpload_l2 As New frmDialog("Cập nhật tự động thất bại, hãy vào trang product-site.example để tải về (2)")
                If gotosite Then
                    Process.Start(link_down)
                Else
                    Fenvaza.FUpdate.LinkLabel1.Visible = True
                    Fenvaza.FUpdate.LinkLabel2.Visible = False
                End If
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the names, suffixes cut, one per line to list.txt, overwriting it: ".../app.exe_v2"
    ''' and ".../lib.dll_3" give "app.exe" CRLF "lib.dll".
    ''' </summary>
    Private Sub GhiList()
        Dim s As String = ""
        For Each i As String In l
            s = s + i.Substring(i.LastIndexOf("/") + 1)
            ' Cuts at the last "_" in all of s, which lies in the entry just appended when that
            ' entry has one.
            s = s.Substring(0, s.LastIndexOf("_")) + vbCrLf
        Next
        s = s.Substring(0, s.LastIndexOf(vbCrLf))
        Dim sw As New StreamWriter(My.Application.Info.DirectoryPath + "\list.txt")
        sw.Write(s)
        sw.Close()
    End Sub
End Class
