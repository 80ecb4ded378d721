Imports System
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Wraps TripleDES in ECB mode with PKCS7 padding, turning UTF-8 text into Base64 ciphertext and
''' back. The key is the 16-byte MD5 digest of a password's UTF-8 bytes, so an Encrypt and a Decrypt
''' overload given the same password produce and read the same ciphertext.
''' </summary>
Public Class TripleDES

#Region " Private Variables "
    ''' <summary>
    ''' Plain password text, kept in step with bPassword by the Password setter.
    ''' </summary>
    Private sPassword As String
    ''' <summary>
    ''' MD5 digest of the password's UTF-8 bytes, used directly as the TripleDES key by the
    ''' single-argument Encrypt and Decrypt; its 16 bytes are a valid two-key TripleDES key length.
    ''' </summary>
    Private bPassword() As Byte
#End Region

#Region " Properties "
    ' Returns the Password hash
    Public ReadOnly Property PasswordHash() As String
        Get
            Dim oUE As New UTF8Encoding()
            ' Decodes the raw digest bytes as UTF-8 text, so byte sequences that are not valid
            ' UTF-8 become replacement characters and the string cannot be turned back into the
            ' exact digest.
            Return oUE.GetString(bPassword)
        End Get
    End Property
    ' Gets or sets the Key
    Public Property Password() As String
        Get
            Return sPassword
        End Get
        Set(ByVal value As String)
            Dim oUE As New UTF8Encoding()
            ' The digest is computed before sPassword is assigned, so a Nothing value throws from
            ' GetBytes and leaves both fields unchanged.
            bPassword = New MD5CryptoServiceProvider().ComputeHash(oUE.GetBytes(value))
            sPassword = value
        End Set
    End Property
#End Region

#Region " Constructors "
    ' Initializes Password To Default Value.
    Public Sub New(Optional ByVal Password As String = "password")
        ' Goes through the property setter so bPassword is filled; without it the single-argument
        ' Encrypt and Decrypt would have no key to set.
        Me.Password = Password
    End Sub
#End Region

#Region " Encrypt Methods "
    ' Encrypts Message Using Current Password.
    Public Function Encrypt(ByVal Message As String) As String
        Dim Results() As Byte
        Dim UTF8 As New UTF8Encoding()
        Using HashProvider As New MD5CryptoServiceProvider()
            ' Takes the digest cached by the Password setter, so the output matches
            ' Encrypt(Message, Password) called with the same password text.
            Dim TDESKey() As Byte = bPassword
            Using TDESAlgorithm As New TripleDESCryptoServiceProvider()
                TDESAlgorithm.Key = TDESKey
                ' ECB with PKCS7 rounds the output up to the next multiple of 8 bytes, always
                ' adding at least one pad byte: a 5-byte message gives 8 bytes and an 8-byte
                ' message gives 16 bytes, which Base64 turns into 24 characters.
                TDESAlgorithm.Mode = CipherMode.ECB
                TDESAlgorithm.Padding = PaddingMode.PKCS7
                Dim DataToEncrypt() As Byte = UTF8.GetBytes(Message)
                Try
                    'Encrypt Data.
                    Dim Encryptor As ICryptoTransform = TDESAlgorithm.CreateEncryptor
                    ' TransformFinalBlock processes the whole message and its padding in one call,
                    ' so no CryptoStream or chunk loop is needed.
                    Results = Encryptor.TransformFinalBlock(DataToEncrypt, 0, DataToEncrypt.Length)
                Finally
                    'Clear Resources.
                    TDESAlgorithm.Clear()
                    HashProvider.Clear()
                End Try
            End Using
        End Using
        'Return Encrypted message.
        Return Convert.ToBase64String(Results)
    End Function
    ' Encrypts Message Using Provided Password.
    Private Function Encrypt(ByVal Message As String, ByVal Password() As Byte) As String
        Dim Results() As Byte
        Dim UTF8 As New UTF8Encoding()
        Using HashProvider As New MD5CryptoServiceProvider()
            ' The bytes are decoded as UTF-8 and re-encoded before hashing, so for valid UTF-8
            ' input the key equals the one the string overload derives from the same text; invalid
            ' sequences become replacement characters first and give a different key.
            Dim TDESKey() As Byte = HashProvider.ComputeHash(UTF8.GetBytes(UTF8.GetString(Password)))
            Using TDESAlgorithm As New TripleDESCryptoServiceProvider()
                TDESAlgorithm.Key = TDESKey
                TDESAlgorithm.Mode = CipherMode.ECB
                TDESAlgorithm.Padding = PaddingMode.PKCS7
                Dim DataToEncrypt() As Byte = UTF8.GetBytes(Message)
                Try
                    'Encrypt Data.
                    Dim Encryptor As ICryptoTransform = TDESAlgorithm.CreateEncryptor
                    Results = Encryptor.TransformFinalBlock(DataToEncrypt, 0, DataToEncrypt.Length)
                Finally
                    'Clear Resources.
                    TDESAlgorithm.Clear()
                    HashProvider.Clear()
                End Try
            End Using
        End Using
        'Return Encrypted message.
        Return Convert.ToBase64String(Results)
    End Function
    ' Encrypts Message Using Provided Password.
    Public Function Encrypt(ByVal Message As String, ByVal Password As String) As String
        Dim Results() As Byte
        Dim UTF8 As New UTF8Encoding()
        Using HashProvider As New MD5CryptoServiceProvider()
            ' Same derivation as the Password setter, so this output decrypts with a TripleDES
            ' instance whose Password is the same text.
            Dim TDESKey() As Byte = HashProvider.ComputeHash(UTF8.GetBytes(Password))
            Using TDESAlgorithm As New TripleDESCryptoServiceProvider()
                TDESAlgorithm.Key = TDESKey
                TDESAlgorithm.Mode = CipherMode.ECB
                TDESAlgorithm.Padding = PaddingMode.PKCS7
                Dim DataToEncrypt() As Byte = UTF8.GetBytes(Message)
                Try
                    'Encrypt Data.
                    Dim Encryptor As ICryptoTransform = TDESAlgorithm.CreateEncryptor
                    Results = Encryptor.TransformFinalBlock(DataToEncrypt, 0, DataToEncrypt.Length)
                Finally
                    'Clear Resources.
                    TDESAlgorithm.Clear()
                    HashProvider.Clear()
                End Try
            End Using
        End Using
        'Return Encrypted message.
        Return Convert.ToBase64String(Results)
    End Function
