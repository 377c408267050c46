Imports Fenvaza
Imports System.Windows.Forms
Imports System.Reflection

''' <summary>
''' The sales jobs through their windows, on the test database: retail sale (frmBanLe), customers
''' (DsKhachHang), sales history (LichSuBan), sales report (BCDoanhSo), prescriptions (DonThuoc);
''' then the rules they rest on. Stock is put in with SQL; T3 is expired, T4 sold out.
''' </summary>
<Collection("Fenvaza")>
Public Class SalesTests
    Private ReadOnly app As FenvazaApp

    Public Sub New(ByVal app As FenvazaApp)
        Me.app = app
        ' As the stock warning's own "no more warnings" box does; the update reminder's first check is waited out.
        NurseWarning.nowarning = True
        FenvazaApp.Until(Function() Not Global.Fenvaza.My.MyProject.Forms.frmRemindUpdate.Timer1.Enabled)
        ' The fixture and its static fields live across the whole collection, so Answer goes back
        ' to Yes and Messages is emptied; each test then sees only its own dialogs' texts.
        FenvazaApp.Answer = True
        FenvazaApp.Messages.Clear()
        ' Every test starts from this stock, and the totals asserted below are worked from it: T1
        ' is 100 at 1000 and T2 is 5 at 2000.
        FenvazaApp.Sql("DELETE FROM dsthuoc_ban; DELETE FROM dsthuoc_kho; INSERT INTO dsthuoc_kho (mathuoc, ten_hluong, donvi, soluong, handung, solo, dongia, giagoc) VALUES " &
            "('T1','Paracetamol 500mg','vien',100,'2030-01-01','L1',1000,600),('T2','Vitamin C 1g','vien',5,'2030-01-01','L2',2000,1500)," &
            "('T3','Amoxicillin 250mg','vien',50,'2020-01-01','L3',3000,2000),('T4','Berberin 100mg','vien',0,'2030-01-01','L4',500,300)")
    End Sub

    Private Shared Function Q(ByVal sql As String) As String
        Return Convert.ToString(FenvazaApp.Sql(sql))
    End Function

    ''' <summary>Calls a control's protected On... method, as a click, a right click or focus leaving does.</summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal args As EventArgs)
        ' GetMethod with NonPublic and Instance also finds protected On... methods declared on the
        ' control's base classes. The pump afterwards lets the handlers' follow-on messages run.
        target.GetType.GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
        FenvazaApp.Pump(300)
    End Sub

    Private Function OpenBanLe() As frmBanLe
        ' The 2.5 s pump waits for the window's load. btnTrade is clicked here to start a sale and
        ' clicked again in Finish to end it.
        app.Main.BanLe.PerformClick()
        FenvazaApp.Pump(2500)
        Dim f = app.Main.FBanLe
        f.btnTrade.PerformClick()
        FenvazaApp.Pump(200)
        Return f
    End Function

    ''' <summary>
    ''' Adds a line by name search unless rdbMa is checked, in which case it searches by code. A
    ''' refused line shows a dialog, and the fixture's answerer records that dialog's text in
    ''' Messages.
    ''' </summary>
    Private Shared Sub Add(ByVal f As frmBanLe, ByVal search As String, ByVal qty As String)
        f.txtNhapThuoc.Text = search
        FenvazaApp.Pump(100)
        f.lstTimKiem.SelectedIndex = 0
        f.txtSoluong.Text = qty
        f.cmdNhap.PerformClick()
        FenvazaApp.Pump(200)
    End Sub

    Private Shared Sub Finish(ByVal f As frmBanLe)
        f.btnTrade.PerformClick()
        FenvazaApp.Pump(1500)
    End Sub

    Private Shared Function Sold() As String
        ' CONCAT_WS skips NULLs together with their separators, so a result such as "T1,3,3000,,"
        ' means ghichu and nguoimua were stored as empty text, not NULL.
        Return Q("SELECT GROUP_CONCAT(CONCAT_WS(',',mathuoc,slban,thanhtien_thuc,ghichu,nguoimua) ORDER BY stt SEPARATOR ';') FROM dsthuoc_ban")
    End Function

    <Fact>
    Public Sub RetailSaleSavesTheLinesLowersStockAndListsTheDay()
        ' An earlier day's finished line gives TimKhachHang a buyer to offer. It appears first in
        ' Sold as T1,1,0 because no thanhtien_thuc is given.
        FenvazaApp.Sql("INSERT INTO dsthuoc_ban (ngayban, mathuoc, slban, ghichu, nguoiban, nguoimua, done) VALUES ('2024-01-01','T1',1,'','admin','Tran Thi Binh',1)")
        Dim f = OpenBanLe()
        Add(f, "Para", "3")
        f.rdbMa.Checked = True
        Add(f, "T2", "2")
        f.txtGiamgia.Text = "1500"
        f.cmdGiamgia.PerformClick()
        Assert.Equal("5,500 đ", f.lbTongTien.Text)
        f.btnKhachHang.PerformClick()
        FenvazaApp.Pump(300)
        Dim buyers = System.Windows.Forms.Application.OpenForms.OfType(Of TimKhachHang).Single
        buyers.changeList.SelectedIndex = 0
        buyers.Button1.PerformClick()
        FenvazaApp.Pump(300)
        Finish(f)
        Assert.Equal("T1,1,0,,Tran Thi Binh;T1,3,1500,Giảm 1500 đ,Tran Thi Binh;T2,2,4000,,Tran Thi Binh", Sold())
        ' Stock falls by what was sold: 100 - 3 = 97 and 5 - 2 = 3.
        Assert.Equal("97,3", Q("SELECT GROUP_CONCAT(soluong ORDER BY mathuoc) FROM dsthuoc_kho WHERE mathuoc IN ('T1','T2')"))
        Assert.False(app.Main.IsDisposed)
        ' The grid then shows this sale's two lines; the 2024 line is not among them.
        Assert.Equal(2, f.DGV.RowCount)
        Assert.Equal("0", f.lbTongTien.Text)
        f.rdbMa.Checked = False
        f.Close()
    End Sub

    <Fact>
    Public Sub CustomersListTheirPurchasesAndInvoiceTotal()
        FenvazaApp.Sql("INSERT INTO dsthuoc_ban (ngayban, mathuoc, slban, hoadonID, thanhtien_thuc, nguoiban, nguoimua, done) VALUES " &
            "(NOW(),'T1',2,'HD.A',2000,'admin','An',1),(NOW(),'T2',1,'HD.A',2000,'admin','An',1),(NOW(),'T1',5,'HD.B',5000,'admin','Binh',1)")
        app.Main.DanhSachKhanhHang.PerformClick()
        FenvazaApp.Pump(1000)
        Dim f = System.Windows.Forms.Application.OpenForms.OfType(Of DsKhachHang).Single
        Assert.Equal({"An", "Binh"}, f.khachList.Items.Cast(Of DataRowView).Select(Function(r) r("nguoimua").ToString))
        f.khachList.SelectedIndex = 0
        Raise(f.khachList, "OnClick", EventArgs.Empty)
        Assert.Equal(2, f.GroupByGrid1.RowCount)
        Raise(f.GroupByGrid1, "OnCellContentClick", New DataGridViewCellEventArgs(f.GroupByGrid1.Columns("hoadonID").Index, 0))
        Assert.Equal("4,000 đ", Global.Fenvaza.My.MyProject.Forms.TongtienHD.TextBox3.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SalesHistoryByDateAndUserWithInvoiceTotals()
        ' Only today's lines show by default: three lines across the two invoices HD.A and HD.B.
        ' HD.C, from two days ago, appears once the range is widened.
        FenvazaApp.Sql("INSERT INTO dsthuoc_ban (ngayban, mathuoc, slban, hoadonID, thanhtien_thuc, nguoiban, done) VALUES " &
            "(NOW(),'T1',2,'HD.A',2000,'admin',1),(NOW(),'T2',1,'HD.A',2000,'admin',1),(NOW(),'T1',5,'HD.B',5000,'ban2',1),(NOW() - INTERVAL 2 DAY,'T1',1,'HD.C',1000,'admin',1)")
        app.Main.LichSuBanHang.PerformClick()
        FenvazaApp.Pump(2000)
        Dim f = System.Windows.Forms.Application.OpenForms.OfType(Of LichSuBan).Single
        Assert.Equal(3, f.DGV.RowCount)
        Assert.Equal("(Có 2 đơn bán) ", f.Label9.Text)
        Assert.Equal("120", Q("SELECT CHARACTER_MAXIMUM_LENGTH FROM information_schema.columns WHERE table_schema=DATABASE() AND table_name='dsthuoc_ban' AND column_name='ghichu'"))
        ' The combo is focused first, as a user's pick would leave it; picking ban2 keeps only the
        ' one HD.B line.
        f.cmbUser.Focus()
        f.cmbUser.SelectedItem = "ban2"
        FenvazaApp.Pump(500)
        Assert.Equal(1, f.DGV.RowCount)
        f.dpickerFrom.Value = Now.AddDays(-3)
        f.cmbUser.Focus()
        ' Index 0 brings back every user; the CloseUp then applies the 3-day range, so HD.C joins
        ' for 4 rows.
        f.cmbUser.SelectedIndex = 0
        Raise(f.dpickerFrom, "OnCloseUp", EventArgs.Empty)
        Assert.Equal(4, f.DGV.RowCount)
        f.btnXemtheodon.PerformClick()
        FenvazaApp.Pump(300)
        Dim xem = Global.Fenvaza.My.MyProject.Forms.XemTheoDonLS
        ' The HD.A row is looked up by its id, not by its position in the grid.
        Dim hdA = xem.GroupByGridx1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("hoadonID").Value) = "HD.A").Index
        Raise(xem.GroupByGridx1, "OnCellContentClick", New DataGridViewCellEventArgs(xem.GroupByGridx1.Columns("hoadonID").Index, hdA))
        Assert.Equal("4,000 đ", Global.Fenvaza.My.MyProject.Forms.TongtienHD.TextBox3.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SalesReportListsTheLinesSoldInTheRange()
        ' HD.D has done 0 and HD.C is three days old, so today's report holds HD.A and HD.E: 12000
        ' + 6000 = 18,000.
        FenvazaApp.Sql("INSERT INTO dsthuoc_ban (ngayban, mathuoc, slban, hoadonID, thanhtien_thuc, nguoiban, done) VALUES " &
            "(NOW(),'T1',2,'HD.A',12000,'admin',1),(NOW() - INTERVAL 3 DAY,'T2',1,'HD.C',2000,'ban2',1),(NOW(),'T1',1,'HD.D',1000,'admin',0),(NOW(),'T2',3,'HD.E',6000,'ban2',1)")
        app.Main.BaoCaoDoanhSo.PerformClick()
        FenvazaApp.Pump(1000)
        Dim f = System.Windows.Forms.Application.OpenForms.OfType(Of BCDoanhSo).Single
        Assert.Equal(2, f.DGV.RowCount)
        Assert.Equal("Paracetamol 500mg|2|12,000|HD.A|admin", String.Join("|", {"ten_hluong", "slban", "thanhtien_thuc", "hoadonID", "nguoiban"}.Select(Function(c) f.DGV.Rows(0).Cells(c).FormattedValue)))
        Assert.Equal("Thành tiền", f.DGV.Columns("thanhtien_thuc").HeaderText)
        Assert.Equal("18,000 đ", f.txtBAN.Text)
        f.dpickerFrom.Value = Now.AddDays(-5)
        f.dpickerTo.Value = Now.AddDays(-1)
        f.btnXem.PerformClick()
        FenvazaApp.Pump(500)
        ' The range from 5 days ago to yesterday keeps only HD.C and its 2,000. Its date shows as
        ' dd/MM/yyyy followed by the time.
        Assert.Equal(1, f.DGV.RowCount)
        Assert.Equal("HD.C", f.DGV.Rows(0).Cells("hoadonID").Value)
        Assert.StartsWith(Now.AddDays(-3).ToString("dd/MM/yyyy "), CStr(f.DGV.Rows(0).Cells("ngayban").FormattedValue))
        Assert.Equal("2,000 đ", f.txtBAN.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub PrescriptionsCreateEditCopyAndDelete()
        ' A second counter (order 2) comes with its own table, donkesan1, holding one prescription
        ' to copy. Its drug TX is not in stock.
        FenvazaApp.Sql("DELETE FROM donkesan; DELETE FROM dsquaythuoc WHERE `order`=2; INSERT INTO dsquaythuoc VALUES (2,1,'Quầy thuốc số 2','menuQuaythuoc2',0,'','','');" &
            "DROP TABLE IF EXISTS donkesan1; CREATE TABLE donkesan1 LIKE donkesan; INSERT INTO donkesan1 (stt, tenbenh, dtuong, thuoc1, sluong1, thuoc2, sluong2) VALUES (1,'Ho (TE)',2,'T2','1','TX','1')")
        app.Main.DonThuoc.PerformClick()
        FenvazaApp.Pump(1000)
        Dim f = app.Main.FDonThuoc
        f.TabControl1.SelectedIndex = 2
        FenvazaApp.Pump(200)
        ' The new prescription starts as adult, so it is saved as "Cam cum (NL)" with dtuong 1.
        ' The boxes map to columns as vien0 to sluong1, lan0 to slan1, dvien0 to svien1, uong0 to
        ' cdung1 and dvi0 to sdung1.
        f.txtDonthuoc.Text = "Cam cum"
        f.btnThemdong.PerformClick()
        Raise(f.thuoc0, "OnClick", EventArgs.Empty)
        f.frmChange.changeList.SelectedValue = "T1"
        Raise(f.frmChange.changeList, "OnClick", EventArgs.Empty)
        f.vien0.Text = "2" : f.uong0.Text = "uong" : f.lan0.Text = "2" : f.dvien0.Text = "1" : f.dvi0.Text = "vien"
        f.btnThem.PerformClick()
        FenvazaApp.Pump(500)
        Assert.Equal("1,Cam cum (NL),1,T1,2,2,1,uong,vien", Q("SELECT CONCAT_WS(',',stt,tenbenh,dtuong,thuoc1,sluong1,slan1,svien1,cdung1,sdung1) FROM donkesan"))
        f.TabControl1.SelectedIndex = 1
        FenvazaApp.Pump(200)
        f.vien0.Text = "3"
        f.btnUpdate.PerformClick()
        FenvazaApp.Pump(500)
        Assert.Equal("3", Q("SELECT sluong1 FROM donkesan"))
        f.TabControl1.SelectedIndex = 3
        FenvazaApp.Pump(500)
        f.listDulieu.SelectedIndex = 1
        FenvazaApp.Pump(500)
        ' "1/2" means one of the copied prescription's two drugs (T2) is in stock and the other
        ' (TX) is not.
        Assert.Equal("1/2", f.DGV.Rows(0).Cells("phuhop").Value)
        f.DGV.Rows(0).Cells("tick").Value = True
        f.bntCopy.PerformClick()
        FenvazaApp.Pump(800)
        ' The ticked prescription is copied from the other counter's list and added after the
        ' existing one as stt 2.
        Assert.Equal("Cam cum (NL);Ho (TE)", Q("SELECT GROUP_CONCAT(tenbenh ORDER BY stt SEPARATOR ';') FROM donkesan"))
        f.DGV2.Rows(1).Cells("tick2").Value = True
        f.Button1.PerformClick()
        FenvazaApp.Pump(500)
        Assert.Equal("Cam cum (NL)", Q("SELECT GROUP_CONCAT(tenbenh) FROM donkesan"))
        f.TabControl1.SelectedIndex = 1
        FenvazaApp.Pump(200)
        f.btnXoa.PerformClick()
        FenvazaApp.Pump(500)
        Assert.Equal("0", Q("SELECT COUNT(*) FROM donkesan"))
        f.Close()
    End Sub

    <Fact>
    Public Sub PrescriptionEditKeepsAdultOrChildAndANewOneStartsOnAdult()
        FenvazaApp.Sql("DELETE FROM donkesan; INSERT INTO donkesan (stt, tenbenh, dtuong, thuoc1, sluong1) VALUES (1,'Dau dau (TE)',2,'T2','1'),(2,'Sot (NL)',1,'T1','2')")
        app.Main.DonThuoc.PerformClick()
        FenvazaApp.Pump(1000)
        Dim f = app.Main.FDonThuoc
        f.TabControl1.SelectedIndex = 1
        ' Saving each prescription unchanged must keep its (TE) or (NL) suffix and its dtuong as
        ' they were.
        For Each stt In {1, 2}
            f.cmbDonThuoc.SelectedValue = stt
            FenvazaApp.Pump(200)
            f.btnUpdate.PerformClick()
            FenvazaApp.Pump(500)
        Next
        Assert.Equal("Dau dau (TE),2;Sot (NL),1", Q("SELECT GROUP_CONCAT(CONCAT_WS(',',tenbenh,dtuong) ORDER BY stt SEPARATOR ';') FROM donkesan"))
        f.cmbDonThuoc.SelectedValue = 1
        ' The new-prescription tab starts on adult even right after a child prescription was
        ' selected.
        f.TabControl1.SelectedIndex = 2
        FenvazaApp.Pump(200)
        Assert.True(f.NL.Checked)
        f.Close()
    End Sub

    <Fact>
    Public Sub PrescriptionsOpenAgainAfterTheWindowIsClosed()
        FenvazaApp.Sql("DELETE FROM donkesan; INSERT INTO donkesan (stt, tenbenh, dtuong, thuoc1, sluong1) VALUES (1,'Ho (TE)',2,'T2','1'),(2,'Sot (NL)',1,'T1','2')")
        ' The second pass checks that closing the window does not leave a disposed form behind and
        ' that the list loads again.
        For i = 1 To 2
            app.Main.DonThuoc.PerformClick()
            FenvazaApp.Pump(1000)
            Dim f = app.Main.FDonThuoc
            Assert.False(f.IsDisposed)
            Assert.Equal(2, f.cmbDonThuoc.Items.Count)
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub DiscountsQuantityAndDrugChangesKeepTheTotal()
        Dim f = OpenBanLe()
        Add(f, "Para", "3")
        Add(f, "Vita", "2")
        f.txtGiamgia.Text = "8000"
        f.cmdGiamgia.PerformClick()
        ' 8000 is more than the 7000 owed, so it is refused with this message and nothing changes.
        Assert.Contains("Không thể giảm giá quá số tiền phải trả", FenvazaApp.Messages)
        ' 4000 off 3000 + 4000: the first line takes 3000, the second the rest.
        f.txtGiamgia.Text = "4000"
        f.cmdGiamgia.PerformClick()
        Assert.Equal("0|3000|Giảm 3000 đ|Giảm 1000 đ|3,000 đ", String.Join("|", frmBanLe.tableBanLe.Rows(0)("thanhtien_thuc"), frmBanLe.tableBanLe.Rows(1)("thanhtien_thuc"), frmBanLe.tableBanLe.Rows(0)("ghichu"), frmBanLe.tableBanLe.Rows(1)("ghichu"), f.lbTongTien.Text))
        ' An empty box takes the discount off again; then 500 off the second line alone.
        f.txtGiamgia.Text = ""
        f.cmdGiamgia.PerformClick()
        Assert.Equal("7,000 đ", f.lbTongTien.Text)
        ' lbGiamgia2 switches to discounting one line: the second line goes from 4000 to 3500, so
        ' the total is 3000 + 3500 = 6,500.
        f.lbGiamgia2.Checked = True
        Dim g As New GiamGia(100, 100, 1)
        g.TextBox1.Text = "500"
        g.btnOK.PerformClick()
        FenvazaApp.Pump(300)
        Assert.True(g.IsDisposed)
        Assert.False(app.Main.IsDisposed)
        Assert.Equal("3500|Giảm 500 đ|6,500 đ", String.Join("|", frmBanLe.tableBanLe.Rows(1)("thanhtien_thuc"), frmBanLe.tableBanLe.Rows(1)("ghichu"), f.lbTongTien.Text))
        ' Quantity 2 -> 3 on the second line keeps its 500 off: 3 x 2000 - 500.
        Raise(f.DGV, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(f.DGV.Columns("slban").Index, 1, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
        ' A right click on the quantity cell opens frmSL, and its Deactivate commits the new
        ' quantity; the total becomes 3000 + 5500 = 8,500.
        frmBanLe.frmSL.changeSL.Text = "3"
        Raise(frmBanLe.frmSL, "OnDeactivate", EventArgs.Empty)
        Assert.Equal("5500|8,500 đ", String.Join("|", frmBanLe.tableBanLe.Rows(1)("thanhtien_thuc"), f.lbTongTien.Text))
        ' Drug of the first line -> Vitamin C: 3 x 2000; stock left for it is 5 - 3 - 3 = -1, so the line is kept with 0.
        Raise(f.DGV, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(f.DGV.Columns("ten_hluong").Index, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
        frmBanLe.frm.changeList.SelectedValue = "T2"
        Raise(frmBanLe.frm.changeList, "OnClick", EventArgs.Empty)
        ' With the first line at 0, the total is just the second line's 5500.
        Assert.Equal("T2|0|5,500 đ", String.Join("|", frmBanLe.tableBanLe.Rows(0)("mathuoc"), frmBanLe.tableBanLe.Rows(0)("slban"), f.lbTongTien.Text))
        ' Deleting the second line takes its total off.
        Raise(f.DGV, "OnCellContentClick", New DataGridViewCellEventArgs(f.DGV.Columns("ggia").Index, 1))
        Assert.Equal("0", f.lbTongTien.Text)
        FenvazaApp.Answer = True
        Finish(f)
        ' The whole-sale discount mode is set back before closing.
        f.lbGiamgia.Checked = True
        f.Close()
    End Sub

    <Fact>
    Public Sub ADrugChangeGivesTheLinesQuantityBackToTheOldDrug()
        Dim f = OpenBanLe()
        Add(f, "Para", "3")
        Add(f, "Para", "2")
        Add(f, "Vita", "4")
        ' Drug of the first line -> Vitamin C, of which 1 is left: the line is kept with 0 and its 3 Paracetamol go back.
        Raise(f.DGV, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(f.DGV.Columns("ten_hluong").Index, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
        frmBanLe.frm.changeList.SelectedValue = "T2"
        ' T2 has 5 - 4 = 1 left, which is fewer than the line's 3, so the line is kept at 0. Its 3
        ' Paracetamol go back, which is why 98 more fit in 100 - 2.
        Raise(frmBanLe.frm.changeList, "OnClick", EventArgs.Empty)
        Add(f, "Para", "98")
        Assert.Equal(4, frmBanLe.tableBanLe.Rows.Count)
        ' 0 + 2 x 1000 + 4 x 2000 + 98 x 1000 = 108,000.
        Assert.Equal("108,000 đ", f.lbTongTien.Text)
        Finish(f)
        f.Close()
    End Sub

    <Fact>
    Public Sub PricesChangedElsewhereKeepTheOtherLinesInTheTotalAndTheStockLeft()
        Dim f = OpenBanLe()
        Add(f, "Para", "3")
        Add(f, "Vita", "2")
        ' The poll takes the second line at its new price and keeps the first line's 3000.
        FenvazaApp.Sql("UPDATE dsthuoc_kho SET dongia = 2500 WHERE mathuoc = 'T2'")
        Assert.True(FenvazaApp.Until(Function() f.lbTongTien.Text <> "7,000 đ", 10000))
        ' 3 x 1000 + 2 x 2500 = 8000.
        Assert.Equal("8,000 đ", f.lbTongTien.Text)
        ' A second poll leaves 5 - 2 Vitamin C to sell.
        FenvazaApp.Sql("UPDATE dsthuoc_kho SET dongia = 1200 WHERE mathuoc = 'T1'")
        ' 3 x 1200 + 2 x 2500 = 8600. Adding 3 Vitamin C at 2500 then gives 16,100, in 3 lines.
        Assert.True(FenvazaApp.Until(Function() f.lbTongTien.Text = "8,600 đ", 10000))
        Add(f, "Vita", "3")
        Assert.Equal(3, frmBanLe.tableBanLe.Rows.Count)
        Assert.Equal("16,100 đ", f.lbTongTien.Text)
        Finish(f)
        f.Close()
    End Sub

    <Fact>
    Public Sub ChecksRefuseNoQuantityTooManyExpiredAndSoldOut()
        Dim f = OpenBanLe()
        Add(f, "Vita", "0")
        Add(f, "Vita", "6")
        Add(f, "Vita", "4")
        Add(f, "Vita", "2")
        Add(f, "Amox", "1")
        Add(f, "Berb", "1")
        ' 0 is refused, and so is 6 of 5. 4 is taken. Then 2 is refused because only 1 is left.
        ' Amoxicillin is expired and Berberin has none left, so only the 4 stays.
        Assert.Equal({"Hãy nhập số lượng cần bán!", "Số lượng bán nhiều hơn số trong kho, không thể bán", "Số lượng bán nhiều hơn số trong kho, không thể bán",
                      "Mặt hàng đã hết hạn, không thể bán", "Mặt hàng đã hết, không thể bán"}, FenvazaApp.Messages)
        Assert.Equal(1, frmBanLe.tableBanLe.Rows.Count)
        f.ckNoExp.Checked = True
        f.ckNoEmp.Checked = True
        f.txtNhapThuoc.Text = "m"
        FenvazaApp.Pump(100)
        ' Amoxicillin and Berberin also contain "m", but the two filters hide the expired drug and
        ' the sold-out one.
        Assert.Equal({"Paracetamol 500mg", "Vitamin C 1g"}, f.lstTimKiem.Items.Cast(Of DataRowView).Select(Function(r) r("ten_hluong").ToString))
        f.ckNoExp.Checked = False
        f.ckNoEmp.Checked = False
        Finish(f)
        f.Close()
    End Sub

    <Fact>
    Public Sub FinishingTakesTheSoldQuantityOffTheStockAsItIsNow()
        Dim f = OpenBanLe()
        Add(f, "Para", "3")
        Add(f, "Vita", "4")
        ' Meanwhile another counter sold: 40 Paracetamol are left, and only 2 Vitamin C.
        FenvazaApp.Sql("UPDATE dsthuoc_kho SET soluong = IF(mathuoc='T1', 40, 2) WHERE mathuoc IN ('T1','T2')")
        ' The stock read at finishing decides: 3 of 40 Paracetamol are saved, leaving 37. The 4
        ' Vitamin C are more than the 2 left, so they are not saved, the stock stays 2, and a
        ' message lists the lines that failed.
        Finish(f)
        Assert.Equal("T1,3,3000,,", Sold())
        Assert.Equal("37,2", Q("SELECT GROUP_CONCAT(soluong ORDER BY mathuoc) FROM dsthuoc_kho WHERE mathuoc IN ('T1','T2')"))
        Assert.Contains(FenvazaApp.Messages, Function(m) m.StartsWith("Những dòng chưa nhập được"))
        f.Close()
    End Sub

    <Fact>
    Public Sub HistoryEditNotesTheChangeAndDeleteReturnsTheStock()
        FenvazaApp.Sql("INSERT INTO dsthuoc_ban (ngayban, mathuoc, slban, hoadonID, ghichu, thanhtien_thuc, nguoiban, done) VALUES " &
            "(NOW(),'T1',5,'HD.B','',5000,'admin',1),(NOW(),'T2',2,'HD.B','',4000,'admin',1)")
        app.Main.LichSuBanHang.PerformClick()
        FenvazaApp.Pump(2000)
        Dim f = System.Windows.Forms.Application.OpenForms.OfType(Of LichSuBan).Single
        Dim row = Function(code As String) f.DGV.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("mathuoc").Value) = code)
        Dim edit = Sub(code As String, value As String)
                       row(code).Selected = True
                       f.DGV.CurrentCell = row(code).Cells("ten_hluong")
                       FenvazaApp.Pump(200)
                       f.txtThanhtien.Text = value
                       f.cmdSua.PerformClick()
                       FenvazaApp.Pump(800)
                   End Sub
        ' Changed by someone else since it was loaded: nothing is written.
        FenvazaApp.Sql("UPDATE dsthuoc_ban SET thanhtien_thuc=4800 WHERE mathuoc='T2'")
        edit("T2", "3000")
        Assert.Equal("4800|", Q("SELECT CONCAT(thanhtien_thuc,'|',ghichu) FROM dsthuoc_ban WHERE mathuoc='T2'"))
        edit("T1", "4500")
        ' The note records new minus old (4500 - 5000 = -500) and the user who made the change.
        Assert.Equal("4500|Sửa:-500 (admin)", Q("SELECT CONCAT(thanhtien_thuc,'|',ghichu) FROM dsthuoc_ban WHERE mathuoc='T1'"))
        Assert.Equal({"Dữ liệu chưa sửa được do có người dùng khác sửa cùng lúc với bạn"}, FenvazaApp.Messages)
        row("T2").Cells("chon").Value = True
        f.btnDel.PerformClick()
        FenvazaApp.Pump(1000)
        Assert.Equal("T1", Q("SELECT GROUP_CONCAT(mathuoc) FROM dsthuoc_ban"))
        ' Deleting the T2 line returns its 2 to stock: 5 + 2 = 7.
        Assert.Equal("7", Q("SELECT soluong FROM dsthuoc_kho WHERE mathuoc='T2'"))
        ' Entries after the last ADD cover the direct SQL update as well as the window's edit and
        ' then the delete; the refused edit adds none.
        Assert.Equal("UPD,UPD,DEL", Q("SELECT GROUP_CONCAT(k.act ORDER BY k.id) FROM dsthuoc_ban_key k WHERE k.act<>'ADD' AND k.id > (SELECT MAX(id) FROM dsthuoc_ban_key WHERE act='ADD')"))
        ' The last line deleted by someone else as the edit is sent (before the poll takes it off the
        ' list): the edit is refused and the list reloads empty.
        row("T1").Selected = True
        f.DGV.CurrentCell = row("T1").Cells("ten_hluong")
        FenvazaApp.Pump(200)
        f.txtThanhtien.Text = "4000"
        FenvazaApp.Sql("DELETE FROM dsthuoc_ban")
        f.cmdSua.PerformClick()
        FenvazaApp.Pump(800)
        ' The refused edit reloads the history, which is now empty.
        Assert.Equal(0, f.DGV.RowCount)
        f.Close()
    End Sub
End Class
