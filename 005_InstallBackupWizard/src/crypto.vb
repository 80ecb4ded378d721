Imports System.Security.Cryptography
Imports System.Text

Public Class Crypto

    ''' <summary>
    ''' Both providers are shared by every call, and each call overwrites the key and mode on the
    ''' same instance.
    ''' </summary>
    Private Shared DES As New TripleDESCryptoServiceProvider
    Private Shared MD5 As New MD5CryptoServiceProvider

    Public Shared Function MD5Hash(ByVal value As String) As Byte()

        ' The MD5 digest is 16 bytes, which TripleDES accepts as a key size.
        Return Crypto.MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    Public Shared Function Encrypt(ByVal stringToEncrypt As String, ByVal key As String) As String

        DES.Key = Crypto.MD5Hash(key)
        DES.Mode = CipherMode.ECB
        Dim buffer As Byte() = ASCIIEncoding.ASCII.GetBytes(stringToEncrypt)
        ' ECB mode uses no IV, so equal input and key always give the same Base64 output.
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(buffer, 0, buffer.Length))
    End Function

    Public Shared Function Decrypt(ByVal encryptedString As String, ByVal key As String) As String

        Try
            ' Any failure, such as invalid Base64 or a wrong key, is caught and an empty string is
            ' returned.
            DES.Key = Crypto.MD5Hash(key)
            DES.Mode = CipherMode.ECB
            Dim buffer As Byte() = Convert.FromBase64String(encryptedString)
            Return ASCIIEncoding.ASCII.GetString(DES.CreateDecryptor().TransformFinalBlock(buffer, 0, buffer.Length))
        Catch e As Exception
            Return ""
        End Try
    End Function
End Class
