''' <summary>
''' Passes a password and a fixed key, held in each method, to EncryptDecryptClass for encryption or
''' decryption. Any exception is swallowed and an empty string is returned instead, so callers get
''' "" on failure rather than an error.
''' </summary>
Public Class CommonFunctionsCls
    Public Function EncryptPassword(ByVal Password As String) As String
        Dim EncryptedPassword As String = ""
        Dim PrivateKey As String = "<PRIVATE_KEY>"
        Try
            EncryptedPassword = EncryptDecryptClass.EncryptPasswordMD5(Password, PrivateKey)
        Catch ex As Exception
            Return EncryptedPassword
        End Try
        Return EncryptedPassword
    End Function

    Public Function DecryptPassword(ByVal Password As String) As String
        Dim DecryptedPassword As String = ""
        Dim PrivateKey As String = "<PRIVATE_KEY>"
        Try
            DecryptedPassword = EncryptDecryptClass.DecryptPasswordMD5(Password, PrivateKey)
        Catch ex As Exception
            Return DecryptedPassword
        End Try
        Return DecryptedPassword
    End Function
End Class
