''' <summary>
''' The program's configuration, saved to config.bin: the kind of database (typeDB), where it is
''' (a usage code for MySQL, a file for Access), the shop's details, the printer and the one-time
''' fixes already run. The usage code is read by Middle's Config.
''' </summary>
<Serializable()>
Public Class Confik
    Inherits Middle.Config
    Private Const OleDBPass As String = "DB_PASSWORD_PLACEHOLDER"
    Public typeDB As String
    Public ADBe As String = ""
    Public SourceDB As String = ""
    Public CodeDB As String = ""
    Public CodeDB_alias As String = ""
    Private passDB As String = OleDBPass
    Private minCode As Integer = 18
    Public fix(5) As Boolean
    Public add_col_warn() As Boolean
    Public PrintCfg As New PrintConfig
    Public tenCuaHang As String = ""
    Public diaChiCuaHang As String = ""
    Public dtLienHe As String = ""
    Public choose As String = "name"
    Public ckBietDuoc As String = "yes"
    Public extended As Boolean
    Public level_ext As Integer
    Public fix_ghichu As Boolean
    Public fixLog As Boolean
    Public ckNoExp_set As Boolean
    Public ckNoEmp_set As Boolean

    ''' <summary>A new configuration of the kind this program is set to (Connecting.typeOfConnect), with the default data file.</summary>
    Public Sub New()
        MyBase.New(Connecting.typeOfConnect)
        typeDB = Connecting.typeOfConnect
        SourceDB = My.Application.Info.DirectoryPath & "\Fenvaza.data"
    End Sub

    ''' <summary>An online configuration from a usage code; minLength is the shortest text that can be a code.</summary>
    Public Sub New(ByVal code As String, ByVal minLength As Integer)
        MyBase.New("mysql")
        typeDB = "mysql"
        CodeDB = code
        minCode = minLength
    End Sub

    ''' <summary>An offline configuration of an Access data file.</summary>
    Public Sub New(ByVal fileDB As String, Optional ByVal password As String = OleDBPass)
        MyBase.New("oledb")
        typeDB = "oledb"
        SourceDB = fileDB
        passDB = password
    End Sub

    Public Function CheckCode() As Boolean
        Return MakeCodeOut(CodeDB, minCode) <> ""
    End Function

    Public Function StringMySQL() As String
        Dim arrCode() As String = Split(MakeCodeOut(CodeDB, minCode), "@")
        If arrCode.Length <> 4 Then Return ""
        Return "server=" & IPAdr(arrCode(2), True) & ";uid=" & arrCode(0) & ";pwd=" & arrCode(3) & ";database=" & arrCode(1) & ";Character Set=utf8;Convert Zero Datetime=True"
    End Function

    Public Function StringOle() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SourceDB & ";Jet OLEDB:Database Password=" & passDB
    End Function

    Public Function StringOle64() As String
        Return "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & SourceDB & ";Jet OLEDB:Database Password=" & passDB
    End Function
End Class
