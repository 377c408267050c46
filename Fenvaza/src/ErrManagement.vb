''' <summary>
''' Holds Err, one public string that any code in the program can read or write.
''' </summary>
Module ErrManagement
    Public Err As String
End Module
