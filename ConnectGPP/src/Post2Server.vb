Imports System.Net
''' <summary>
''' Posts the form text of DT4Server.MakeData to the broker and keeps the broker's answer.
''' </summary>
Public Class Post2Server
    Dim url As String
    Public postdata As String = ""
    Public stringResponse As String = ""

    Public Sub New(ByVal brokerUrl As String)
        url = brokerUrl
    End Sub

    ''' <summary>
    ''' Returns the broker's HTTP status, or 0 when no answer came; timeout in ms, 0 keeps the default.
    ''' </summary>
    Public Function SendRequest(ByVal timeout As Integer) As Integer
        stringResponse = ""
        Try
            Dim req As HttpWebRequest = WebRequest.Create(url)
            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"
            If timeout > 0 Then req.Timeout = timeout
            Dim body As Byte() = Text.Encoding.UTF8.GetBytes(postdata)
            req.ContentLength = body.Length
            Using rqs As IO.Stream = req.GetRequestStream()
                rqs.Write(body, 0, body.Length)
            End Using
            Using resp As HttpWebResponse = req.GetResponse()
                Return ReadResponse(resp)
            End Using
        Catch ex As WebException When ex.Response IsNot Nothing
            Using resp As HttpWebResponse = ex.Response
                Return ReadResponse(resp)
            End Using
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Function ReadResponse(ByVal resp As HttpWebResponse) As Integer
        Using rd As New IO.StreamReader(resp.GetResponseStream(), Text.Encoding.UTF8)
            stringResponse = rd.ReadToEnd()
        End Using
        Return resp.StatusCode
    End Function
End Class
