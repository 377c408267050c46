''' <summary>
''' Runs the SQL text in one of the inherited slots through the shared command object and returns
''' the result in raw form. The result can be a single value, the first row as an array, the first
''' column as an array, the first row as a name-to-value dictionary, or a filled DataTable. Every
''' method first calls CheckSQL, which clears the inherited error text, and then copies the slot
''' into the command. Failures are caught into that error text and rethrown as a plain exception.
''' Database nulls come back as empty strings.
''' </summary>
Public Class GetDATAraw
    Inherits Vdata
    Public Sub New(ByVal connectx As ConnectionX)
        MyBase.New(connectx)
    End Sub

#Region "Methods"
    ''' <summary>
    ''' A null value becomes "", while a query with no rows gets Nothing from ExecuteScalar, so
    ''' callers can tell the two apart.
    ''' </summary>
    Public Function GetScalar(Optional ByVal index As Integer = 0) As Object
        CheckSQL(index)
        cmdx.CommandText = Me.sql(index)
        Dim datax As Object
        Try
            datax = cmdx.ExecuteScalar
            If datax Is DBNull.Value Then datax = ""
        Catch ex As Exception
            datax = Nothing
            _err = ex.Message
        End Try
        If _err <> "" Then Throw New Exception(_err)
        Return datax
    End Function

    Public Function GetScalar(ByVal agrd As List(Of Double), Optional ByVal index As Integer = 0) As Object
        CheckSQL(index)
        cmdx.CommandText = Me.sql(index)
        ' Clearing first stops values from an earlier parameterised call from being sent again.
        cmdx.Parameters.Clear()
        Dim i As Integer
        For i = 0 To agrd.Count - 1
            ' The parameters are named a0, a1 and so on, in list order, so MySQL SQL must refer to
            ' them by those names; OleDb matches them by position instead.
            cmdx.Parameters.AddWithValue("a" & i.ToString, agrd(i))
        Next
        Dim datax As Object
        Try
            datax = cmdx.ExecuteScalar
            If datax Is DBNull.Value Then datax = ""
        Catch ex As Exception
            datax = Nothing
            _err = ex.Message
        End Try
        If _err <> "" Then Throw New Exception(_err)
        Return datax
    End Function

    ''' <summary>
    ''' Only the first row is read. With no rows, the field read fails, the catch closes the reader,
    ''' and Nothing is returned without an exception.
    ''' </summary>
    Public Function GetArrayRow(Optional ByVal index As Integer = 0) As Object
        CheckSQL(index)
        cmdx.CommandText = Me.sql(index)
        Dim agrs() As Object
        Try
            dtreaderx = cmdx.ExecuteReader
        Catch ex As Exception
            agrs = Nothing
            _err = ex.Message
            Try
                dtreaderx.Close()
            Catch

            End Try
        End Try
        If _err = "" Then
            dtreaderx.Read()
            Dim fields As Integer = dtreaderx.FieldCount
            ' For example, 3 columns give fields = 2, and ReDim agrs(2) makes 3 slots with indices
            ' 0 to 2.
            fields -= 1
            ReDim agrs(fields)
            Dim i As Integer
            For i = 0 To fields
                Try
                    agrs(i) = dtreaderx(i)
                    If agrs(i) Is DBNull.Value Then agrs(i) = ""
                Catch ex As Exception
                    agrs = Nothing
                    Try
                        dtreaderx.Close()
                    Catch

                    End Try
                    Return agrs
                End Try
            Next
            ' The reader is closed so the shared command can run another query on the same
            ' connection.
            dtreaderx.Close()
        Else
            Throw New Exception(_err)
        End If
        Return agrs
    End Function

    ''' <summary>
    ''' With no rows the loop never runs, and Nothing is returned rather than an empty array.
    ''' </summary>
    Public Function GetArrayCol(Optional ByVal index As Integer = 0) As Object
        CheckSQL(index)

        Dim agrs() As Object = Nothing
        cmdx.CommandText = Me.sql(index)
        Try
            dtreaderx = cmdx.ExecuteReader
        Catch ex As Exception
            agrs = Nothing
            _err = ex.Message
            Try
                dtreaderx.Close()
            Catch

            End Try
        End Try
        If _err = "" Then
            Dim i As Integer = 0
            While dtreaderx.Read
                ' The array grows by one slot per row, so 3 rows leave indices 0 to 2.
                ReDim Preserve agrs(i)
                Try
                    agrs(i) = dtreaderx(0)
                    If agrs(i) Is DBNull.Value Then agrs(i) = ""
                Catch ex As Exception
                    agrs = Nothing
                    _err = ex.Message
                    Try
                        dtreaderx.Close()
                    Catch

                    End Try
                    Return agrs
                End Try
                i += 1
            End While
            dtreaderx.Close()
        Else
            agrs = Nothing
            Throw New Exception(_err)
        End If
        Return agrs
    End Function

    ''' <summary>
    ''' Keys are the column names of the first row. Duplicate column names make Add fail, and as
    ''' with an empty result, Nothing is returned instead of an exception.
    ''' </summary>
    Public Function GetDictionary(Optional ByVal index As Integer = 0) As Dictionary(Of String, Object)
        CheckSQL(index)

        Dim ditx As New Dictionary(Of String, Object)
        cmdx.CommandText = Me.sql(index)
        Dim fields As Integer
        Try
            dtreaderx = cmdx.ExecuteReader
        Catch ex As Exception
            _err = ex.Message
            Try
                dtreaderx.Close()
            Catch

            End Try
        End Try
        If _err = "" Then
            fields = dtreaderx.FieldCount
            dtreaderx.Read()
            fields -= 1
            Dim i As Integer
            For i = 0 To fields
                Try
                    If dtreaderx(i) Is DBNull.Value Then
                        ditx.Add(dtreaderx.GetName(i), "")
                    Else
                        ditx.Add(dtreaderx.GetName(i), dtreaderx(i))
                    End If
                Catch ex As Exception
                    ditx = Nothing
                    Try
                        dtreaderx.Close()
                    Catch

                    End Try
                    Return ditx
                End Try
            Next
            dtreaderx.Close()
        Else
            Throw New Exception(_err)
        End If
        Return ditx
    End Function

    Public Sub FillTable(ByRef tbl As DataTable, Optional ByVal colKey As String = "", Optional ByVal index As Integer = 0)
        CheckSQL(index)

        ' adapx was built around cmdx, so setting CommandText is enough for Fill to use the new
        ' SQL.
        cmdx.CommandText = Me.sql(index)
        ' Clear drops old rows but keeps the columns, so repeated calls do not pile up rows.
        If Not (tbl Is Nothing) Then tbl.Clear()
        Try
            adapx.Fill(tbl)
        Catch ex As Exception
            _err = ex.Message
        End Try
        If _err = "" Then
            If Not colKey = "" And Not tbl.Columns(colKey) Is Nothing Then
                ' Setting the key fails, uncaught, if that column holds duplicate values.
                tbl.PrimaryKey = New DataColumn() {tbl.Columns(colKey)}
            End If
        Else
            Throw New Exception(_err)
        End If
    End Sub

    Public Sub FillTable(ByRef dts As DataSet, ByRef tblname As String, Optional ByVal colKey As String = "", Optional ByVal index As Integer = 0)
        CheckSQL(index)

        cmdx.CommandText = Me.sql(index)
        ' Fill creates the named table if it is missing; an existing table is emptied first.
        If Not (dts.Tables(tblname) Is Nothing) Then dts.Tables(tblname).Clear()
        Try
            adapx.Fill(dts, tblname)
        Catch ex As Exception
            _err = ex.Message
        End Try
        If _err = "" Then
            If Not colKey = "" And Not dts.Tables(tblname).Columns(colKey) Is Nothing Then
                dts.Tables(tblname).PrimaryKey = New DataColumn() {dts.Tables(tblname).Columns(colKey)}
            End If
        Else
            Throw New Exception(_err)
        End If
    End Sub

#End Region



End Class
