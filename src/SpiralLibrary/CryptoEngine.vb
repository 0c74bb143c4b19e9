Imports System.Security.Cryptography
Imports System.Text

''' <summary>Encrypts passwords for settings and credential files (AES, Base64 text).</summary>
Public Class CryptoEngine
    ''' <summary>
    ''' The key is derived once per instance with Rfc2898DeriveBytes from a fixed text and salt. Its
    ''' 32 bytes make this AES-256, and every instance gets the same key.
    ''' </summary>
    Private ReadOnly aKey() As Byte = New Rfc2898DeriveBytes("SpiralTest", Encoding.UTF8.GetBytes("SpiralTestSalt")).GetBytes(32)

    Public Function Encrypt(ByVal sPlainText As String) As String
        Using oAes As Aes = Aes.Create()
            oAes.Key = aKey
            ' A new random IV is made on each call, so the same password encrypts to different
            ' text each time.
            oAes.GenerateIV()
            Dim aPlain() As Byte = Encoding.UTF8.GetBytes(sPlainText)
            Dim aCipher() As Byte = oAes.CreateEncryptor().TransformFinalBlock(aPlain, 0, aPlain.Length)
            ' The result is the 16-byte IV followed by the ciphertext, in Base64. With the default
            ' CBC mode and PKCS7 padding, a 5-byte password pads to 16 bytes, giving 32 bytes or
            ' 44 Base64 characters. A reader must split off the first 16 bytes as the IV.
            Return Convert.ToBase64String(oAes.IV.Concat(aCipher).ToArray())
        End Using
    End Function
End Class
