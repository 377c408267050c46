Imports System.Windows.Forms
Imports Fenvaza

''' <summary>
''' The stock jobs from the menus on MariaDB: intake (frmNhapKho), stock check, stock totals, intake
''' statistics, edit history and stock look-up, with data entered through the intake window.
''' </summary>
<Collection("Fenvaza")>
Public Class StockTests
    Private ReadOnly app As FenvazaApp

    Public Sub New(ByVal app As FenvazaApp)
        Me.app = app
        ' The stock notice (NurseWarning) is the user's to switch off; it would wait for a click.
        NurseWarning.nowarning = True
        ' Both flags are reset for every test, since xUnit builds a new instance per test and
        ' IntakeAddSavesWhileStockWarningShows changes them.
        NurseWarning.command_to_close = True
        FenvazaApp.Answer = True
        ' Cleared so the Contains checks on Messages see only this test's notices.
        FenvazaApp.Messages.Clear()
        ' The update reminder asks for a newer version 5 s after a log-in; it is let do so first.
        Dim remind As frmRemindUpdate = Global.Fenvaza.My.MyProject.Forms.frmRemindUpdate
        ' Waits up to 10 s for the reminder's timer to stop before any window is driven.
        FenvazaApp.Until(Function() Not remind.Timer1.Enabled, 10000)
    End Sub

    ''' <summary>Acts once on the program's own prompt of type T when it shows.</summary>
    Private Shared Sub OnShown(Of T As Form)(ByVal act As Action(Of T))
        ' A Windows Forms timer ticks on the UI thread, also inside the message loop of a modal
        ' prompt, so it can act on a prompt that blocks the click which opened it; every 50 ms it
        ' looks again.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                ' The timer stops before act runs, so act happens once even if it
                                ' takes longer than an interval; Visible skips a prompt created
                                ' but not yet shown.
                                If f IsNot Nothing AndAlso f.Visible Then tm.Stop() : act(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Opens a window from its menu entry and gives it once it is shown.</summary>
    Private Shared Function Mo(Of T As Form)(ByVal menu As ToolStripMenuItem) As T
        menu.PerformClick()
        ' Pump lets the click's window load; First throws if no window of type T opened.
        FenvazaApp.Pump()
        Return Application.OpenForms.OfType(Of T).First
    End Function

    Private Function Kho() As frmNhapKho
        Dim k As frmNhapKho = Mo(Of frmNhapKho)(app.Main.NhapThuocVatTu)
        ' The window counts as ready once its view exists and Timer2 has stopped.
        Assert.True(FenvazaApp.Until(Function() k.dtViewKho IsNot Nothing AndAlso Not k.Timer2.Enabled))
        Return k
    End Function

    ''' <summary>Adds a drug through the Add tab of the intake window.</summary>
    Private Function Them(ByVal ma As String, ByVal handung As String, ByVal sl As String, Optional ByVal madon As String = "", Optional ByVal gia As String = "1,000", Optional ByVal ten As String = Nothing) As frmNhapKho
        Dim k As frmNhapKho = Kho()
        MoNhom(k, "0", k.tabThem)
        ' TaoMaThuoc runs on the name before the test writes its own code over the generated one.
        k.newTen_hluong.Text = If(ten, "Thuốc " & ma) : k.TaoMaThuoc()
        k.newMathuoc.Text = ma : k.newHandung.Text = handung : k.newSolo.Text = "L1" : k.newDonvi.Text = "Vien"
        ' Prices carry a comma thousands separator, as the form shows them.
        k.newGiagoc.Text = gia : k.newDongia.Text = "1,500" : k.newSoluong.Text = sl
        k.txtMadonnhap.Text = madon
        k.cmdNewThuoc.PerformClick()
        FenvazaApp.Pump()
        Return k
    End Function

    Private Shared Function Sql(ByVal text As String) As String
        Return Convert.ToString(FenvazaApp.Sql(text))
    End Function

    ''' <summary>Shows a group's codes as a click on its node does, with the given tab of actions.</summary>
    Private Shared Sub MoNhom(ByVal k As frmNhapKho, ByVal nhom As String, ByVal tab As TabPage)
        ' Clearing the node first makes the selection change even when the same group is already
        ' selected, so the group's codes are loaded again.
        k.treeNhomThuoc.SelectedNode = Nothing
        k.treeNhomThuoc.SelectedNode = k.treeNhomThuoc.Nodes(nhom)
        k.TbControl.SelectedTab = tab
        ' The quick-search list back at its top: Mono hangs when Loading's thread scrolls it.
        If k.ListBox1.Items.Count > 0 Then k.ListBox1.SelectedIndex = 0
    End Sub

    Private Shared Sub Chon(ByVal k As frmNhapKho, ByVal ma As String, Optional ByVal tab As TabPage = Nothing)
        ' The group is read from the database, so the code's own node is opened; without a tab,
        ' the edit tab is used.
        MoNhom(k, Sql("SELECT nhom FROM dsthuoc_kho WHERE mathuoc='" & ma & "'"), If(tab, k.tabSua))
        ' Sorted afresh, so the bound boxes show the row as it now stands (Mono refreshes them on a reset).
        k.dtViewKho.Sort = "" : k.dtViewKho.Sort = "mathuoc"
        ' After the sort, Find gives the row index of the code in "mathuoc", and Position moves
        ' the bound edit boxes to that row.
        k.BindingContext(k.dtViewKho).Position = k.dtViewKho.Find(ma)
    End Sub

    Private Shared Sub Sua(ByVal k As frmNhapKho, ByVal ma As String, ByVal sl As String)
        Chon(k, ma)
        k.txtSoluong.Text = sl
        k.cmdUpdate.PerformClick()
    End Sub

    Private Shared Function Cot(ByVal g As DataGridView, ByVal col As String) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(col).Value)).ToList
    End Function

    <Fact>
    Public Sub IntakeAddsEditsAndDeletesWithLogRows()
        ' Added with the order code DN01, which ends up in thongtin after a "~".
        Dim k As frmNhapKho = Them("PARA1", "31/12/2099", "100", "DN01")
        Assert.Equal("100", Sql("SELECT soluong FROM dsthuoc_kho WHERE mathuoc='PARA1'"))
        Assert.EndsWith("~DN01", Sql("SELECT thongtin FROM dsthuoc_kho WHERE mathuoc='PARA1'"))

        Chon(k, "PARA1")
        k.txtSoluong.Text = "130" : k.txtDongia.Text = "1,700"
        k.cmdUpdate.PerformClick()
        Assert.Equal("130", Sql("SELECT soluong FROM dsthuoc_kho WHERE mathuoc='PARA1'"))
        ' A method 1 row logs the price change from Them's 1,500 to 1,700.
        Assert.Equal("1,500>1,700", Sql("SELECT CONCAT(old_value,'>',new_value) FROM writelog WHERE code='PARA1' AND method=1"))
        ' A method 3 row logs the quantity change as a difference: 130 - 100 = 30.
        Assert.Equal("30", Sql("SELECT new_value FROM writelog WHERE code='PARA1' AND method=3"))

        ' A drug is deleted only once its quantity is 0.
        Chon(k, "PARA1", k.tabXoa)
        k.cmdXoa.PerformClick()
        Assert.Contains("Phải chỉnh số lượng về 0 trước khi xóa!", FenvazaApp.Messages)
        Sua(k, "PARA1", "0")
        Chon(k, "PARA1", k.tabXoa)
        k.cmdXoa.PerformClick()
        Assert.Equal("0", Sql("SELECT COUNT(*) FROM dsthuoc_kho WHERE mathuoc='PARA1'"))
        ' The deletion leaves one method 0 log row.
        Assert.Equal("1", Sql("SELECT COUNT(*) FROM writelog WHERE code='PARA1' AND method=0"))
    End Sub

    <Fact>
    Public Sub IntakeAddSavesWhileStockWarningShows()
        ' SW1's expiry date, 9 days before today, is meant to raise the stock warning once
        ' warnings are allowed.
        FenvazaApp.Sql("INSERT INTO dsthuoc_kho (mathuoc,nhom,soluong,handung,doc) VALUES ('SW1',0,20,CURDATE()-INTERVAL 9 DAY,10)")
        Try
            NurseWarning.nowarning = False
            windownWarning.idle_waring = False
            ' A 500 ms interval makes the check run soon after warnings are switched on.
            app.Main.Timer3.Interval = 500
            Assert.True(FenvazaApp.Until(Function() windownWarning.form_on, 10000))
            Them("SW2", "31/12/2099", "10")
            Assert.Equal("10", Sql("SELECT soluong FROM dsthuoc_kho WHERE mathuoc='SW2'"))
            ' the add closes the warning, and the check's thread, which waited for that, goes on
            Assert.True(FenvazaApp.Until(Function() windownWarning.idle_waring AndAlso Not windownWarning.form_on, 5000))
        Finally
            NurseWarning.nowarning = True
            NurseWarning.command_to_close = True
            ' The "_" wildcard matches one character, so both SW1 and SW2 go.
            FenvazaApp.Sql("DELETE FROM dsthuoc_kho WHERE mathuoc LIKE 'SW_'")
        End Try
    End Sub

    <Fact>
    Public Sub IntakeGroupsMoveDeleteAllAndFilterLists()
        Dim k As frmNhapKho = Them("VITC1", "31/12/2099", "20", "DN07")
        Them("VITB1", "31/12/2099", "0")
        ' Set before the click, because the group-name prompt blocks ThemNhom's click until it
        ' closes.
        OnShown(Of frmMenuNhom)(Sub(f)
                                    f.TextBox1.Text = "Vitamin"
                                    f.cmdXacNhan.PerformClick()
                                End Sub)
        k.ThemNhom.PerformClick()
        ' The new group's key is read back by its name for the move and the filters.
        Dim nhom As String = Sql("SELECT manhom FROM dsnhomthuoc WHERE tennhom='Vitamin'")
        Assert.Equal("Thêm nhóm mới", Sql("SELECT name FROM writelog WHERE method=2 AND new_value='Vitamin'"))

        ' Move both ticked codes into the new group (its worker thread ends with a notice).
        MoNhom(k, "0", k.tabChuyen)
        For Each r As DataGridViewRow In k.dgvDSthuoc.Rows
            ' Only the two VIT codes are ticked, so other codes in group 0 stay put.
            r.Cells("chon").Value = r.Cells("mathuoc").Value.ToString.StartsWith("VIT")
        Next
        k.cmbNhom2.SelectedValue = nhom
        k.btnMoveAll.PerformClick()
        ' Waits for the move thread's flag to clear and for both codes to be in the new group.
        Assert.True(FenvazaApp.Until(Function() Not k.runChuyen AndAlso Sql("SELECT COUNT(*) FROM dsthuoc_kho WHERE nhom=" & nhom) = "2"))

        ' The filter tab lists the import date and order code of the group's codes; with no group
        ' chosen before it, the list tab comes back with its own filter.
        MoNhom(k, nhom, k.tabSua)
        ' The list filter is kept to check that the filter tab hands it back unchanged.
        Dim filter0 As String = k.dtViewKho.RowFilter
        k.treeNhomThuoc.SelectedNode = Nothing
        ' With no node selected, tab 1 fills ListDonNhap and ListNgaynhap in Connecting.dtSet.
        k.TabControl1.SelectedIndex = 1
        ' By column index: order code 1 and group 3 in ListDonNhap, date 0 and group 2 in
        ' ListNgaynhap.
        Assert.Contains(Bang("ListDonNhap"), Function(r) r(1).ToString = "DN07" AndAlso r(3).ToString = nhom)
        Assert.Contains(Bang("ListNgaynhap"), Function(r) CDate(r(0)) = Date.Today AndAlso r(2).ToString = nhom)
        k.TabControl1.SelectedIndex = 0
        Assert.Equal(filter0, k.dtViewKho.RowFilter)

        ' A rename after the move's statements is logged.
        MoNhom(k, nhom, k.tabSua)
        OnShown(Of frmMenuNhom)(Sub(f)
                                    f.TextBox1.Text = "Vitamin A"
                                    f.cmdXacNhan.PerformClick()
                                End Sub)
        k.DoiTenNhom.PerformClick()
        Assert.Equal("Vitamin>Vitamin A", Sql("SELECT CONCAT(old_value,'>',new_value) FROM writelog WHERE name='Đổi tên nhóm'"))

        ' Delete all ticked, after the password.
        MoNhom(k, nhom, k.tabXoa)
        ' btnDelAllon is clicked before the ticks are set and before btnDelAll.
        k.btnDelAllon.PerformClick()
        For Each r As DataGridViewRow In k.dgvDSthuoc.Rows
            r.Cells("chon").Value = True
        Next
        ' The password prompt gets the admin password the start tests log in with.
        OnShown(Of CheckPass)(Sub(f)
                                  f.txtPass.Text = "abc123"
                                  f.btnOK.PerformClick()
                              End Sub)
        k.btnDelAll.PerformClick()
        Assert.True(FenvazaApp.Until(Function() Not k.runXoa AndAlso Sql("SELECT COUNT(*) FROM dsthuoc_kho WHERE nhom=" & nhom) = "0"))
        ' Each deleted code gets its own method 0 log row, two here.
        Assert.Equal("2", Sql("SELECT COUNT(*) FROM writelog WHERE method=0 AND code LIKE 'VIT%'"))
    End Sub

    Private Shared Function Bang(ByVal table As String) As IEnumerable(Of DataRow)
        Return Connecting.dtSet.Tables(table).Rows.Cast(Of DataRow)
    End Function

    <Fact>
    Public Sub IntakeChecksDatesPricesQuantityAndDuplicateCode()
        Them("EXP1", "01/01/2001", "5")
        Assert.Contains("Thuốc nhập vào phải còn hạn", FenvazaApp.Messages)
        ' Dashes and month 13 make the date unreadable as day/month/year.
        Them("BAD1", "31-13-2099", "5")
        Assert.Contains("Hạn dùng có định dạng không đúng. Phải là dạng ngày/tháng/năm", FenvazaApp.Messages)
        Assert.Equal("0", Sql("SELECT COUNT(*) FROM dsthuoc_kho WHERE mathuoc IN ('EXP1','BAD1')"))

        ' Non-numeric price and quantity are taken as 0; a code in use gets the next free suffix.
        Them("DUP", "31/12/2099", "5")
        ' DUP is taken, so the code becomes DUP0; "abc" and "x" turn into 0, and the name picks
        ' out this row.
        Them("DUP", "31/12/2099", "x", gia:="abc", ten:="Dup two")
        Assert.Equal("DUP0|0|0", Sql("SELECT CONCAT(mathuoc,'|',giagoc,'|',soluong) FROM dsthuoc_kho WHERE ten_hluong='Dup two'"))
    End Sub

    <Fact>
    Public Sub SaveRefusedWhenAnotherUserChangedTheQuantity()
        Dim k As frmNhapKho = Them("SHR1", "31/12/2099", "10")
        Chon(k, "SHR1")
        ' The database changes behind the open window, which still holds 10.
        FenvazaApp.Sql("UPDATE dsthuoc_kho SET soluong=7 WHERE mathuoc='SHR1'")
        k.txtSoluong.Text = "12"
        k.cmdUpdate.PerformClick()
        Assert.Contains(FenvazaApp.Messages, Function(m) m.Contains("Có người dùng khác đã sửa số lượng trên mã thuốc/vật tư này"))
        Assert.Equal("7", Sql("SELECT soluong FROM dsthuoc_kho WHERE mathuoc='SHR1'"))
        ' The refused save leaves the database at 7 and writes no log row.
        Assert.Equal("0", Sql("SELECT COUNT(*) FROM writelog WHERE code='SHR1'"))
    End Sub

    <Fact>
    Public Sub StockCheckListsEachCheckItsOwnCodes()
        Them("KKLOW", "31/12/2099", "3")
        Them("KKOUT", "31/12/2099", "0")
        ' Expires in 10 days with 50 in stock, so it is neither low nor out.
        Them("KKEXP", Format(Date.Today.AddDays(10), "dd/MM/yyyy"), "50")
        Dim f As KiemKho = Mo(Of KiemKho)(app.Main.KiemKho)
        ' ckCB and ckHet make the first check list low and out-of-stock codes.
        f.ckCB.Checked = True : f.ckHet.Checked = True
        f.btnKiem1.PerformClick()
        Dim sl As List(Of String) = Cot(f.DV, "mathuoc")
        Assert.Contains("KKLOW", sl) : Assert.Contains("KKOUT", sl) : Assert.DoesNotContain("KKEXP", sl)
        f.TabControl1.SelectedTab = f.TabPage2
        ' A 30-day window takes in KKEXP's 10-day expiry.
        f.txtNgay2.Text = "30"
        f.btnKiem2.PerformClick()
        Dim hd As List(Of String) = Cot(f.DV, "mathuoc")
        Assert.Contains("KKEXP", hd) : Assert.DoesNotContain("KKLOW", hd)
        ' The label's count is the grid's row count.
        Assert.Equal("Tổng số " & hd.Count & " mặt hàng", f.lbTotal.Text)
        ' Wrong entries (cost above price) leave out deleted codes.
        FenvazaApp.Sql("INSERT INTO dsthuoc_kho (mathuoc,nhom,soluong,handung,giagoc,dongia,del) VALUES ('KKSAI',0,5,'2099-12-31',2000,1000,NULL),('KKDEL',0,0,'2099-12-31',2000,1000,1)")
        f.TabControl1.SelectedTab = f.TabPage4
        f.btnKiem4.PerformClick()
        Dim sai As List(Of String) = Cot(f.DV, "mathuoc")
        Assert.Contains("KKSAI", sai) : Assert.DoesNotContain("KKDEL", sai)
        f.Close()
    End Sub

    <Fact>
    Public Sub StockTotalsByGroupAndTheirReport()
        Them("TKA", "31/12/2099", "4")
        Dim f As TongKho = Mo(Of TongKho)(app.Main.TongKho)
        ' The totals fill in after the window opens, so the test waits for them.
        Assert.True(FenvazaApp.Until(Function() f.txtVON.Text <> ""))
        ' Only rows with del NULL are summed, shown in "N0" format with " đ".
        Assert.Equal(Format(CLng(Sql("SELECT SUM(giagoc*soluong) FROM dsthuoc_kho WHERE del IS NULL")), "N0") & " đ", f.txtVON.Text)
        Assert.Equal(Format(CLng(Sql("SELECT SUM(dongia*soluong) FROM dsthuoc_kho WHERE del IS NULL")), "N0") & " đ", f.txtBAN.Text)
        Assert.Contains("zzChưa phân nhóm", Cot(f.DGV, "nhomthuoc"))
        f.Button1.PerformClick()
        ' Button1 opens ViewTongKho; the test waits for its table and then for the report's data
        ' source.
        Assert.True(FenvazaApp.Until(Function() Connecting.dtSet.Tables("ViewTongKho") IsNot Nothing))
        Dim v As ViewTongKho = Application.OpenForms.OfType(Of ViewTongKho).First
        Assert.True(FenvazaApp.Until(Function() v.ReportViewer1.LocalReport.DataSources.Count = 1))
        ' The report holds one row per code not deleted.
        Assert.Equal(Sql("SELECT COUNT(*) FROM dsthuoc_kho WHERE del IS NULL"), Connecting.dtSet.Tables("ViewTongKho").Rows.Count.ToString)
        v.Close() : f.Close()
    End Sub

    <Fact>
    Public Sub IntakeStatisticsAndOpeningQuantityChange()
        Dim k As frmNhapKho = Them("TKN1", "31/12/2099", "40", "DN9")
        ' Raising the quantity from 40 to 45 is what tableTKThem later shows as slthem 5.
        Sua(k, "TKN1", "45")
        Dim f As ThongKeNhapKho = Mo(Of ThongKeNhapKho)(app.Main.ThongKeNhapKhomenu)
        f.btnMoiNhap.PerformClick()
        ' The same index i picks the grid row here and is passed to ChangeSLN.
        Dim i As Integer = Cot(f.DGV1, "mathuoc").IndexOf("TKN1")
        Assert.Equal("40", f.DGV1.Rows(i).Cells("slnhap").Value.ToString)
        Assert.Contains("DN9", f.cmbMadon.Items.Cast(Of Object).Select(Function(o) o.ToString))
        f.btnThemSL.PerformClick()
        Assert.Contains(ThongKeNhapKho.tableTKThem.Rows.Cast(Of DataRow), Function(r) r("mathuoc").ToString = "TKN1" AndAlso CInt(r("slthem")) = 5)

        ' The opening quantity 40 made 50 moves the stock by the difference: 45 - 40 + 50.
        Dim c As New ChangeSLN(f.DGV1.Rows(i), i)
        c.txtSL.Text = "50"
        c.Button1.PerformClick()
        Assert.Equal("55", Sql("SELECT soluong FROM dsthuoc_kho WHERE mathuoc='TKN1'"))
        Assert.Equal("40>50", Sql("SELECT CONCAT(old_value,'>',new_value) FROM writelog WHERE code='TKN1' AND field_name='Số lượng nhập đầu kỳ'"))
        ' Besides the database and the log, the grid row itself now shows 50.
        Assert.Equal("50", f.DGV1.Rows(i).Cells("slnhap").Value.ToString)
        f.Close()
    End Sub

    <Fact>
    Public Sub EditHistoryShowsEditDeleteAndGroupRows()
        Dim k As frmNhapKho = Them("LSE1", "31/12/2099", "10")
        Chon(k, "LSE1")
        ' Cost and quantity change in one save, the quantity to 0 so the delete below goes
        ' through.
        k.txtGiagoc.Text = "1,200" : k.txtSoluong.Text = "0"
        k.cmdUpdate.PerformClick()
        Chon(k, "LSE1", k.tabXoa)
        k.cmdXoa.PerformClick()
        Dim f As LichSuEdit = Mo(Of LichSuEdit)(app.Main.LichSuSuaKho)
        ' DGVe becomes enabled once the history has loaded.
        Assert.True(FenvazaApp.Until(Function() f.DGVe.Enabled))
        ' The price change is listed; the quantity change (method 3) goes to the intake statistics.
        Assert.Contains(Bang("LichSuEdit"), Function(r) r("code").ToString = "LSE1" AndAlso r("new_value").ToString = "1,200")
        Assert.DoesNotContain(Bang("LichSuEdit"), Function(r) r("code").ToString = "LSE1" AndAlso r("field_name").ToString <> "Giá gốc")
        f.TabControl1.SelectedIndex = 1
        Assert.Contains(Bang("LichSuDel"), Function(r) r("code").ToString = "LSE1")
        f.txtMa.Text = "LSE1"
        ' Typing the code filters the deletion grid to LSE1's single row.
        Assert.Equal(1, f.DGVx.RowCount)
        ' The group row is inserted after the window loaded; selecting tab 2 is expected to read
        ' it.
        FenvazaApp.Sql("INSERT INTO writelog(date_change,name,new_value,method,user_do,db) VALUES (NOW(),'Thêm nhóm mới','Nhóm LS',2,'admin',0)")
        f.TabControl1.SelectedIndex = 2
        Assert.Contains(Bang("LichSuNhom"), Function(r) r("new_value").ToString = "Nhóm LS")
        f.Close()
    End Sub

    <Fact>
    Public Sub StockLookUpFindsInStockOrAllAndShowsSales()
        Them("TRA1", "31/12/2099", "8")
        Them("TRA2", "31/12/2099", "0")
        ' A finished sale of 2 units of TRA1, for the sales grid below.
        FenvazaApp.Sql("INSERT INTO dsthuoc_ban(ngayban,mathuoc,slban,thanhtien_thuc,nguoiban,done) VALUES (NOW(),'TRA1',2,3000,'admin',1)")
        Dim f As TracuuVT = Mo(Of TracuuVT)(app.Main.TraVatTu)
        f.txtTim.Text = "tra"
        f.btnTim.PerformClick()
        ' Lower-case "tra" still finds the codes; without chkAll only TRA1, which is in stock, is
        ' listed.
        Assert.Equal({"TRA1"}, Cot(f.DGV, "mathuoc"))
        f.chkAll.Checked = True
        f.btnTim.PerformClick()
        Assert.Equal({"TRA1", "TRA2"}, Cot(f.DGV, "mathuoc"))
        ' A click on the first row's cell.
        GetType(TracuuVT).GetMethod("DGV_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.DGV, New DataGridViewCellEventArgs(0, 0)})
        ' The click fills DGVls with the row's sales: the single sale of 2.
        Assert.Equal({"2"}, Cot(f.DGVls, "slban"))
        f.Close()
    End Sub
End Class
