Partial Class UploadDATA
    ''' <summary>
    ''' Copies the offline table table_name_of (the Access file, through conupload) into the online
    ''' table table_name_on: the reverse of DownloadDATA.DownDT. Of WriteLog only the rows of the
    ''' offline counter code go up, their db becoming that counter's place in lisQT, as its online
    ''' code; the online log numbers them anew.
    ''' </summary>
    Private Sub UploadDT(ByVal code As Object)
        Dim cop As String = table_name_of & "_cop"
        Dim where As String = ""
        cmdupload.Parameters.Clear()
        If table_name_of = "WriteLog" Then
            where = " Where db = ?"
            cmdupload.Parameters.AddWithValue("db", code)
        End If
        ' The bar counts the offline rows as they are read.
        cmdupload.CommandText = "Select count(1) from `" & table_name_of & "`" & where
        p1 = cmdupload.ExecuteScalar
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = p1
        cmdupload.CommandText = "Select * from `" & table_name_of & "`" & where
        adapupload = New OleDb.OleDbDataAdapter(cmdupload)
        temp_dtset.Tables.Add(cop)
        Try
            AddHandler temp_dtset.Tables(cop).RowChanged, AddressOf Progress
            adapupload.Fill(temp_dtset, cop)
            RemoveHandler temp_dtset.Tables(cop).RowChanged, AddressOf Progress

            Dim autocol As Integer = -1
            If table_name_of = "WriteLog" Then
                autocol = temp_dtset.Tables(cop).Columns.IndexOf("stt")
                For Each r As DataRow In temp_dtset.Tables(cop).Rows
                    r("db") = lisQT.IndexOf(code)
                Next
            End If
            ' All rows go up in one Insert; a table without rows has nothing to send.
            sql = MySQLUpdate(temp_dtset.Tables(cop), table_name_on, autocol)
            If sql <> "no_row" Then
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If
        Finally
            ' Also after a failure, so that "Tiến hành lại" reads the table afresh.
            temp_dtset.Tables.Remove(cop)
        End Try
    End Sub
End Class
