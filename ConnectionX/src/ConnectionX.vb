' Wraps either an OleDb or a MySQL connection behind one late-bound object, chosen by the type
' string given to the constructor. The constructor builds connection-string templates that hold
' literal tokens such as _dbname and _dbpass. The properties fill the matching fields. DoConnect
' checks that those fields are set, substitutes them into the templates and opens the connection.
' For OleDb it falls back through other provider and Excel-version strings when opening fails. The
' remaining methods close, report state, ping or list sheets through the same shared conx object.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Public Class ConnectionX
    ''' <summary>
    ''' Declared As Object so that Open, Close, State and ConnectionString dispatch at run time to
    ''' either connection class; an unknown type leaves DBNull.Value here, which DoConnect rejects.
    ''' </summary>
    Public conx As Object
    Private xls As Boolean
    Private _dbname As String = ""
    Private _dbhost As String = ""
    Private _dbuser As String = ""
    Private _dbpass As String = ""
    Private _port As String = ""
    Private _ssl As String = False
    ''' <summary>
    ''' _constring1 is the primary template; _constring2 is used only as the third OleDb attempt,
    ''' with the Jet 4.0 provider.
    ''' </summary>
    Private _constring1 As String = ""
    Private _constring2 As String = ""
    Private cmdtime As String = ""
    Protected typeOfDB As String
    ''' <summary>
    ''' ตรวจว่าเป็น Demo DB หรือไม่
    ''' </summary>
    Public ReadOnly Property dbdemo As Boolean
        Get
            If _dbname = "mnphar" And typeOfDB = "mysql" Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    Public WriteOnly Property dbname() As String
        Set(value As String)
            _dbname = value
        End Set
    End Property
    Public Property dbhost() As String
        Get
            Return _dbhost
        End Get
        Set(value As String)
            _dbhost = value
        End Set
    End Property
    Public WriteOnly Property dbuser() As String
        Set(value As String)
            _dbuser = value
        End Set
    End Property
    Public WriteOnly Property dbpass() As String
        Set(value As String)
            _dbpass = value
        End Set
    End Property
    ''' <summary>
    ''' Holds real values only after DoConnect has assigned the substituted template, because the
    ''' templates are never written to conx elsewhere.
    ''' </summary>
    Private ReadOnly Property constring As String
        Get
            Return conx.ConnectionString
        End Get
    End Property
    ''' <summary>
    ''' Both templates get the same string, and it reaches conx only when DoConnect runs without
    ''' skip_declare, after token substitution.
    ''' </summary>
    Public WriteOnly Property constringx As String
        Set(value As String)
            _constring1 = value
            _constring2 = value
        End Set
    End Property
    ''' <summary>
    ''' เรียกใช้ class สำหรับการติดต่อ database กำหนดประเภท database ที่ต้องการ
    ''' </summary>
    ''' <param name="typeOfDB">"mysql" : mysql database, "oledb" : microsoft office</param>
    ''' <param name="port">port ที่ต้องการเชื่อมต่อ (mysql)</param>
    ''' <param name="ssl">ใช้ SSL หรือไม่ (mysql)</param>
    ''' <param name="xls">แจ้งว่าเป็นการเรียกใช้เอกสาร Excel หรือไม่</param>
    ''' <param name="cmdtime">กำหนดเวลา ในการประมวลผลคำสั่ง sql ของโปรแกรม(ช่วยประหยัด memory)</param>
    Public Sub New(ByVal typeOfDB As String, Optional ByVal port As Integer = 3306, Optional ByVal ssl As Boolean = False, Optional xls As Boolean = False, Optional cmdtime As String = "")
        Me.typeOfDB = typeOfDB
        Me.xls = xls
        Me.cmdtime = cmdtime
        _port = port
        _ssl = ssl
        Select Case typeOfDB
            Case "oledb" 'download library from microsoft
                conx = New OleDbConnection
                Dim xlstype As String = ""
                Dim xlstype2 As String = ""
                If xls Then xlstype = "Extended Properties=Excel 12.0;" 'xlsx
                If xls Then xlstype2 = "Extended Properties=Excel 8.0;" 'xls
                ' Example: with xls True and dbname set to book.xlsx, substitution yields Data
                ' Source='book.xlsx' followed by the Excel 12.0 extended property.
                _constring1 = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source='_dbname';" & xlstype & "Jet OLEDB:Database Password=_dbpass"
                _constring2 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='_dbname';" & xlstype2 & "Jet OLEDB:Database Password=_dbpass"
            Case "mysql" 'download library from mysql offical
                conx = New MySqlConnection
                ' The MySQL template is fixed at construction, so ssl, port and cmdtime must be
                ' passed here; calling InitialConstring again rebuilds _constring1 and discards
                ' any constringx value.
                InitialConstring()
            Case Else
                conx = DBNull.Value
        End Select
    End Sub
    Public Sub InitialConstring()
        If _ssl Then
            _constring1 = "server=_dbhost;uid=_dbuser;pwd=_dbpass;database=_dbname;Port=" & _port & ";SslMode=Required;Connect Timeout=300; Character Set=utf8"
        Else
            _constring1 = "server=_dbhost;uid=_dbuser;pwd=_dbpass;database=_dbname;Port=" & _port & ";Connect Timeout=300; Character Set=utf8"
        End If
        ' Example: a cmdtime of "60" appends "; default command timeout=60", while an empty or
        ' non-numeric cmdtime adds nothing.
        If IsNumeric(cmdtime) Then _constring1 &= "; default command timeout=" & cmdtime
    End Sub
    ''' <summary>
    ''' ตรวจสอบรูปแบบการเชื่อมต่อ database และ ประกาศชื่อ database, host, user, password
    ''' </summary>
    Private Sub CorrectConString()
        ' Replace rewrites the fields in place, so after the first call no tokens remain and later
        ' property changes do not alter the templates.
        _constring1 = _constring1.Replace("_dbhost", _dbhost).Replace("_dbname", _dbname).Replace("_dbpass", _dbpass).Replace("_dbuser", _dbuser)
        _constring2 = _constring2.Replace("_dbhost", _dbhost).Replace("_dbname", _dbname).Replace("_dbpass", _dbpass).Replace("_dbuser", _dbuser)
    End Sub
    ''' <summary>
    ''' คัดลอกการเชื่อมต่อ
    ''' </summary>
    ''' <param name="cons">conx ที่ต้องการคัดลอก</param>
    Public Sub CloneConx(ByRef cons As ConnectionX)
        ' Copies this instance's live connection string into both templates of the other instance.
        cons.constringx = constring
    End Sub
    Public Function getSheets() As DataTable
        If Not xls Then Return Nothing
        ' GetOleDbSchemaTable exists only on OleDbConnection and needs an open connection; each
        ' returned row describes one table, which for a workbook is a sheet or named range.
        Dim dtables As DataTable = conx.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)
        Return dtables
    End Function
    ''' <summary>
    ''' ดำเนินการเปิด Connection database 
    ''' </summary>
    ''' <returns>Status ข้อมูล</returns>
    Public Function DoConnect(Optional ByVal skip_declare As Boolean = False) As Boolean
        If conx Is DBNull.Value Then Throw New ArgumentException("The type of database is not supported")
        ' Skipping leaves conx.ConnectionString untouched, so a string set earlier on conx is
        ' opened as is.
        If skip_declare Then 'Do nothing.
        Else
            If _dbname = "" Then Throw New Exception("Name of database is not declared")
            If _dbpass = "" Then Throw New Exception("Password is not declared")
            ' OleDb needs only a file name and a password, so user and host are checked only for
            ' MySQL.
            If typeOfDB = "oledb" Then 'Connect always without declare user and host
            Else
                If _dbuser = "" Then Throw New Exception("User is not declared")
                If _dbhost = "" Then Throw New Exception("Host is not declared")
            End If
            CorrectConString()
            conx.ConnectionString = _constring1
        End If
        Try
            conx.Open()
        Catch ex As Exception
            If typeOfDB = "oledb" Then
                ' Attempts run in this order: ACE with Excel 12.0, then ACE with Excel 8.0, then
                ' the Jet 4.0 template; only the last failure propagates.
                conx.ConnectionString = _constring1.Replace("Excel 12.0", "Excel 8.0")
                Try
                    conx.Open()
                Catch ex2 As Exception
                    Try
                        conx.ConnectionString = _constring2
                        conx.Open()
                    Catch ex3 As Exception
                        Throw ex3
                    End Try
                End Try
            Else
                Throw ex
            End If
        End Try
        ' Reaching this point without an exception still leads to a check of State, so any state
        ' other than Open is raised as an error.
        If conx.State = ConnectionState.Open Then
            Return True
        Else
            Throw New Exception("The connection:" & conx.State.ToString)
        End If
    End Function
    ''' <summary>
    ''' ดำเนินการปิด Connection database
    ''' </summary>
    Public Sub CloseConnection()
        ' Errors from Close are discarded, so calling this on a connection that never opened does
        ' not throw.
        Try
            conx.Close()
        Catch ex As Exception

        End Try
    End Sub
    Public Function StillConnect() As Boolean
        If conx.State = ConnectionState.Open Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ConxState() As String
        Return conx.State.ToString
    End Function
    Public Function GetTypeDB() As String
        Return typeOfDB
    End Function
    Public Function Ping() As Boolean
        ' OleDb has no ping, so False is returned without contacting the source; for MySQL, any
        ' exception from the late-bound call also gives False.
        If typeOfDB = "oledb" Then Return False
        Try
            conx.ping()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
