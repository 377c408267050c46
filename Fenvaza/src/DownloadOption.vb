' Lets the user choose which entries to download and hands their numeric codes back through shared
' fields. On load it runs the "get_list_download" command through Loading, waits for it, and fills
' the checked list from the text2 column of the ListDlQuaythuoc table. commissionGetList builds
' text2 as "text (#code)". The download button parses each code back out into listx, sets accept
' and closes, so callers read accept and listx after the form closes.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Net.Mail
Imports System.Drawing.Imaging
Imports Microsoft.Reporting.WinForms

Public Class DownloadOption
    ''' <summary>
    ''' Codes of the checked entries, rebuilt on each download click; shared so they can be read
    ''' after the form is closed.
    ''' </summary>
    Friend Shared listx As New List(Of Integer)

    ''' <summary>
    ''' Becomes True only when at least one entry was chosen; reset on each load.
    ''' </summary>
    Friend Shared accept As Boolean

    Private Sub DownloadOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        accept = False
        listx.Clear()

        Dim mloading As New Loading
        mloading.Command = "get_list_download"
        mloading.RunLoadModal()
        If catchException() Then
            Exit Sub
        End If

        ' Replaces every "x" in the label, not just a placeholder.
        Me.Label1.Text = Me.Label1.Text.Replace("x", dtSet.Tables("ListDlQuaythuoc").Rows.Count.ToString)

        Me.lstDownload.Items.Clear()
        For Each rowx As DataRow In dtSet.Tables("ListDlQuaythuoc").Rows
            lstDownload.Items.Add(rowx("text2"), False)
        Next

        Me.chkAll.Checked = False
    End Sub
    Friend Sub commissionGetList()
        Dim dap As Object
        Dim cmd As Object

        If db.typeDB = "mysql" Then
            dap = New MySqlDataAdapter
            cmd = New MySqlCommand
        Else
            dap = New OleDbDataAdapter
            cmd = New OleDbCommand
        End If
        cmd.Connection = con
        cmd.CommandText = "Select `code`, `text`, concat(`text`,' (#',`code`,')') as text2 from dsquaythuoc order by `order`;"

        dap.SelectCommand = cmd
        If dtSet.Tables("ListDLQuaythuoc") IsNot Nothing Then
            ' Cleared first so that repeated fills do not pile up rows.
            dtSet.Tables("ListDLQuaythuoc").Clear()
        End If
        dap.Fill(dtSet, "ListDLQuaythuoc")

    End Sub

    Private Sub btnTaive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTaive.Click
        listx.Clear()
        Dim strID As String
        For Each x As Object In Me.lstDownload.CheckedItems
            strID = x.ToString
            ' "Abc (#7)" becomes "7)" after the last '#', then "7". CInt throws if the result is
            ' not numeric.
            strID = strID.Substring(strID.LastIndexOf("#") + 1).Replace(")", "")
            listx.Add(CInt(strID))
        Next
        If listx.Count > 0 Then
            accept = True
            Me.Close()
        Else
            Dim fr As New frmDialog("Bạn vẫn chưa chọn dữ liệu nhà thuốc nào để tải về.")
        End If
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        ' Ignores non-user changes, so unchecking chkAll from the list handler doesn't uncheck
        ' every item.
        If chkAll.Focused = False Then
            Exit Sub
        End If
        For i As Integer = 0 To lstDownload.Items.Count - 1
            lstDownload.SetItemChecked(i, chkAll.Checked)
        Next
    End Sub

    Private Sub lstDownload_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstDownload.ItemCheck
        If Me.lstDownload.Focused = True Then
            chkAll.Checked = False
        End If
    End Sub

    Private Function catchException() As Boolean
        ' Busy-waits on the UI thread until the loader reports either an error or completion.
        Do While Loading.runErr = False And Loading.doneRun = False
        Loop
        If Loading.runErr Then
            MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" & vbCrLf & _
                       ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return True
        End If
        Return False
    End Function

End Class
