''' <summary>
''' Help of ThemMoiTuExcel (ImportExcel): the columns that the Excel file of new drugs must hold.
''' </summary>
Public Class hdNhapExcel
    Inherits Form
    Friend WithEvents txtHelp As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}

    ''' <summary>
    ''' The parameterless constructor only supplies the title and help text for the import of new
    ''' drugs and hands them to the protected constructor, so the layout is built in one place and
    ''' shared with hdNhapExcel2.
    ''' </summary>
    Public Sub New()
        Me.New("Hướng dẫn thêm mới từ Excel",
               "Dòng 1 là tiêu đề, dữ liệu bắt đầu từ dòng 2, mỗi dòng một thuốc/vật tư:" & vbNewLine &
               "Cột 1: Tên, hàm lượng (bắt buộc)" & vbNewLine & "Cột 2: Thành phần" & vbNewLine & "Cột 3: Số lô" & vbNewLine &
               "Cột 4: Đơn vị (bắt buộc)" & vbNewLine & "Cột 5: Số lượng (chữ số không âm, để trống là 0)" & vbNewLine & "Cột 6: Hạn dùng (bắt buộc, ngày tháng)" & vbNewLine &
               "Cột 7: Giá gốc (chữ số không âm, để trống là 0)" & vbNewLine & "Cột 8: Giá bán (chữ số không âm, để trống là 0)" & vbNewLine &
               "Khi dùng tính năng mở rộng: Cột 9: Quy cách, Cột 10: Số đăng ký, Cột 11: Nhà cung cấp, Cột 12: Nhà sản xuất" & vbNewLine &
               "Dòng chỉ có tên (các cột khác để trống) là tên nhóm đã có trong kho của các dòng bên dưới.")
    End Sub

    ''' <summary>
    ''' This constructor is Protected, so only this class and subclasses such as hdNhapExcel2 can
    ''' pass their own title and help text. Each subclass gets the same 460 by 300 form with a
    ''' filled, scrolling text box.
    ''' </summary>
    Protected Sub New(ByVal title As String, ByVal help As String)
        Text = title
        ClientSize = New Size(460, 300)
        txtHelp.Text = help
        Controls.Add(txtHelp)
    End Sub
End Class
