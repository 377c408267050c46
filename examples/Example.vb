' The README's examples of ConnectGPP and Middle (not part of Fenvaza):
'   http_proxy=http://127.0.0.1:8080 mono examples/bin/Debug/net48/Example.exe gpp    (HTTP stand-in running)
'   mono examples/bin/Debug/net48/Example.exe middle                                  (local MariaDB, t_middle)
Imports ConnectGPP
Imports Middle

Module Example
    Sub Main(args As String())
        ' A missing first argument, or any first argument other than "middle", runs the GPP
        ' example.
        If args.Length > 0 AndAlso args(0) = "middle" Then MiddleExample() Else GppExample()
    End Sub

    Sub GppExample()
        Dim gpp As New KetNoiQuaServer(0) With {.usr = "nhathuoc1", .pwd = "matkhau1"}
        ' The token returned here is passed to each later call in this method that posts, deletes
        ' or reads notices. errCode is printed beside it so a failed log-in shows up.
        Dim token As String = gpp.Connect()
        Console.WriteLine("Connect: " & token & " " & gpp.errCode)
        Console.WriteLine("ConnectFirst: " & gpp.ConnectFirst("CS0001", "MSSD1"))
        Console.WriteLine("TestConnect: " & gpp.TestConnect("nhathuoc1", "matkhau1", "CS0001", 0))
        Dim p As New PhieuNhapData.PhieuNhap With {.ma_phieu = "PN1", .ma_co_so = "CS0001", .ngay_nhap = "20240102"}
        Console.WriteLine("PostPhieunhap: " & gpp.PostPhieunhap(token, p))
        Console.WriteLine("DeletePhieuNhap: " & gpp.DeletePhieuNhap(token, New PhieuXoa.PhieuXxoa With {.ma_phieu = "PN1", .ma_co_so = "CS0001"}))
        Dim t As New ThuocData.ThuocCS With {.ma_thuoc = "TCS1", .ma_co_so = "CS0001", .ten_thuoc = "Paracetamol 500mg"}
        Console.WriteLine("PostNewThuoc: " & gpp.PostNewThuoc(token, t) & " " & gpp.err)
        ' The notices are read from danh_sach_thong_bao of the object PostThongbao returns, for
        ' this facility code and date range.
        For Each tb As GPPTBao.DanhSachThongBao In gpp.PostThongbao(token, "CS0001", #1/1/2024#, #12/31/2024#).danh_sach_thong_bao
            Console.WriteLine("ThongBao: " & tb.ngay_gui & " " & tb.tieu_de)
        Next
        ' The same object is reused with only pwd changed, so this second Connect shows what the
        ' token, errCode and err hold after a rejected log-in.
        gpp.pwd = "sai"
        Console.WriteLine("wrong password: Connect=" & gpp.Connect() & " errCode=" & gpp.errCode & " err=" & gpp.err)
    End Sub

    Sub MiddleExample()
        ' Config.MakeCodeOut gives "" for decoded text that does not split into exactly four parts
        ' at "@". A user, name, host or password holding an "@" would break that form.
        Dim usageCode As String = Config.Mahoa("root@t_middle@localhost@YOUR_PASSWORD") ' user@name@host@pass
        Dim cfg As New ConfigTest("mysql") With {.usecode = Config.Mahoa(usageCode)}   ' as a saved configuration keeps it
        ' conx, read below, is the SharedConnection module field. It is the connection ConfigTest
        ' opens, so this call has to come before any use of conx.
        cfg.GetToConnect()
        Dim tbl As New DataTable
        Dim f As New Func4Import
        Console.WriteLine("Table1 rows: " & f.GetTable1_Count(conx))
        ' GetDSthuocmau fills the table passed in. The loop below then reads its mathuoc and
        ' ten_hluong columns.
        f.GetDSthuocmau(tbl, conx)
        For Each r As DataRow In tbl.Rows
            Console.WriteLine("thuoc mau: " & r("mathuoc") & " " & r("ten_hluong"))
        Next
        ' Closes the connection that GetToConnect opened, after all reads through conx are done.
        cfg.CloseConnect()
    End Sub
End Module
