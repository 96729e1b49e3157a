Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encodes the text values stored in proxy.xml: TripleDES keyed by the MD5 of the key, written
''' as Base64. Compiled into both programs.
''' </summary>
Public Class EncryptDecryptClass

    ''' <summary>
    ''' Both directions call this, so text decrypts only with the same key string that was used to
    ''' encrypt it.
    ''' </summary>
    Private Shared Function Cifrador(ByVal key As String) As TripleDESCryptoServiceProvider
        Dim des As New TripleDESCryptoServiceProvider
        Using md5 As New MD5CryptoServiceProvider
            ' MD5 yields 16 bytes, which is a valid TripleDES key length.
            des.Key = md5.ComputeHash(Encoding.UTF8.GetBytes(key))
        End Using
        ' ECB uses no IV, so the output depends only on the text and the key.
        des.Mode = CipherMode.ECB
        des.Padding = PaddingMode.PKCS7
        Return des
    End Function

    Public Shared Function EncryptPasswordMD5(ByVal text As String, ByVal key As String) As String
        Dim datos As Byte() = Encoding.UTF8.GetBytes(text)
        Using des As TripleDESCryptoServiceProvider = Cifrador(key)
            ' PKCS7 pads to 8-byte blocks, so a 5-byte text becomes 8 bytes, or 12 Base64
            ' characters.
            Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(datos, 0, datos.Length))
        End Using
    End Function

    Public Shared Function DecryptPasswordMD5(ByVal text As String, ByVal key As String) As String
        ' Input that is not Base64 throws here, and a wrong key usually fails the padding check in
        ' TransformFinalBlock.
        Dim datos As Byte() = Convert.FromBase64String(text)
        Using des As TripleDESCryptoServiceProvider = Cifrador(key)
            Return Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(datos, 0, datos.Length))
        End Using
    End Function

End Class
