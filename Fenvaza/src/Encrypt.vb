Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Hashes a string's UTF-8 bytes with MD5 and returns the 16-byte digest as 32 lowercase hex
''' characters.
''' </summary>
Module Encrypt

    Private Function encryptData(ByVal data As String) As Byte()
        Dim md5 = New MD5CryptoServiceProvider()
        Dim textToEncrypt = New UTF8Encoding().GetBytes(data)
        Dim result = md5.ComputeHash(textToEncrypt)
        Return result
    End Function 'encryptData


    Public Function md5(ByVal data As String) As String
        ' BitConverter yields uppercase pairs joined by dashes, such as "AB-CD", so this strips
        ' the dashes and lowercases to give "abcd".
        Return BitConverter.ToString(encryptData(data)).Replace("-", "").ToLower
    End Function


End Module