#End Region

#Region " Decrypt Methods "
    ' Decrypts Message Using Current Password.
    Public Function Decrypt(ByVal Message As String) As String
        Dim Results() As Byte
        Dim UTF8 As New UTF8Encoding()
        ' Any exception, including bad Base64, a Nothing message or a padding failure from a wrong
        ' key, is turned into the string "ERROR", which a caller cannot tell apart from a message
        ' whose plaintext is ERROR.
        Try
        Using HashProvider As New MD5CryptoServiceProvider()
            Dim TDESKey() As Byte = bPassword
            Using TDESAlgorithm As New TripleDESCryptoServiceProvider()
                TDESAlgorithm.Key = TDESKey
                TDESAlgorithm.Mode = CipherMode.ECB
                TDESAlgorithm.Padding = PaddingMode.PKCS7
                ' Decoding happens before the inner Try, so a malformed Base64 string throws
                ' FormatException straight to the outer Catch.
                Dim DataToDecrypt() As Byte = Convert.FromBase64String(Message)
                Try
                    'Decrypt Data.
                    Dim Decryptor As ICryptoTransform = TDESAlgorithm.CreateDecryptor
                    Results = Decryptor.TransformFinalBlock(DataToDecrypt, 0, DataToDecrypt.Length)
                Finally
                    'Clear Resources.
                    TDESAlgorithm.Clear()
                    HashProvider.Clear()
                End Try
            End Using
        End Using
        'Return original decrypted message.
        Return UTF8.GetString(Results)
        Catch e As Exception
            Return "ERROR"
        End Try
    End Function
    ' Decrypts Message Using Provided Password.
    Public Function Decrypt(ByVal Message As String, ByVal Password() As Byte) As String
        Dim Results() As Byte
        Try
            Dim UTF8 As New UTF8Encoding()
            Using HashProvider As New MD5CryptoServiceProvider()
                ' Same key derivation as the private byte-array Encrypt, so this is the overload
                ' that reads its output.
                Dim TDESKey() As Byte = HashProvider.ComputeHash(UTF8.GetBytes(UTF8.GetString(Password)))
                Using TDESAlgorithm As New TripleDESCryptoServiceProvider()
                    TDESAlgorithm.Key = TDESKey
                    TDESAlgorithm.Mode = CipherMode.ECB
                    TDESAlgorithm.Padding = PaddingMode.PKCS7
                    Dim DataToDecrypt() As Byte = Convert.FromBase64String(Message)
                    Try
                        'Decrypt Data.
                        Dim Decryptor As ICryptoTransform = TDESAlgorithm.CreateDecryptor
                        Results = Decryptor.TransformFinalBlock(DataToDecrypt, 0, DataToDecrypt.Length)
                    Finally
                        'Clear Resources.
                        TDESAlgorithm.Clear()
                        HashProvider.Clear()
                    End Try
                End Using
            End Using
            'Return original decrypted message.
            Return UTF8.GetString(Results)
        Catch e As Exception
            Return "ERROR"
        End Try
    End Function
    ' Decrypts Message Using Provided Password.
    Public Function Decrypt(ByVal Message As String, ByVal Password As String) As String
        ' Unlike the other two Decrypt overloads this one has no Catch, so bad Base64, a wrong
        ' password or a Nothing argument raises an exception to the caller.
        Dim Results() As Byte
        Dim UTF8 As New UTF8Encoding()
        Using HashProvider As New MD5CryptoServiceProvider()
            Dim TDESKey() As Byte = HashProvider.ComputeHash(UTF8.GetBytes(Password))
            Using TDESAlgorithm As New TripleDESCryptoServiceProvider()
                TDESAlgorithm.Key = TDESKey
                TDESAlgorithm.Mode = CipherMode.ECB
                TDESAlgorithm.Padding = PaddingMode.PKCS7
                Dim DataToDecrypt() As Byte = Convert.FromBase64String(Message)
                Try
                    'Decrypt Data.
                    Dim Decryptor As ICryptoTransform = TDESAlgorithm.CreateDecryptor
                    ' With a wrong key the PKCS7 padding check usually fails with
                    ' CryptographicException, but it can occasionally pass and yield meaningless
                    ' text instead.
                    Results = Decryptor.TransformFinalBlock(DataToDecrypt, 0, DataToDecrypt.Length)
                Finally
                    'Clear Resources.
                    TDESAlgorithm.Clear()
                    HashProvider.Clear()
                End Try
            End Using
        End Using
        'Return original decrypted message.
        Return UTF8.GetString(Results)
    End Function
#End Region
End Class
