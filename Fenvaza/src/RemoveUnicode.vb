''' <summary>
''' Strips Vietnamese diacritics by replacing each accented form of a, e, o, u, i, d and y, in both
''' cases, with its plain letter. The constructor fills a lookup grid once and Remove applies it, so
''' one instance can be reused for many strings.
''' </summary>
Public Class RemoveUnicode

    Private Chuoi, Thga, Thge, Thgo, Thgu, Thgi, Thgd, Thgy, HoaA, HoaE, HoaO, HoaU, HoaI, HoaD, HoaY As String
    ''' <summary>
    ''' Row r holds the base letter in column 0 and its accented variants in columns 1 to 17.
    ''' Shorter variant lists are padded with the plain letter, which is simply replaced by itself.
    ''' </summary>
    Private Mang(13, 17) As String
    Public Sub New()
        Chuoi = "aAeEoOuUiIdDyY"
        Thga = "áàạảãâấầậẩẫăắằặẳẵ" : HoaA = "ÁÀẠẢÃÂẤẦẬẨẪĂẮẰẶẲẴ"
        Thge = "éèẹẻẽêếềệểễeeeeee" : HoaE = "ÉÈẸẺẼÊẾỀỆỂỄEEEEEE"
        Thgo = "óòọỏõôốồộổỗơớờợởỡ" : HoaO = "ÓÒỌỎÕÔỐỒỘỔỖƠỚỜỢỞỠ"
        Thgu = "úùụủũưứừựửữuuuuuu" : HoaU = "ÚÙỤỦŨƯỨỪỰỬỮUUUUUU"
        Thgi = "íìịỉĩiiiiiiiiiiii" : HoaI = "ÍÌỊỈĨIIIIIIIIIIII"
        Thgd = "đdddddddddddddddd" : HoaD = "ĐDDDDDDDDDDDDDDDD"
        Thgy = "ýỳỵỷỹyyyyyyyyyyyy" : HoaY = "ÝỲỴỶỸYYYYYYYYYYYY"
        For i As Byte = 0 To 13
            ' Mid is 1-based, hence i + 1 to take the base letter for row i.
            Mang(i, 0) = Mid(Chuoi, i + 1, 1)
        Next
        For j As Byte = 1 To 17
            For i As Byte = 1 To 17
                Mang(0, i) = Mid(Thga, i, 1)
                Mang(1, i) = Mid(HoaA, i, 1)
                Mang(2, i) = Mid(Thge, i, 1)
                Mang(3, i) = Mid(HoaE, i, 1)
                Mang(4, i) = Mid(Thgo, i, 1)
                Mang(5, i) = Mid(HoaO, i, 1)
                Mang(6, i) = Mid(Thgu, i, 1)
                Mang(7, i) = Mid(HoaU, i, 1)
                Mang(8, i) = Mid(Thgi, i, 1)
                Mang(9, i) = Mid(HoaI, i, 1)
                Mang(10, i) = Mid(Thgd, i, 1)
                Mang(11, i) = Mid(HoaD, i, 1)
                Mang(12, i) = Mid(Thgy, i, 1)
                Mang(13, i) = Mid(HoaY, i, 1)
            Next
        Next
    End Sub
    Public Function Remove(ByVal Text As String) As String
        Dim ch As String
        ch = Text
        For i As Byte = 0 To 13
            For j As Byte = 1 To 17
                Dim temp As String
                ' Example: "Đường" becomes "Duong" through rows 11, 6 and 4. Characters not
                ' listed, including separate combining marks, pass through unchanged.
                temp = ch.Replace(Mang(i, j), Mang(i, 0))
                ch = temp
            Next
        Next
        Return ch
    End Function

End Class
