''' <summary>
''' Keeps the list of selectable databases and, when one is chosen, publishes its table names and
''' store details through module-level fields that the item classes read to build SQL. MultiPhar1
''' stores entries as columns of a 9-row string grid. The n property resizes the grid, StartDim
''' resets it to one column, and SetDB applies the first entry flagged as selected. The table-name
''' fields stay Nothing until SetDB has found a selected entry.
''' </summary>
Module Multi
    Public mtp As MultiPhar1
    Public dsthuoc_kho As String
    Public dsthuoc_ban As String
    Public dsnhomthuoc As String
    Public donkesan As String
    Public dsthuoc_ban_key As String
    Public dsthuoc_kho_key As String
    Public extend_info As String
    <Serializable()>
    Public Class MultiPhar1
        ''' <summary>
        ''' Each column is one entry and each row one attribute: row 0 is the code, row 1 the label
        ''' shown in tsQuaythuoc, row 4 the selection flag "1", and rows 6 to 8 the values SetDB
        ''' copies into db.
        ''' </summary>
        Public dbSelected(,) As String
        Public sel As Integer = 0
        Private nn As Integer
        Public typeCon As String = db.typeDB
        Public fix As Boolean = False
        Private cpu As String
        Private multiFunc As Boolean
        Public Property multiFuction As Boolean
            Get
                Return multiFunc
            End Get
            Set(value As Boolean)
                multiFunc = value
            End Set
        End Property
        Public Property cpu_id As String
            Get
                Return cpu
            End Get
            Set(value As String)
                cpu = value
            End Set
        End Property
        Public Property n() As Integer
            Get
                Return nn
            End Get
            Set(ByVal value As Integer)
                nn = value
                ' ReDim Preserve can only change the last dimension, which is why entries are
                ' columns; n = 3 keeps existing data and leaves columns 0 to 3, so four entries.
                ReDim Preserve dbSelected(8, nn)
            End Set
        End Property
        Public Sub StartDim()
            ReDim dbSelected(8, 0)
        End Sub
        Sub New()
            multiFuction = False
            If db.typeDB = "mysql" Then multiFuction = True
        End Sub
        Public Sub SetDB()
            Dim ma As String
            For i As Integer = 0 To dbSelected.GetLength(1) - 1
                If dbSelected(4, i) = "1" Then
                    ma = dbSelected(0, i)
                    ' Code "0" gives no suffix, so it maps to Dsthuoc_kho, while code "2" maps to
                    ' Dsthuoc_kho2.
                    If ma = "0" Then ma = ""
                    dsthuoc_kho = "Dsthuoc_kho" & ma
                    dsthuoc_ban = "Dsthuoc_ban" & ma
                    dsnhomthuoc = "Dsnhomthuoc" & ma
                    donkesan = "Donkesan" & ma
                    extend_info = "extend_info" & ma
                    dsthuoc_ban_key = "dsthuoc_ban_key" & ma
                    dsthuoc_kho_key = "dsthuoc_kho_key" & ma
                    db.tenCuaHang = dbSelected(6, i)
                    db.diaChiCuaHang = dbSelected(7, i)
                    db.dtLienHe = dbSelected(8, i)
                    My.Forms.Fenvaza.tsQuaythuoc.Text = dbSelected(1, i)
                    ' Only the first column flagged "1" is applied; if no column is flagged, all
                    ' fields keep their previous values.
                    Exit Sub
                End If
            Next
        End Sub
    End Class
End Module
