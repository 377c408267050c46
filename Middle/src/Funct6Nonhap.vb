Imports ConnectionX

''' <summary>
''' Builds three grouped queries over Congno_nhap joined with Dsncungcap and user for one db number,
''' in a MySQL or a non-MySQL dialect chosen by getTypeConnect. Each result row groups by hd,
''' ngaynhap and name. MaxOftong is the largest tong, MaxOftra is the sum of tra, and MinOfno is
''' their difference. cmdx1 keeps groups with a positive difference, and cmdx3 keeps those with zero
''' or less. cmdx13 has no HAVING clause and takes extra WHERE text from the sql setter. Each
''' GetAdap method fills a DataSet table through GetDATAraw, returning False and leaving the message
''' in _err on failure.
''' </summary>
Public Class Funct6Nonhap
    Inherits Funct
    Private _sql As String
    Private tcon As String
    ''' <summary>
    ''' d is the db number as text, spliced into every WHERE clause.
    ''' </summary>
    Private d, cmdx1, cmdx3, cmdx13 As String
    Public cmd As String
    Public Sub New(dbx As Integer)
        tcon = getTypeConnect()
        d = dbx.ToString
        _sql = ""
        ' GetAdap3 uses cmdx1 only when cmd is exactly "cmdx1"; any other value selects cmdx3.
        cmd = "cmdx1"
        If tcon = "mysql" Then
            ' Example: a group with tong values 500 and 500 and tra values 100 and 100 gives
            ' MaxOftong 500, MaxOftra 200 and MinOfno 300. That group appears here and not in
            ' cmdx3.
            cmdx1 = "SELECT hd, ngaynhap, `name`, Max(tong) AS MaxOftong, Sum(tra) AS MaxOftra, " _
               & "(Max(tong)-Sum(tra)) AS MinOfno, if(ten_user='' or ten_user is null,`user`,ten_user) AS FirstOfuserlog, userdate AS FirstOfuserdate, ncc AS nccx " _
               & "FROM (Congno_nhap INNER JOIN Dsncungcap ON Congno_nhap.ncc = Dsncungcap.id) INNER JOIN `user` On Congno_nhap.userlog=`user`.`id` " _
               & "Where Congno_nhap.db = " & d & " " _
               & " GROUP BY hd, ngaynhap, `name` HAVING (Max(tong)-Sum(tra))> 0 ORDER BY nccx"
            cmdx3 = "SELECT hd, ngaynhap, `name`, Max(tong) AS MaxOftong, Sum(tra) AS MaxOftra, " _
               & "(Max(tong)-Sum(tra)) AS MinOfno, if(ten_user='' or ten_user is null,`user`,ten_user) AS FirstOfuserlog, userdate AS FirstOfuserdate, ncc AS nccx " _
               & "FROM (Congno_nhap INNER JOIN Dsncungcap ON Congno_nhap.ncc = Dsncungcap.id) INNER JOIN `user` On Congno_nhap.userlog=`user`.`id` " _
               & "Where Congno_nhap.db = " & d & " GROUP BY hd, ngaynhap, `name` HAVING (Max(tong)-Sum(tra))<= 0 ORDER BY ngaynhap"
        Else
            ' This dialect uses iif and wraps the non-grouped columns in First(), where the MySQL
            ' text reads them bare. It also orders by First(ncc) instead of the alias.
            cmdx1 = "SELECT hd, ngaynhap, `name`, Max(tong) AS MaxOftong, Sum(tra) AS MaxOftra, " _
               & "(Max(tong)-Sum(tra)) AS MinOfno, First(iif(ten_user='' or ten_user is null,`user`,ten_user)) AS FirstOfuserlog, First(userdate) AS FirstOfuserdate, First(ncc) AS nccx " _
               & "FROM (Congno_nhap INNER JOIN Dsncungcap ON Congno_nhap.ncc = Dsncungcap.id) INNER JOIN `user` On Congno_nhap.userlog=`user`.`id` " _
               & "Where Congno_nhap.db = " & d & " " _
               & " GROUP BY hd, ngaynhap, `name` HAVING (Max(tong)-Sum(tra))> 0 ORDER BY First(ncc)"
            cmdx3 = "SELECT hd, ngaynhap, `name`, Max(tong) AS MaxOftong, Sum(tra) AS MaxOftra, " _
               & "(Max(tong)-Sum(tra)) AS MinOfno, First(iif(ten_user='' or ten_user is null,`user`,ten_user)) AS FirstOfuserlog, First(userdate) AS FirstOfuserdate, First(ncc) AS nccx " _
               & "FROM (Congno_nhap INNER JOIN Dsncungcap ON Congno_nhap.ncc = Dsncungcap.id) INNER JOIN `user` On Congno_nhap.userlog=`user`.`id` " _
               & "Where Congno_nhap.db = " & d & " GROUP BY hd, ngaynhap, `name` HAVING (Max(tong)-Sum(tra))<= 0 ORDER BY ngaynhap"
        End If
    End Sub

    ''' <summary>
    ''' The value is appended right after "Congno_nhap.db = d", so it has to be a continuation such
    ''' as "AND …". The query is built at set time from tcon and d, so the setter must run before
    ''' GetAdap13.
    ''' </summary>
    Public WriteOnly Property sql As String
        Set(value As String)
            _sql = value
            If tcon = "mysql" Then
                cmdx13 = "SELECT hd, ngaynhap, `name`, Max(tong) AS MaxOftong, Sum(tra) AS MaxOftra, " _
                    & "(Max(tong)-Sum(tra)) AS MinOfno, if(ten_user='' or ten_user is null,`user`,ten_user) AS FirstOfuserlog, userdate AS FirstOfuserdate, ncc AS nccx " _
                    & "FROM (Congno_nhap INNER JOIN Dsncungcap ON Congno_nhap.ncc = Dsncungcap.id) INNER JOIN `user` On Congno_nhap.userlog=`user`.`id` " _
                    & "Where Congno_nhap.db = " & d & " " & _sql _
                    & " GROUP BY hd, ngaynhap, `name` ORDER BY nccx"
            Else
                cmdx13 = "SELECT hd, ngaynhap, `name`, Max(tong) AS MaxOftong, Sum(tra) AS MaxOftra, " _
                    & "(Max(tong)-Sum(tra)) AS MinOfno, First(iif(ten_user='' or ten_user is null,`user`,ten_user)) AS FirstOfuserlog, First(userdate) AS FirstOfuserdate, First(ncc) AS nccx " _
                    & "FROM (Congno_nhap INNER JOIN Dsncungcap ON Congno_nhap.ncc = Dsncungcap.id) INNER JOIN `user` On Congno_nhap.userlog=`user`.`id` " _
                    & "Where Congno_nhap.db = " & d & " " & _sql _
                    & " GROUP BY hd, ngaynhap, `name` ORDER BY First(ncc)"
            End If
        End Set
    End Property


    ''' <summary>
    ''' This always runs cmdx1, whatever cmd holds.
    ''' </summary>
    Public Function GetAdap1(ByRef dts As DataSet, tblname As String) As Boolean
        ' _err is cleared first, so a message left from an earlier call never survives a
        ' successful one.
        _err = ""
        ' The reader is built on the conx inherited from Funct, so the query runs on whatever
        ' connection that holds.
        Dim rdn As New GetDATAraw(conx)
        rdn.sql(0) = cmdx1
        Try
            rdn.FillTable(dts, tblname)
        Catch ex As Exception
            ' The exception is not rethrown; callers must check the False result and read _err.
            _err = ex.Message
            Return False
        End Try
        Return True
    End Function
    Public Function GetAdap3(ByRef dts As DataSet, tblname As String) As Boolean
        _err = ""
        Dim rdn As New GetDATAraw(conx)
        ' This is where cmd's value takes effect, choosing between the open-balance and settled
        ' queries.
        If cmd = "cmdx1" Then
            rdn.sql(0) = cmdx1
        Else
            rdn.sql(0) = cmdx3
        End If

        Try
            rdn.FillTable(dts, tblname)
        Catch ex As Exception
            _err = ex.Message
            Return False
        End Try
        Return True
    End Function
    Public Function GetAdap13(ByRef dts As DataSet, tblname As String) As Boolean
        _err = ""
        Dim rdn As New GetDATAraw(conx)
        ' If the sql setter was never used, cmdx13 has never been assigned when it is passed here.
        rdn.sql(0) = cmdx13
        Try
            rdn.FillTable(dts, tblname)
        Catch ex As Exception
            _err = ex.Message
            Return False
        End Try
        Return True
    End Function

End Class
