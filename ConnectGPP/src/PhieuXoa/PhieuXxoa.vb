Namespace PhieuXoa
''' <summary>
''' Only these two fields are read, and they form the DELETE path.
''' </summary>
<Serializable()>
Public Class PhieuXxoa


    Public ma_phieu As String

    Public ma_co_so As String

End Class
End Namespace
