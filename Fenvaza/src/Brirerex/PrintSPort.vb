Imports Fenvaza
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Reporting.WinForms

Namespace Global.Brirerex
''' <summary>
''' Hidden worker form driven by Timer1 that coordinates with another process through marker files
''' in the application directory: it waits for a serialized print job plus a go-ahead file, prints
''' it, then reports back by writing prt_done (and prt_err on failure).
''' </summary>
Public Class PrintSPort

    ''' <summary>
    ''' Job read from _tspbin.print; only populated during Printx and set back to Nothing once
    ''' printing finishes.
    ''' </summary>
    Private TsP As TransPrint
    ''' <summary>
    ''' Base directory for the job file, the log and every marker file this form reads or writes.
    ''' </summary>
    Private dgoc As String = Global.Fenvaza.My.Application.Info.DirectoryPath


    ''' <summary>
    ''' Set while a job is in progress so later ticks return immediately instead of starting a
    ''' second print of the same job.
    ''' </summary>
    Private doing As Boolean

    Public Sub New()

        ' Creates the prt_me marker, leaving it untouched if it already exists;
        ' PrintSPort_FormClosed deletes it again.
        WriteFtxt_nocare_exist(dgoc & "\prt_me", "")
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Printx()

        ' A missing job file is only logged, with no exception, so Timer1_Tick still writes
        ' prt_done for it.
        If Not File.Exists(dgoc & "\_tspbin.print") Then
            WriteErr("no file _tspbin.print")
            Return
        End If
        Dim formatter As BinaryFormatter

        Dim aFile As New FileStream(dgoc & "\_tspbin.print", FileMode.Open)
        formatter = New BinaryFormatter()

        Try
            ' A deserialization failure is logged and rethrown, which makes Timer1_Tick write the
            ' prt_err marker.
            TsP = CType(formatter.Deserialize(aFile), TransPrint)
            aFile.Close()
        Catch ex As Exception
            WriteErr("ex0 " & ex.Message)
            aFile.Close()
            Throw
        End Try

        TsP.report1.DataSources.Clear()
        ' The data source name has to match the dataset name used inside the report definition, or
        ' the report cannot bind its data.
        TsP.report1.DataSources.Add(New ReportDataSource("dtsHoaDon_HoaDon", DirectCast(TsP.dtv, DataTable)))

        ' "A4" and "A5" are looked up by name among the printer's paper sizes; any other type uses
        ' the stored width and height in hundredths of an inch. Copies are pcopy + 1, so a stored
        ' 0 prints one copy.
        If TsP.setting_PrintCfg_paperType = "A4" Then
            print_microsoft_report(TsP.report1, "A4", False, TsP.setting_PrintCfg_nameOfPrinter, "inch", "", "", "", "", TsP.setting_PrintCfg_pcopy + 1)
        ElseIf TsP.setting_PrintCfg_paperType = "A5" Then
            print_microsoft_report(TsP.report1, "A5", False, TsP.setting_PrintCfg_nameOfPrinter, "inch", "", "", "", "", TsP.setting_PrintCfg_pcopy + 1)
        Else
            print_microsoft_report(TsP.report1, TsP.setting_PrintCfg_paperWidth, TsP.setting_PrintCfg_paperHeight, False, TsP.setting_PrintCfg_nameOfPrinter, "inch", "", "", "", "", TsP.setting_PrintCfg_pcopy + 1)
        End If


        TsP = Nothing

    End Sub


    ''' <summary>
    ''' A tick closes the form once prt_run is gone, and does nothing until both the job file and
    ''' prt_print_now exist.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If doing Then Return

        If Not File.Exists(dgoc & "\prt_run") Then
            Timer1.Enabled = False
            Me.Close()
            Return
        End If


        If Not (File.Exists(dgoc & "\_tspbin.print") And File.Exists(dgoc & "\prt_print_now")) Then Return

        doing = True


        Try
            Printx()
        Catch ex As Exception
            WriteErr("ex1 " & ex.Message)
            ' After a failed print, prt_err is written as an empty marker, but execution continues
            ' below, so prt_done is still written and the job files are still removed.
            Dim objWriter3 As New System.IO.StreamWriter(dgoc & "\prt_err", False)
            Try

                objWriter3.Write("")
                objWriter3.Close()
            Catch ex3 As Exception
                Timer1.Enabled = False
                objWriter3.Close()
                WriteErr(ex3.Message)
                Me.Close()
                Return
            End Try
        End Try

        ' prt_done is written after every attempt, whether or not the print succeeded.
        Dim objWriter As New System.IO.StreamWriter(dgoc & "\prt_done", False)
        Try
            objWriter.Write("")
            objWriter.Close()
        Catch ex As Exception
            WriteErr("ex4 " & ex.Message)
            objWriter.Close()
            Me.Close()
        End Try

        Try
            ' The job file is removed so the next tick cannot pick up and reprint the same job.
            File.Delete(dgoc & "\_tspbin.print")
        Catch ex As Exception
            WriteErr("ex3 " & ex.Message)
        End Try

        Try
            ' Removing prt_print_now re-arms the cycle; if it cannot be removed the form closes,
            ' because the job would otherwise be treated as pending again.
            File.Delete(dgoc & "\prt_print_now")
        Catch ex As Exception
            Timer1.Enabled = False
            WriteErr("ex5 " & ex.Message)
            Me.Close()
            Return
        End Try

        doing = False
    End Sub


    ''' <summary>
    ''' Appends to prt_do_err.txt, starting each entry with a line break.
    ''' </summary>
    Private Sub WriteErr(txt As String)
        Dim objWriter As New System.IO.StreamWriter(dgoc & "\prt_do_err.txt", True)
        Try
            objWriter.Write(vbCrLf & txt)
            objWriter.Close()
        Catch
            objWriter.Close()
        End Try
    End Sub
    ''' <summary>
    ''' An existing file counts as success and its content is left unchanged.
    ''' </summary>
    Private Function WriteFtxt_nocare_exist(filepath As String, Optional content As String = "") As Boolean
        If File.Exists(filepath) Then Return True
        Dim objWriter As New System.IO.StreamWriter(filepath, False)
        Try
            objWriter.Write(content)
            objWriter.Close()
        Catch ex As Exception
            objWriter.Close()
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns True when the file was already absent or was deleted, and False only when the delete
    ''' throws.
    ''' </summary>
    Private Function DelFile_nocare_exist(filepath As String) As Boolean
        If Not File.Exists(filepath) Then Return True
        Try
            File.Delete(filepath)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Private Sub PrintSPort_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        DelFile_nocare_exist(dgoc & "\prt_me")
    End Sub
End Class
End Namespace
