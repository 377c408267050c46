Imports System.IO
Imports ClosedXML.Excel
Imports Fenvaza

''' <summary>The data jobs from the menus: Excel import and export, drug dictionary, download, update.</summary>
<Collection("Fenvaza")>
Public Class DataTests
    ''' <summary>
    ''' The FenvazaApp fixture is shared by the "Fenvaza" collection, so these tests act on one
    ''' running program and one database. Rows they insert carry X-prefixed names to keep them apart
    ''' from other data.
    ''' </summary>
    Private ReadOnly app As FenvazaApp
    Private Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub New(ByVal app As FenvazaApp)
        Me.app = app
        FenvazaApp.Answer = True
        ' The update reminder's check (a Loading, 5 s after log-in) is let end first: Loadings at once wait for each other.
        Assert.True(FenvazaApp.Until(Function() Not Global.Fenvaza.My.MyProject.Forms.frmRemindUpdate.Timer1.Enabled AndAlso Connecting._onlyOneConnect = 0))
    End Sub

    ''' <summary>An .xlsx of these rows (the first is the header).</summary>
    Private Shared Function Xlsx(ByVal ParamArray rows As Object()()) As String
        ' A fresh GUID file name in the temp folder keeps the workbooks of different tests from
        ' clashing.
        Dim f = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".xlsx")
        Using wb As New XLWorkbook()
            Dim ws = wb.AddWorksheet("Sheet1")
            For r = 0 To rows.Length - 1
                For c = 0 To rows(r).Length - 1
                    ' FromObject keeps each value's type, so numbers and Date values become typed
                    ' cells while strings stay text. The import therefore meets both typed and
                    ' textual dates and prices.
                    ws.Cell(r + 1, c + 1).Value = XLCellValue.FromObject(rows(r)(c))
                Next
            Next
            wb.SaveAs(f)
        End Using
        Return f
    End Function

    ''' <summary>ThemMoiTuExcel with the file loaded and checked.</summary>
    Private Function Import(ByVal file As String) As ImportExcel
        app.Main.ThemMoiTuExcel.PerformClick()
        Dim w = app.Main.FImportExcel
        ' The window loads its tables after the click, so controls are touched only once
        ' tblMathuoc exists.
        Assert.True(FenvazaApp.Until(Function() w.DtsImport.Tables.Contains("tblMathuoc")))
        w.txtfile.Text = file ' as btnFile does after the file dialog
        ' The file dialog is skipped, so the Load button is enabled by hand.
        w.btnLoad.Enabled = True
        w.btnLoad.PerformClick()
        ' Loading has finished once both btnCheck and Panel2 are enabled; Check is pressed only
        ' after that.
        Assert.True(FenvazaApp.Until(Function() w.btnCheck.Enabled AndAlso w.Panel2.Enabled))
        w.btnCheck.PerformClick()
        Return w
    End Function

    ''' <summary>ThemSLTuExcel with the file loaded and checked.</summary>
    Private Function AddQuantities(ByVal file As String) As ImportExcel2
        app.Main.ThemSLTuExcel.PerformClick()
        Dim w = app.Main.FImportExcel2
        ' ImportExcel2 is ready once its dtv has been set.
        Assert.True(FenvazaApp.Until(Function() w.dtv IsNot Nothing))
        w.txtfile.Text = file ' as btnFile does after the file dialog
        w.btnLoad.Enabled = True
        w.btnLoad.PerformClick()
        Assert.True(FenvazaApp.Until(Function() w.btnCheck.Enabled AndAlso w.Panel2.Enabled))
        w.btnCheck.PerformClick()
        Return w
    End Function

    ''' <summary>A click on a column's header of the window's grid, which Windows Forms raises to CellContentClick as row -1.</summary>
    Private Shared Sub HeaderClick(ByVal w As Windows.Forms.Form, ByVal column As String)
        ' DGView and its handler are not public, so reflection reaches them. An exception in the
        ' handler surfaces from Invoke and fails the calling test.
        Const F = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim g = CType(w.GetType.GetProperty("DGView", F).GetValue(w), Windows.Forms.DataGridView)
        w.GetType.GetMethod("DGView_CellContentClick", F).Invoke(w, {g, New Windows.Forms.DataGridViewCellEventArgs(g.Columns(column).Index, -1)})
    End Sub

    <Fact>
    Public Sub ImportNewDrugsFromExcelIntoStock()
        Dim w = Import(Xlsx({"Tên", "TP", "Lô", "ĐV", "SL", "HD", "Gốc", "Bán"},
                            {"Xdata Alpha 500mg", "Alpha", "A1", "Viên", 100, #5/31/2030#, 500, 800},
                            {"Xdata Beta 1g", "", "B1", "Ống", 20, "2030-12-01", 2000, 3000}))
        ' lbTT shows good rows over all rows.
        Assert.Equal("2/2", w.lbTT.Text)
        w.btnToData.PerformClick()
        ' The codes follow from the names in uppercase, with spaces removed and cut to ten
        ' characters: "Xdata Alpha 500mg" gives XDATAALPHA and "Xdata Beta 1g" gives XDATABETA1.
        ' The sale price 800 goes to dongia.
        Assert.Equal("100|2030-05-31|800", FenvazaApp.Sql("SELECT CONCAT(soluong,'|',DATE(handung),'|',dongia) FROM dsthuoc_kho WHERE mathuoc='XDATAALPHA'"))
        Assert.Equal("Ống", FenvazaApp.Sql("SELECT donvi FROM dsthuoc_kho WHERE mathuoc='XDATABETA1'"))
        w.Close()
    End Sub

    <Fact>
    Public Sub ImportCheckRejectsRowsThatBreakAColumnRule()
        Dim w = Import(Xlsx({"Tên", "TP", "Lô", "ĐV", "SL", "HD", "Gốc", "Bán"},
                            {"Xrule Good", "", "G1", "Viên", 5, #1/1/2030#, 1, 2},
                            {"", "", "N1", "Viên", 5, #1/1/2030#, 1, 2},
                            {"Xrule NoUnit", "", "U1", "", 5, #1/1/2030#, 1, 2},
                            {"Xrule Minus", "", "M1", "Viên", -3, #1/1/2030#, 1, 2},
                            {"Xrule NoDate", "", "D1", "Viên", 5, "soon", 1, 2},
                            {"Xrule Price", "", "P1", "Viên", 5, #1/1/2030#, "abc", 2},
                            {"Xrule Good", "", "G1", "Viên", 7, #1/1/2030#, 1, 2}))
        ' Each of rows two to six breaks one rule: no name, no unit, a negative quantity, a date
        ' that cannot be read, and a price that is not a number. The last row repeats the first
        ' one's name and lot, and only the repeat is marked Bad.
        Assert.Equal({"Good", "Bad", "Bad", "Bad", "Bad", "Bad", "Bad"},
                     w.DtsImport.Tables("tblImport").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("status"))).ToArray)
        Assert.Equal("1/7", w.lbTT.Text)
        ' The button stays disabled while any row is Bad.
        Assert.False(w.btnToData.Enabled)
        HeaderClick(w, "status")
        w.Close()
    End Sub

    <Fact>
    Public Sub AddQuantitiesFromExcelToStock()
        ' This drug starts with 10 in stock, base price 500 and sale price 800.
        FenvazaApp.Sql("INSERT INTO dsthuoc_kho (mathuoc,ten_hluong,nhom,donvi,soluong,handung,solo,dongia,giagoc) VALUES ('XQTY1','Xqty Gamma',0,'Viên',10,'2030-01-01','Q1',800,500)")
        Dim w = AddQuantities(Xlsx({"Tên", "SL", "HD", "Gốc", "Bán"}, {"Xqty Gamma", 30, "", "", 900}))
        w.btnToData.PerformClick()
        ' The quantities add up, 10 + 30 = 40. The empty base price cell leaves 500 as it was, and
        ' 900 replaces 800.
        Assert.Equal("40|500|900", FenvazaApp.Sql("SELECT CONCAT(soluong,'|',giagoc,'|',dongia) FROM dsthuoc_kho WHERE mathuoc='XQTY1'"))
        w.Close()
    End Sub

    <Fact>
    Public Sub QuantitiesMatchStockByNameToItsCode()
        ' Two stock rows share the name "Xmatch Twin" but have different units.
        FenvazaApp.Sql("INSERT INTO dsthuoc_kho (mathuoc,ten_hluong,nhom,donvi,soluong,handung) VALUES " &
                       "('XMT1','Xmatch One',0,'Viên',1,'2030-01-01'),('XTW1','Xmatch Twin',0,'Viên',1,'2030-01-01'),('XTW2','Xmatch Twin',0,'Hộp',1,'2030-01-01')")
        Dim w = AddQuantities(Xlsx({"Tên", "SL", "HD", "Gốc", "Bán"}, {"Xmatch One", 2, "", "", ""}, {"Xmatch Twin", 2, "", "", ""},
                                   {"Xmatch None", 2, "", "", ""}, {"Xmatch One", 0, "", "", ""}))
        Dim rows = w.DtsImport.Tables("tblImport2").Rows.Cast(Of DataRow).ToArray
        ' Names are matched to codes. For the twin the first code, XTW1, is taken and the row is
        ' marked "Đổi". An unknown name gets an empty code and a placeholder name. A quantity of 0
        ' makes even a known drug's row Bad.
        Assert.Equal({"XMT1", "XTW1", "", "XMT1"}, rows.Select(Function(r) CStr(r("mathuoc_them"))).ToArray)
        Assert.Equal({"Good", "Good", "Bad", "Bad"}, rows.Select(Function(r) CStr(r("status"))).ToArray)
        Assert.Equal("Đổi", rows(1)("thaydoi"))
        Assert.Equal("<Không có vật tư này trong kho>", rows(2)("ten_hluong_them"))
        HeaderClick(w, "status")
        HeaderClick(w, "thaydoi")
        w.Close()
    End Sub

    <Fact>
    Public Sub ImportDropsGroupRowsAndSavesTheDrugRows()
        FenvazaApp.Messages.Clear()
        Dim w = Import(Xlsx({"Tên", "TP", "Lô", "ĐV", "SL", "HD", "Gốc", "Bán"},
                            {"Xgroup Nhom", "", "", "", "", "", "", ""},
                            {"Xgroup Alpha", "", "A1", "Viên", 10, #5/31/2030#, 500, 800},
                            {"Xgroup Beta", "", "B1", "Viên", 20, #5/31/2030#, 500, 800}))
        ' The row holding only a name is a group row: it counts as good (3/3), but only the two
        ' drug rows are saved.
        Assert.Equal("3/3", w.lbTT.Text)
        w.btnToData.PerformClick()
        Assert.Equal("Xgroup Alpha:10;Xgroup Beta:20", FenvazaApp.Sql("SELECT GROUP_CONCAT(ten_hluong,':',soluong ORDER BY ten_hluong SEPARATOR ';') FROM dsthuoc_kho WHERE ten_hluong LIKE 'Xgroup%'"))
        Assert.Contains("Nhập dữ liệu từ file Excel vào hệ thống thành công!", FenvazaApp.Messages)
        w.Close()
    End Sub

    <Fact>
    Public Sub QuantitiesImportAfterTheBadRowsAreDeleted()
        FenvazaApp.Sql("INSERT INTO dsthuoc_kho (mathuoc,ten_hluong,nhom,donvi,soluong,handung) VALUES ('XBAD1','Xbad One',0,'Viên',1,'2030-01-01'),('XBAD2','Xbad Two',0,'Viên',1,'2030-01-01')")
        Dim w = AddQuantities(Xlsx({"Tên", "SL", "HD", "Gốc", "Bán"}, {"Xbad One", 2, "", "", ""}, {"Xbad None", 2, "", "", ""}, {"Xbad Two", 3, "", "", ""}))
        ' The unknown name is the one Bad row. Deleting bad rows and checking again leaves 2/2,
        ' and the stock then becomes 1 + 2 = 3 and 1 + 3 = 4.
        Assert.Equal("2/3", w.lbTT.Text)
        w.btnDelBad.PerformClick()
        w.btnCheck.PerformClick()
        Assert.Equal("2/2", w.lbTT.Text)
        w.btnToData.PerformClick()
        Assert.Equal("3,4", FenvazaApp.Sql("SELECT GROUP_CONCAT(soluong ORDER BY mathuoc) FROM dsthuoc_kho WHERE mathuoc LIKE 'XBAD%'"))
        w.Close()
    End Sub

    <Fact>
    Public Sub ExportStockCheckGridToExcel()
        FenvazaApp.Sql("INSERT INTO dsthuoc_kho (mathuoc,ten_hluong,nhom,donvi,soluong,handung,solo) VALUES ('XEXP1','Xexp Delta',0,'Hộp',3,'2030-01-01','E1')")
        app.Main.KiemKho.PerformClick()
        ' The window opens as an MDI child and is found by its type.
        Dim k = app.Main.MdiChildren.OfType(Of KiemKho).First
        k.ckSL.Checked = True
        k.txtDonvi.Text = "3"
        k.btnKiem1.PerformClick()
        k.bntExcel.PerformClick()
        ' The export is written as KiemTraSoLuong.xlsx in the Excels folder.
        Using wb As New XLWorkbook(Path.Combine(Dir, "Excels", "KiemTraSoLuong.xlsx"))
            Dim ws = wb.Worksheet(1)
            Assert.Equal(k.DV.Columns(2).HeaderText, ws.Cell(1, 3).GetString)
            ' The sheet holds a header row and then one row per grid row, so grid row i lies on
            ' sheet row i + 2, and grid column 2 is sheet column 3.
            Assert.Equal(k.DV.RowCount + 1, ws.LastRowUsed.RowNumber)
            Dim r = Enumerable.Range(0, k.DV.RowCount).First(Function(i) CStr(k.DV.Item(1, i).Value) = "XEXP1")
            Assert.Equal("Xexp Delta", ws.Cell(r + 2, 3).GetString)
        End Using
        k.Close()
    End Sub

    <Fact>
    Public Sub ExportBoxEndsByItselfThoughAnotherModalWindowIsActiveAsItsWorkEnds()
        Using grid As New Windows.Forms.DataGridView With {.AllowUserToAddRows = False}
            grid.Columns.Add("a", "A")
            grid.Rows.Add("x")
            Dim box As New Exporting(grid, "EndsUnderAMessage")
            ' Another modal window over the box (a timer's message, say) while the export ends; it is closed once
            ' the export has ended. Were the box left open, the stuck timer ends it and the test fails.
            AddHandler box.Shown, Sub()
                                      Using other As New Windows.Forms.Form, closer As New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                                          ' The extra modal window closes only once the export has
                                          ' set doneRun.
                                          AddHandler closer.Tick, Sub() If Exporting.doneRun Then other.Close()
                                          other.ShowDialog()
                                      End Using
                                  End Sub
            Dim ended = True
            ' After 5 s the stuck timer cancels the box and clears ended, so a box that never ends
            ' fails the test instead of hanging it.
            Using stuck As New Windows.Forms.Timer With {.Interval = 5000, .Enabled = True}
                AddHandler stuck.Tick, Sub()
                                           ended = False
                                           box.DialogResult = Windows.Forms.DialogResult.Cancel
                                       End Sub
                ' The Shown handler shows that doSaving displays the box; it is expected to return
                ' True once the export has ended.
                Assert.True(box.doSaving())
            End Using
            Assert.True(ended)
            Assert.True(File.Exists(Path.Combine(Dir, "Excels", "EndsUnderAMessage.xlsx")))
        End Using
    End Sub

    <Fact>
    Public Sub DrugDictionaryWithoutItsFileSaysSoAndCloses()
        ' This test needs the dictionary file to be absent from the output folder.
        Assert.False(File.Exists(Path.Combine(Dir, "medicine.dic")))
        FenvazaApp.Messages.Clear()
        app.Main.DuocDien.PerformClick()
        ' The window is expected to dispose itself after showing its message.
        Assert.True(FenvazaApp.Until(Function() app.Main.FDuocDien.IsDisposed))
        Assert.Contains(FenvazaApp.Messages, Function(m) m.StartsWith("File dữ liệu thuốc/biệt dược đã bị xóa"))
    End Sub

    <Fact>
    Public Sub DownloadNeedsItsTemplateAndOffersTheOnlineCounters()
        FenvazaApp.Messages.Clear()
        app.Main.TaiDuLieu_menu.PerformClick()
        Assert.Contains(FenvazaApp.Messages, Function(m) m.StartsWith("Thiếu file cần thiết"))
        ' The counter is saved with code 5 and hiden 1, and is expected to be offered in the list
        ' as its text followed by "(#5)".
        FenvazaApp.Sql("INSERT INTO dsquaythuoc (`order`,code,text,name,hiden) VALUES (9,5,'Quầy B','menuQuaythuoc9',1)")
        Try
            Using d As New DownloadOption
                d.Show()
                FenvazaApp.Pump()
                d.lstDownload.SetItemChecked(d.lstDownload.Items.IndexOf("Quầy B (#5)"), True)
                d.btnTaive.PerformClick()
            End Using
            ' accept and listx are shared fields, so the choice can still be read after the window
            ' is disposed.
            Assert.True(DownloadOption.accept)
            Assert.Equal({5}, DownloadOption.listx)
        Finally
            ' Finally removes the counter so it cannot show up in other tests that use the same
            ' database.
            FenvazaApp.Sql("DELETE FROM dsquaythuoc WHERE code=5")
        End Try
    End Sub

    ''' <summary>
    ''' The update stand-in lists a "$" file, a plain one, a present file without "$" and an offline
    ''' (~of) one. Its files are away while this runs, so no download ends well and update.exe is not
    ''' started (it would end this host, which has this folder's Fenvaza.exe loaded).
    ''' </summary>
    <Fact>
    Public Sub UpdateListsTheFilesOfThisKind()
        app.Main.Capnhat.PerformClick()
        Dim u = app.Main.FUpdate
        Assert.Contains("1.0.1.0", u.lbVersion.Text)
        Assert.True(u.LinkLabel2.Visible)
        Dim www = Path.GetFullPath(Path.Combine(Dir, "..", "..", "..", "..", "stubs", "HttpStandIn", "www", "update-server.example", "update"))
        ' A local ghichu.txt makes it the present file of the list.
        File.WriteAllText(Path.Combine(Dir, "ghichu.txt"), "old")
        Dim w As New Updating("1.0.1.0")
        For Each f In {"ghichu.txt_101", "huongdan.txt_101"}
            ' With these two files moved away, no download can succeed, so update.exe is never
            ' started.
            File.Move(Path.Combine(www, f), Path.Combine(www, f & ".away"))
        Next
        Try
            w.Show()
            ' list.txt appears once the window has built its list of files.
            Assert.True(FenvazaApp.Until(Function() File.Exists(Path.Combine(Dir, "list.txt"))))
        Finally
            For Each f In {"ghichu.txt_101", "huongdan.txt_101"}
                File.Move(Path.Combine(www, f & ".away"), Path.Combine(www, f))
            Next
        End Try
        ' The expected list holds the two names, joined by CRLF.
        Assert.Equal("ghichu.txt" & vbCrLf & "huongdan.txt", File.ReadAllText(Path.Combine(Dir, "list.txt")))
        w.Close()

        ' With every listed file here and none marked "$", nothing is to be downloaded: the window says so and ends.
        Dim list = Path.Combine(www, "downlist.txt"), text = File.ReadAllText(list)
        ' The "$" marks are removed, and a local huongdan.txt is written, so that every listed
        ' file is already here.
        File.WriteAllText(list, text.Replace("$", ""))
        File.WriteAllText(Path.Combine(Dir, "huongdan.txt"), "old")
        Try
            FenvazaApp.Messages.Clear()
            Dim none As New Updating("1.0.1.0")
            none.Show()
            ' With nothing to download, the window is expected to end by itself.
            Assert.True(FenvazaApp.Until(Function() none.IsDisposed))
        Finally
            File.WriteAllText(list, text)
        End Try
        Assert.Contains(FenvazaApp.Messages, Function(m) m.StartsWith("Cập nhật tự động thất bại"))
        ' The first update window, still open, now shows LinkLabel1.
        Assert.True(u.LinkLabel1.Visible)
        u.Close()
        ' Removes what the runs may leave behind: the list, the two local copies and the two "__"
        ' names.
        For Each f In {Path.Combine(Dir, "list.txt"), Path.Combine(Dir, "ghichu.txt"), Path.Combine(Dir, "huongdan.txt"), "ghichu.txt__", "huongdan.txt__"}
            File.Delete(f)
        Next
    End Sub
End Class
