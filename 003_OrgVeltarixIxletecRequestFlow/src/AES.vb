Imports System.Text

''' <summary>
''' Decrypts a password kept in encrypted form in an ini file. The code names no format, so this
''' plain one is used: the encrypted form is "AES:" followed by the Base64 of a 16-byte IV and then
''' the AES-256-CBC (PKCS7 padding) ciphertext of the UTF-8 password; the key is the SHA-256 hash of
''' the UTF-8 serial number.
''' </summary>
Public Class AES

    Private Const mcsEncryptedPrefix As String = "AES:"

    ''' <summary>
    ''' Returns the password: a value in encrypted form is decrypted with the key made from
    ''' vsSerial; a plain, empty or missing value comes back as it is. A value in encrypted form
    ''' that does not decrypt under this serial throws.
    ''' </summary>
    Public Function CheckAndDecryptPassword(ByVal vsValue As String, ByVal vsSerial As String) As String
        If String.IsNullOrEmpty(vsValue) OrElse Not vsValue.StartsWith(mcsEncryptedPrefix, StringComparison.Ordinal) Then
            Return vsValue
        End If

        Dim oData() As Byte = Convert.FromBase64String(vsValue.Substring(mcsEncryptedPrefix.Length))
        Using oSha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create(),
              oAes As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
            oAes.Key = oSha.ComputeHash(Encoding.UTF8.GetBytes(If(vsSerial, "")))
            oAes.IV = oData.Take(16).ToArray()
            Using oDecryptor As System.Security.Cryptography.ICryptoTransform = oAes.CreateDecryptor()
                Return Encoding.UTF8.GetString(oDecryptor.TransformFinalBlock(oData, 16, oData.Length - 16))
            End Using
        End Using
    End Function

End Class
