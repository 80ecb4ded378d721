Imports System.IO
Imports System.Text
Imports System.Security.Cryptography


''' <summary>
''' AES in CBC mode with PKCS7 padding, using the 16-byte MD5 of the key string as an AES-128 key
''' and one fixed IV for both directions, so the same text and key always give the same Base64
''' output.
''' </summary>
Class Crypto

    ''' <summary>
    ''' Overwritten by every Encrypt or Decrypt call, and holds the last derived key.
    ''' </summary>
    Private Shared EKey As Byte()
    ''' <summary>
    ''' AES needs exactly 16 IV bytes, and assigning any other length throws.
    ''' </summary>
    Private Shared iv() As Byte = System.Text.Encoding.UTF8.GetBytes("IV_PLACEHOLDER16")

    Private Shared MD5 As New MD5CryptoServiceProvider()

    ''' <summary>
    ''' ASCII maps non-ASCII characters to "?", so keys differing only in such characters hash
    ''' alike.
    ''' </summary>
    Public Shared Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    Public Shared Function Encrypt(
                                  ByVal stringToEncrypt As String,
                                  ByVal key As String
                                  ) As String

        ' MD5 always yields 16 bytes, which selects AES-128.
        EKey = MD5Hash(key)

        Using aes As Aes = Aes.Create()
            aes.Key = EKey
            aes.IV = iv
            aes.Mode = CipherMode.CBC
            aes.Padding = System.Security.Cryptography.PaddingMode.PKCS7
            '
            ' Get an encryptor.
            '
            Dim encryptor As ICryptoTransform = aes.CreateEncryptor(aes.Key, aes.IV)
            '
            ' Encrypt the data.
            '
            Dim data As Byte() = UTF8Encoding.UTF8.GetBytes(stringToEncrypt)
            ' A 5-byte input pads to one 16-byte block, which becomes 24 Base64 characters.
            Return Convert.ToBase64String(encryptor.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    Public Shared Function Decrypt(
                                  ByVal encryptedString As String,
                                  ByVal key As String
                                  ) As String
        ' Bad Base64, a wrong key that breaks the padding check, or any other error returns "",
        ' which callers cannot tell apart from an empty plaintext.
        Try
            EKey = MD5Hash(key)

            Using aes As Aes = Aes.Create()
                aes.Key = EKey
                aes.IV = iv
                aes.Mode = CipherMode.CBC
                aes.Padding = System.Security.Cryptography.PaddingMode.PKCS7
                '
                ' Get a decryptor that uses the same key and IV as the
                ' encryptor.
                '
                Dim decryptor As ICryptoTransform = aes.CreateDecryptor(aes.Key, aes.IV)
                '
                ' Now decrypt the previously encrypted message using the
                ' decryptor obtained in the above step.
                '
                Dim encryptedBytes As Byte() = Convert.FromBase64String(encryptedString)
                Dim bytesDecrypted As Byte() = decryptor.TransformFinalBlock(encryptedBytes, 0, encryptedBytes.Length)

                Return System.Text.Encoding.UTF8.GetString(bytesDecrypted)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
