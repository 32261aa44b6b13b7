Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Symmetric encryption of short texts (stored passwords) with a key text. The result is Base64,
''' so it can be kept in a text column.
''' </summary>
Public Class cCrypto
    Private mKey() As Byte
    Private mIV() As Byte

    Public Sub New(ByVal Key As String)
        Using sha As New SHA256Managed
            mKey = sha.ComputeHash(Encoding.UTF8.GetBytes(Key))
        End Using
        Using md5 As New MD5CryptoServiceProvider
            mIV = md5.ComputeHash(Encoding.UTF8.GetBytes(Key))
        End Using
    End Sub

    Public Function EncryptData(ByVal Testo As String) As String
        Using aes As New RijndaelManaged
            Dim dati() As Byte = Encoding.UTF8.GetBytes(Testo)
            Return Convert.ToBase64String(aes.CreateEncryptor(mKey, mIV).TransformFinalBlock(dati, 0, dati.Length))
        End Using
    End Function

    ''' <summary>
    ''' Throws when Testo is not a text that EncryptData made with the same key.
    ''' </summary>
    Public Function DecryptData(ByVal Testo As String) As String
        Using aes As New RijndaelManaged
            Dim dati() As Byte = Convert.FromBase64String(Testo)
            Return Encoding.UTF8.GetString(aes.CreateDecryptor(mKey, mIV).TransformFinalBlock(dati, 0, dati.Length))
        End Using
    End Function
End Class
