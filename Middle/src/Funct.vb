' Base class holding the error text that derived query classes set, plus thin wrappers over the
' connection object conx.
Imports ConnectionX

Public Class Funct
    Protected _err As String
    Public ReadOnly Property err() As String
        Get
            Return _err
        End Get
    End Property
    Public Sub ClearErr()
        _err = ""
    End Sub
    Public Function getTypeConnect() As String
        Return conx.GetTypeDB
    End Function

    ''' <summary>
    ''' Returns False when conx was never set, otherwise whatever StillConnect reports.
    ''' </summary>
    Public Shared Function IsConnecting() As Boolean
        If conx Is Nothing Then
            Return False
        End If
        Return conx.StillConnect()
    End Function
    ''' <summary>
    ''' Unlike the Shared members, this does not check conx for Nothing first.
    ''' </summary>
    Public Function MidPing() As Boolean
        Return conx.Ping()
    End Function

    Public Shared Function MidCloseConnect() As Boolean
        If conx Is Nothing Then
            Return False
        End If
        ' A connection that is no longer open is not closed again and reports False.
        If Not conx.StillConnect Then
            Return False
        End If
        Try
            conx.CloseConnection()
            Return True
        Catch
            ' Nothing converts to False for a Boolean, so a failed close also returns False.
            Return Nothing
        End Try
    End Function

    Public Function IsBDDemo() As Boolean
        Return conx.dbdemo
    End Function

    Public Sub CloneCon(ByRef conss As ConnectionX.ConnectionX)
        conx.CloneConx(conss)
    End Sub
End Class
