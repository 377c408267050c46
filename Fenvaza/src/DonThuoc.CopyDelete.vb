' Handles the prescription list's Copy, Delete and Save buttons and a tick-all box. Copy reads the
' "stt" of every ticked row in DGV into lsCopy and passes it to CopyDonthuoc. CopyDon clones one
' row from DsDonthuoc_khac into DsDonthuoc and saves it through adapterx. Delete builds an SQL IN
' list from the ticked DGV2 rows and asks for confirmation, then leaves the shared cmd for
' commissionXoaNhieu to run under the Loading dialog. That method reports failures through
' Loading.runErr and ErrManagement.Err, which catchException checks.
Imports Microsoft
Partial Public Class DonThuoc
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntCopy.Click
        If DGV.RowCount = 0 Then Exit Sub
        lsCopy = New List(Of Integer)
        ' Commits a pending checkbox edit so a tick made just before the click is seen by the
        ' loop.
        DGV.EndEdit()
        For i As Integer = 0 To DGV.RowCount - 1
            If DGV.Rows(i).Cells("tick").Value = True Then
                lsCopy.Add(DGV.Rows(i).Cells("stt").Value)
            End If
        Next
        If lsCopy.Count = 0 Then
            Exit Sub
        End If
        CheckBox1.Checked = False
        DGV2.DataSource = Nothing
        ' DGV2 is unbound while CopyDonthuoc runs and is then bound to dtview again.
        Dim x As New CopyDonthuoc(lsCopy)
        DGV2.DataSource = dtview
        For i As Integer = 0 To DGV.RowCount - 1
            DGV.Rows(i).Cells("tick").Value = False
        Next
    End Sub

    Friend Sub CopyDon(ByVal st As Integer)
        ' Rows.Find looks up by primary key, so st must be a key value of DsDonthuoc_khac, and an
        ' unknown value copies nothing.
        Dim drNguon = dtSet.Tables("DsDonthuoc_khac").Rows.Find(st)
        If drNguon Is Nothing Then
            Exit Sub
        End If
        Dim dr = dtSet.Tables("DsDonthuoc").NewRow
        dr.ItemArray = drNguon.ItemArray
        ' The name is compared with each existing prescription, and " (copy)" is added only at the
        ' first match. The result is cut to 100 characters, so "Cảm" becomes "Cảm (copy)".
        For Each x As DataRow In dtSet.Tables("DsDonthuoc").Rows
            If dr("tenbenh") = x("tenbenh") Then
                dr("tenbenh") = dr("tenbenh").ToString + " (copy)"
                If dr("tenbenh").ToString.Length > 100 Then
                    dr("tenbenh") = dr("tenbenh").ToString.Substring(0, 100)
                End If
                Exit For
            End If
        Next
        cmd.CommandText = "Select max(stt) from " + Multi.donkesan
        Dim stt As Integer
        Try
            ' Takes the next number from the database table. If the query throws, for example when
            ' max(stt) is NULL on an empty table, the new row gets 1. With a max of 7 the copy
            ' gets 8.
            stt = cmd.ExecuteScalar
        Catch
            stt = 0
        End Try
        dr("stt") = stt + 1
        dtSet.Tables("DsDonthuoc").Rows.Add(dr)
        adapterx.Update(dtSet.Tables("DsDonthuoc"))
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If DGV2.RowCount = 0 Then Exit Sub
        For i As Integer = 0 To DGV2.RowCount - 1
            DGV2.Rows(i).Cells("tick2").Value = CheckBox2.Checked
        Next
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If DGV2.RowCount = 0 Then Exit Sub
        DGV2.EndEdit()
        Dim ls = ""
        For i As Integer = 0 To DGV2.RowCount - 1
            If DGV2.Rows(i).Cells("tick2").Value = True Then
                Dim so As Integer
                ' Cells whose value does not parse as an integer are skipped, so only numbers ever
                ' reach the SQL text.
                If Integer.TryParse(Convert.ToString(DGV2.Rows(i).Cells("sttx").Value), so) Then
                    ' Each number is prepended, so ticking 3 then 5 gives ",5,3", and the leading
                    ' comma is stripped below to give "5,3".
                    ls = "," & so & ls
                End If
            End If
        Next
        If ls = "" Then
            Exit Sub
        End If
        If ls.IndexOf(",") = 0 Then
            ls = ls.Substring(1)
        End If
        Dim cha = " "
        ' A comma left after stripping means more than one prescription, so the question uses the
        ' plural " các ".
        If ls.IndexOf(",") > -1 Then
            cha = " các "
        End If

        Dim f As New frmDialog("Bạn có thực sự muốn xóa" + cha + "đơn thuốc này không?", True)
        ' The answer is read from the shared frmDialog.ynValue after the dialog built above has
        ' closed.
        If frmDialog.ynValue = False Then
            Exit Sub
        End If
        cmd.CommandText = "Delete From " + Multi.donkesan + " where stt in (" + ls + ")"
        ' Unbinds DGV2 before DsDonthuoc is cleared and refilled, and rebinds it only if no error
        ' was recorded.
        DGV2.DataSource = Nothing
        Dim lo As New Loading()
        lo.Command = "xoa_nhieu_don"
        lo.RunLoadModal()
        If catchException() Then Exit Sub
        DGV2.DataSource = dtSet.Tables("DsDonthuoc")
    End Sub

   ''' <summary>
   ''' Runs whatever the shared cmd holds, then reloads DsDonthuoc from adapterx. Errors are not
   ''' thrown but stored in Loading.runErr and ErrManagement.Err.
   ''' </summary>
   Friend Sub commissionXoaNhieu()
      Try
         cmd.ExecuteNonQuery()
         dtSet.Tables("DsDonthuoc").Clear()
         adapterx.fill(dtSet.Tables("DsDonthuoc"))
      Catch ex As Exception
         Loading.runErr = True
         ErrManagement.Err = ex.Message
      End Try
   End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim lo As New Loading()
        lo.Command = "save_don_thuoc"
        lo.RunLoadModal()
        If catchException() Then Exit Sub
    End Sub
End Class
