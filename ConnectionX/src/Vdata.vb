' Holds the state that each query class shares: provider objects built from the connection, 100
' SQL text slots, and the text of the last error. Subclasses call CheckSQL before each run, which
' clears that error and rejects an empty slot.
Imports System
Public Class Vdata

#Region "Declare variable"
    Protected cmdx As Object
    Protected dtreaderx As Object
    Protected adapx As Object
    Protected dtbuilderx As Object
    Protected _sql() As String
    Protected _err As String
#End Region

#Region "Properties"

    ''' <summary>
    ''' Makes the command, adapter and builder of the connection's type (MySQL, or OleDb for Access/Excel files).
    ''' </summary>
    Public Sub New(ByVal connectx As ConnectionX)
        ' ReDim gives indices 0 to 99; any other index throws on read or write.
        ReDim _sql(99)
        ' Only the exact text "mysql" selects MySQL; every other type uses OleDb.
        If connectx.GetTypeDB = "mysql" Then
            cmdx = New MySql.Data.MySqlClient.MySqlCommand("", connectx.conx)
            adapx = New MySql.Data.MySqlClient.MySqlDataAdapter(cmdx)
            dtbuilderx = New MySql.Data.MySqlClient.MySqlCommandBuilder(adapx)
        Else
            cmdx = New System.Data.OleDb.OleDbCommand("", connectx.conx)
            adapx = New System.Data.OleDb.OleDbDataAdapter(cmdx)
            dtbuilderx = New System.Data.OleDb.OleDbCommandBuilder(adapx)
        End If
    End Sub

    ''' <summary>
    ''' A read-only shortcut to the same slots as sql, so obj(3) returns slot 3.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As String
        Get
            Return _sql(Index)
        End Get
    End Property

    Public Property sql(Optional ByVal Index As Integer = 0) As String
        Get
            Return _sql(Index)
        End Get
        Set(ByVal value As String)
            _sql(Index) = value
        End Set
    End Property

    Public ReadOnly Property err() As String
        Get
            Return _err
        End Get
    End Property
#End Region

#Region "Privates Methods"
    Protected Sub CheckSQL(ByVal index As Integer)
        ' Clearing the error here makes err reflect only the current query.
        Me._err = ""
        If Me.sql(index) Is Nothing Then
            Me._err = "Sql command is empty"
            Throw New Exception(_err)
        End If
        If Me.sql(index) = "" Then
            Me._err = "Sql command is empty"
            Throw New Exception(_err)
        End If
    End Sub

#End Region

End Class
