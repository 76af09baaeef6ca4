Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Symmetric encoding of the licence values kept in the registry: AES with a fixed key, stored as
''' Base64 text. DecodeEncryption gives back exactly the text that EncodeEncryption was given.
''' </summary>
Public Class Encryption
    Private Shared ReadOnly Key As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes("EVRAZO.ENCRYPTION.Key"))
    Private Shared ReadOnly IV As Byte() = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes("EVRAZO.ENCRYPTION.IV"))

    Public Function EncodeEncryption(ByVal value As String) As String
        Using aes As Aes = Aes.Create(), enc As ICryptoTransform = aes.CreateEncryptor(Key, IV)
            Dim data As Byte() = Encoding.UTF8.GetBytes(value)
            Return Convert.ToBase64String(enc.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    Public Function DecodeEncryption(ByVal value As String) As String
        Using aes As Aes = Aes.Create(), dec As ICryptoTransform = aes.CreateDecryptor(Key, IV)
            Dim data As Byte() = Convert.FromBase64String(value)
            Return Encoding.UTF8.GetString(dec.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function
End Class
