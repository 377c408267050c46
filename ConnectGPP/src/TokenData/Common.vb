Namespace TokenData
Public Class Data

    Public token As String

    Public token_type As String

End Class

''' <summary>
''' Connect deserializes the login reply into this; on code 200 it returns data.token.
''' </summary>
Public Class TokenResponse

    Public code As Integer

    Public message As String

    Public data As Data

End Class
End Namespace
