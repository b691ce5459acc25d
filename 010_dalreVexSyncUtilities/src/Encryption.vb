Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts text with AES (CBC, random IV) under a key derived from the given key bytes, or from
''' the program's own key. The result carries an HMAC, so text encrypted under another key fails to
''' decrypt with a CryptographicException. Empty text stays empty.
''' </summary>
Public Class Encryption
    Private Shared ReadOnly ProgramKey As Byte() = Encoding.UTF8.GetBytes("dalreVex Sync And Save")
    Private ReadOnly _AesKey As Byte()
    Private ReadOnly _MacKey As Byte()

    Public Sub New()
        Me.New(ProgramKey)
    End Sub

    Public Sub New(ByVal Key As Byte())
        Using Sha As SHA256 = SHA256.Create()
            _AesKey = Sha.ComputeHash(Encoding.UTF8.GetBytes("aes").Concat(Key).ToArray)
            _MacKey = Sha.ComputeHash(Encoding.UTF8.GetBytes("mac").Concat(Key).ToArray)
        End Using
    End Sub

    Public Function Encrypt(ByVal Text As String) As String
        If String.IsNullOrEmpty(Text) Then Return ""
        Return Convert.ToBase64String(EncryptBytes(Encoding.UTF8.GetBytes(Text)))
    End Function

    ''' <summary>
    ''' As Encrypt, written as upper-case hex digits.
    ''' </summary>
    Public Function EncryptToHex(ByVal Text As String) As String
        If String.IsNullOrEmpty(Text) Then Return ""
        Return BitConverter.ToString(EncryptBytes(Encoding.UTF8.GetBytes(Text))).Replace("-", "")
    End Function

    Public Function Decrypt(ByVal Text As String) As String
        If String.IsNullOrEmpty(Text) Then Return ""
        Dim Data As Byte()
        Try
            Data = Convert.FromBase64String(Text)
        Catch ex As FormatException
            Throw New CryptographicException("The text is not encrypted.", ex)
        End Try
        If Data.Length < 48 Then Throw New CryptographicException("The text is not encrypted.")
        Dim Body = Data.Take(Data.Length - 16).ToArray
        If Not Mac(Body).SequenceEqual(Data.Skip(Data.Length - 16)) Then Throw New CryptographicException("The text was encrypted with another key.")
        Using Aes As Aes = CreateAes()
            Aes.IV = Body.Take(16).ToArray
            Using Decryptor = Aes.CreateDecryptor()
                Return Encoding.UTF8.GetString(Decryptor.TransformFinalBlock(Body, 16, Body.Length - 16))
            End Using
        End Using
    End Function

    ''' <summary>
    ''' IV, cipher text and the first 16 bytes of the HMAC-SHA256 of both.
    ''' </summary>
    Private Function EncryptBytes(ByVal Plain As Byte()) As Byte()
        Using Aes As Aes = CreateAes()
            Aes.GenerateIV()
            Using Encryptor = Aes.CreateEncryptor()
                Dim Body = Aes.IV.Concat(Encryptor.TransformFinalBlock(Plain, 0, Plain.Length)).ToArray
                Return Body.Concat(Mac(Body)).ToArray
            End Using
        End Using
    End Function

    Private Function CreateAes() As Aes
        Dim Result As Aes = Aes.Create()
        Result.Key = _AesKey
        Result.Mode = CipherMode.CBC
        Result.Padding = PaddingMode.PKCS7
        Return Result
    End Function

    Private Function Mac(ByVal Body As Byte()) As Byte()
        Using Hmac As New HMACSHA256(_MacKey)
            Return Hmac.ComputeHash(Body).Take(16).ToArray
        End Using
    End Function
End Class
