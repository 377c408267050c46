Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Hashes the UTF-8 bytes of a string with MD5 and returns the 16-byte digest as 32 lowercase hex
''' characters.
''' </summary>
Module Encrypt
    Private Function encryptData(ByVal data As String) As Byte()
        Dim md5 As New MD5CryptoServiceProvider()
        Dim ue As New UTF8Encoding
        Dim ubt As Byte() = ue.GetBytes(data)
        Dim hash As Byte() = md5.ComputeHash(ubt)
        Return hash
    End Function
    Function md5(ByVal data As String) As String
        ' BitConverter produces "AB-CD-…", so the dashes are stripped and the letters lowered.
        Return BitConverter.ToString(encryptData(data)).Replace("-", "").ToLower
    End Function
End Module
