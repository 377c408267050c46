''' <summary>
''' Help of ThemSLTuExcel (ImportExcel2): the columns that the Excel file of quantities must hold.
''' </summary>
Public Class hdNhapExcel2
    Inherits hdNhapExcel

    Public Sub New()
        MyBase.New("Hướng dẫn thêm số lượng từ Excel",
                   "Dòng 1 là tiêu đề, dữ liệu bắt đầu từ dòng 2, mỗi dòng một thuốc/vật tư đã có trong kho:" & vbNewLine &
                   "Cột 1: Tên, hàm lượng (bắt buộc, đúng như tên trong kho)" & vbNewLine & "Cột 2: Số lượng thêm (lớn hơn 0)" & vbNewLine &
                   "Cột 3: Hạn dùng (ngày tháng hoặc để trống)" & vbNewLine & "Cột 4: Giá gốc (hoặc để trống)" & vbNewLine &
                   "Cột 5: Giá bán (hoặc để trống)")
    End Sub
End Class
