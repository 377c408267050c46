' Shows a stock-summary report. On load the form starts a timer, and its first tick builds a
' grouped query over the stock and group tables. It then runs that query through a modal Loading
' form and binds the filled "ViewTongKho" table to an embedded report. The Loading form gets the
' command "viewtongkho_exc"; the fill runs in commissionExcute, which records failures in
' Loading.runErr and ErrManagement.Err, and catchException reads those flags afterwards.
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient

Public Class ViewTongKho
    ''' <summary>
    ''' Shared adapter that Timer1_Tick creates and commissionExcute fills from and then disposes,
    ''' so the tick must run before the fill.
    ''' </summary>
    Shared adapterx
    Private Sub ViewTongKho_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Timer1.Enabled = True
    End Sub
    Private Function catchException() As Boolean
        ' Busy-waits with no sleep until Loading reports completion or an error; on error it
        ' closes the form and returns True so the caller stops.
        While True
            If Loading.runErr = True Then
                MessageBox.Show("ERROR: Lỗi đồng bộ dữ liệu, hãy thực hiện lại!" + vbCrLf + ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return True
            End If
            If (Loading.doneRun = True) And (Loading.runErr = False) Then
                Exit While
            End If
        End While
        Return False
    End Function
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turned off at once so the query and report setup run a single time.
        Timer1.Enabled = False
        If Connecting.db.typeDB = "mysql" Then
            adapterx = New MySqlDataAdapter
        ElseIf Connecting.db.typeDB = "oledb" Then
            adapterx = New OleDb.OleDbDataAdapter
        End If
        Dim strExt As String = ""
        If ExtendFunction.Opt.level_ext1 = True Then
            ' The same extra columns go into both SELECT and GROUP BY, and the same flag later
            ' picks the _ext report layout.
            strExt = " ,sodangky, nhacungcap, nhasanxuat "
        End If
        Connecting.cmd.CommandText = "SELECT " & dsnhomthuoc & ".tennhom, " & dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".thanhphan, " & dsthuoc_kho & ".solo, " & dsthuoc_kho & ".soluong, " & dsthuoc_kho & ".donvi, " & dsthuoc_kho & ".giagoc, " & dsthuoc_kho & ".dongia, " & dsthuoc_kho & ".handung " & strExt & "FROM " & dsthuoc_kho & " INNER JOIN " & dsnhomthuoc & " ON " & dsthuoc_kho & ".nhom = " & dsnhomthuoc & ".manhom WHERE " & dsthuoc_kho & ".del Is Null GROUP BY " & dsnhomthuoc & ".tennhom, " & dsthuoc_kho & ".mathuoc, " & dsthuoc_kho & ".ten_hluong, " & dsthuoc_kho & ".solo, " & dsthuoc_kho & ".soluong, " & dsthuoc_kho & ".donvi, " & dsthuoc_kho & ".giagoc, " & dsthuoc_kho & ".dongia, " & dsthuoc_kho & ".handung, " & dsthuoc_kho & ".thanhphan " & strExt
        adapterx.SelectCommand = Connecting.cmd
        If Connecting.dtSet.Tables("ViewTongKho") Is Nothing = False Then
            ' Emptied so Fill does not add rows to those left from an earlier run.
            Connecting.dtSet.Tables("ViewTongKho").Clear()
        End If
        Dim load As New Loading
        load.Command = "viewtongkho_exc"
        load.RunLoadModal()
        If catchException() = True Then
            Exit Sub
        End If
        Try
            ReportViewer1.Reset()
            If ExtendFunction.Opt.level_ext1 = False Then
                ReportViewer1.LocalReport.ReportEmbeddedResource = "Fenvaza.TongKho.rdlc"
            Else
                ReportViewer1.LocalReport.ReportEmbeddedResource = "Fenvaza.TongKho_ext.rdlc"
            End If
            ReportViewer1.LocalReport.DataSources.Clear()

            Dim rs1 As New Microsoft.Reporting.WinForms.ReportDataSource("dsTongKho_tblTong_Kho", Connecting.dtSet.Tables("ViewTongKho"))
            ReportViewer1.LocalReport.DataSources.Add(rs1)
            ReportViewer1.RefreshReport()
            ReportViewer1.LocalReport.DisplayName = "DsTongKho"
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)

            ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
        Catch
            ' Any failure while setting up the report closes the form and opens AskReportViewer.
            Me.Close()
            AskReportViewer.ShowDialog()
        End Try
    End Sub

    Friend Sub commissionExcute()
        Try
            adapterx.Fill(Connecting.dtSet, "ViewTongKho")
            ' The adapter is used for one fill only; each tick builds a new one.
            adapterx.Dispose()
        Catch ex As Exception
            Loading.runErr = True
            ErrManagement.Err = ex.Message
        End Try
    End Sub
End Class
