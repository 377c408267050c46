' Runs data-changing SQL statements, picked by index from the base object, on its shared command.
' Some methods also bind doubles, a byte array or text as parameters. Each method calls CheckSQL,
' sets the command text and executes without reading rows. On failure it stores the message in
' _err and throws a new Exception carrying it.
Imports MySql.Data.MySqlClient

Public Class EditDATAraw
    Inherits Vdata
    Sub New(connectx As ConnectionX)
        MyBase.New(connectx)
    End Sub
    Public Function EditDB(Optional index As Integer = 0) As Boolean
        CheckSQL(index)
        cmdx.CommandText = Me(index)
        Try
            cmdx.ExecuteNonQuery()
        Catch ex As Exception
            _err = ex.Message
            Throw New Exception(_err)
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Hands back the ExecuteNonQuery count of affected rows instead of True.
    ''' </summary>
    Public Function EditReturn(Optional index As Integer = 0) As Integer
        EditReturn = 0
        CheckSQL(index)
        cmdx.CommandText = Me(index)
        Try
            EditReturn = cmdx.ExecuteNonQuery()
        Catch ex As Exception
            _err = ex.Message
            Throw New Exception(_err)
        End Try
    End Function
    Public Function EditDB(ByVal agrd As List(Of Double), Optional index As Integer = 0, Optional allowNull As Boolean = False) As Boolean
        CheckSQL(index)
        cmdx.CommandText = Me(index)
        ' Parameters are named a0, a1, ... by list position. With allowNull set, an exact 0.0
        ' binds NULL, so {1.5, 0, 2} gives a0=1.5, a1=NULL, a2=2.
        cmdx.Parameters.Clear()
        For i As Integer = 0 To agrd.Count - 1
            If allowNull And agrd(i) = 0.0 Then
                cmdx.Parameters.AddWithValue("a" & i.ToString, DBNull.Value)
            Else
                cmdx.Parameters.AddWithValue("a" & i.ToString, agrd(i))
            End If
        Next
        Try
            cmdx.ExecuteNonQuery()
        Catch ex As Exception
            _err = ex.Message
            Throw New Exception(_err)
        End Try
        Return True
    End Function
    Public Function EditDBwithByte(ByVal agrb() As Byte, Optional index As Integer = 0) As Boolean
        CheckSQL(index)
        cmdx.CommandText = Me(index)
        cmdx.Parameters.Clear()
        ' The bytes are always bound under the single name a99, which the statement must use.
        cmdx.Parameters.AddWithValue("a99", agrb)
        Try
            cmdx.ExecuteNonQuery()
        Catch ex As Exception
            _err = ex.Message
            Throw New Exception(_err)
        End Try
        Return True
    End Function
    Public Function EditDBwithText(ByVal agrt As String, Optional index As Integer = 0) As Boolean
        CheckSQL(index)
        cmdx.CommandText = Me(index)
        cmdx.Parameters.Clear()
        ' The text is always bound under the single name t99.
        cmdx.Parameters.AddWithValue("t99", agrt)
        Try
            cmdx.ExecuteNonQuery()
        Catch ex As Exception
            _err = ex.Message
            Throw New Exception(_err)
        End Try
        Return True
    End Function
    Public Function EditMultiSQL(ByVal fromIndex As Integer, ByVal toIndex As Integer, Optional agrd As List(Of Double) = Nothing, Optional allowNull As Boolean = False) As Boolean
        ' Every index in the range goes through CheckSQL before any statement is joined or
        ' executed.
        For i As Integer = fromIndex To toIndex
            CheckSQL(i)
        Next
        Dim strSql As String = ""
        For i As Integer = fromIndex To toIndex
            strSql = strSql & Me(i) & ";"
        Next
        ' A ";" follows each statement, so one already ending in ";" leaves ";;". "A;" and "B"
        ' join to "A;;B;", which becomes "A;B;" and runs as one command.
        cmdx.CommandText = strSql.Replace(";;", ";").Replace("; ;", ";")
        cmdx.Parameters.Clear()
        If agrd IsNot Nothing Then
            For i As Integer = 0 To agrd.Count - 1
                ' Uses the same a0, a1 naming and zero-to-NULL rule as the list overload of
                ' EditDB, across the whole batch.
                If agrd(i) = 0 And allowNull Then
                    cmdx.Parameters.AddWithValue("a" & i.ToString, DBNull.Value)
                Else
                    cmdx.Parameters.AddWithValue("a" & i.ToString, agrd(i))
                End If
            Next
        End If
        Try
            cmdx.ExecuteNonQuery()
        Catch ex As Exception
            _err = ex.Message
            Throw New Exception(_err)
        End Try
        Return True
    End Function
End Class
