' Reads Table1 through GetDATAraw on the caller's connection. It returns either a row count or
' filtered rows loaded into a caller's DataTable. Each method first clears the inherited _err. On
' an exception it stores the message there and returns -1 or False, so callers check the result
' and then read err.
Imports ConnectionX

Public Class Func4Import
    Inherits Funct
    Public Function GetTable1_Count(con As ConnectionX.ConnectionX) As Int64
        _err = ""

        Dim db As New GetDATAraw(con)
        db.sql(0) = "SELECT count(id) FROM Table1"

        Dim ncount As Int64
        Try
            ' A real count is never negative, so -1 can only mean failure.
            ncount = db.GetScalar(0)
        Catch ex As Exception
            _err = ex.Message
            Return -1
        End Try

        Return ncount
    End Function

    Public Function GetDSthuocmau(ByRef tbl As DataTable, con As ConnectionX.ConnectionX) As Boolean
        _err = ""

        Dim db As New GetDATAraw(con)
        ' Only rows whose mathuoc has a value are loaded.
        db.sql(0) = "Select * From Table1 where mathuoc is not null"
        Try
            db.FillTable(tbl, "", 0)
        Catch ex As Exception
            _err = ex.Message
            Return False
        End Try
        Return True
    End Function
    Public Function GetMasterTbl(ByRef tbl As DataTable, con As ConnectionX.ConnectionX) As Boolean
        _err = ""

        Dim db As New GetDATAraw(con)
        ' Same load as GetDSthuocmau, but this keeps rows where ten_hluong has a value.
        db.sql(0) = "Select * From Table1 where ten_hluong is not null"
        Try
            db.FillTable(tbl, "", 0)
        Catch ex As Exception
            _err = ex.Message
            Return False
        End Try
        Return True
    End Function
End Class
