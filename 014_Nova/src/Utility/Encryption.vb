Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Utility
  ''' <summary>
  ''' Symmetric encryption of a text with a key text (AES; the key is the SHA-256 of the key text,
  ''' a random IV leads the cipher bytes). The result is Base64.
  ''' </summary>
  Public NotInheritable Class Encryption

    Private Sub New()
    End Sub

    Public Shared Function Encrypt(ByVal plainText As String, ByVal key As String) As String
      Using aes As Aes = Aes.Create()
        aes.Key = GetKey(key)
        aes.GenerateIV()
        Using ms As New MemoryStream()
          ms.Write(aes.IV, 0, aes.IV.Length)
          Using cs As New CryptoStream(ms, aes.CreateEncryptor(), CryptoStreamMode.Write)
            Dim data = Encoding.UTF8.GetBytes(plainText)
            cs.Write(data, 0, data.Length)
          End Using
          Return Convert.ToBase64String(ms.ToArray())
        End Using
      End Using
    End Function

    ''' <summary>
    ''' Throws a <see cref="FormatException"/> or <see cref="CryptographicException"/> for a text
    ''' that was not made by <see cref="Encrypt"/> with this key.
    ''' </summary>
    Public Shared Function Decrypt(ByVal cipherText As String, ByVal key As String) As String
      Dim data = Convert.FromBase64String(cipherText)
      Using aes As Aes = Aes.Create()
        Dim iv(aes.BlockSize \ 8 - 1) As Byte
        If data.Length < iv.Length Then Throw New CryptographicException("Der Text ist zu kurz.")
        Array.Copy(data, iv, iv.Length)
        aes.Key = GetKey(key)
        aes.IV = iv
        Using decryptor = aes.CreateDecryptor()
          Dim plain = decryptor.TransformFinalBlock(data, iv.Length, data.Length - iv.Length)
          Return Encoding.UTF8.GetString(plain)
        End Using
      End Using
    End Function

    Private Shared Function GetKey(ByVal key As String) As Byte()
      Using sha = SHA256.Create()
        Return sha.ComputeHash(Encoding.UTF8.GetBytes(key))
      End Using
    End Function

  End Class
End Namespace
