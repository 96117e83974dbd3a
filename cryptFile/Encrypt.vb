Imports System
Imports System.Text
Imports System.Security
Imports System.Security.Cryptography

Public Class Encrypt
    ' Encrypt a string into a string using a password  
    Public Shared Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim aes As New System.Security.Cryptography.RijndaelManaged
        Dim dout As String
        Dim hash As New System.Security.Cryptography.MD5CryptoServiceProvider
        dout = ""
        Try

            ' Plain text is HTML-encoded before encryption and AES_Decrypt HTML-decodes after, so
            ' both must keep this pairing for strings to round-trip.
            input = System.Web.HttpUtility.HtmlEncode(input)
            Dim plainBytes() As Byte
            Dim EncryptionKey(0 To 31) As Byte
            ' Key comes from the MD5 of the password's ASCII bytes; non-ASCII characters all
            ' become '?'.
            Dim bytesHash() As Byte = hash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(pass))
            Array.Copy(bytesHash, 0, EncryptionKey, 0, 16)
            ' Second copy starts at index 15, so byte 15 gets hash byte 0, bytes 16-30 get hash
            ' bytes 1-15, and byte 31 stays zero; AES_Decrypt repeats this.
            Array.Copy(bytesHash, 0, EncryptionKey, 15, 16)
            aes.Key = EncryptionKey
            ' No IV is set because ECB ignores it; the default PKCS7 padding lets input of any
            ' length be encrypted.
            aes.Mode = CipherMode.ECB
            Dim objEncrypt As ICryptoTransform = aes.CreateEncryptor()

            plainBytes = System.Text.Encoding.UTF8.GetBytes(input)

            dout = Convert.ToBase64String(objEncrypt.TransformFinalBlock(plainBytes, 0, plainBytes.Length))
            ' Only assigned on success; any exception is swallowed below, leaving the return value
            ' Nothing.
            AES_Encrypt = dout


        Catch ex As Exception

        End Try

    End Function

    ' Decrypt a string into a string using a password
    Public Shared Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim aes As New System.Security.Cryptography.RijndaelManaged
        Dim dout As String
        Dim hash As New System.Security.Cryptography.MD5CryptoServiceProvider
        dout = ""
        Try

            Dim cipherBytes() As Byte
            Dim EncryptionKey(0 To 31) As Byte
            Dim bytesHash() As Byte = hash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(pass))
            Array.Copy(bytesHash, 0, EncryptionKey, 0, 16)
            Array.Copy(bytesHash, 0, EncryptionKey, 15, 16)
            aes.Key = EncryptionKey
            aes.Mode = CipherMode.ECB
            Dim objDecrypt As ICryptoTransform = aes.CreateDecryptor()
            ' Throws on non-Base64 input, and a wrong key usually fails on padding; the Catch
            ' turns either into a Nothing result.
            cipherBytes = Convert.FromBase64String(input)
            dout = (System.Text.Encoding.UTF8.GetString(objDecrypt.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length)))
            AES_Decrypt = System.Web.HttpUtility.HtmlDecode(dout)


        Catch ex As Exception

        End Try
    End Function
End Class
