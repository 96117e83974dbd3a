Imports System

Public Class Crypt

    ''' <summary>
    ''' Reads the whole file as UTF-8, expecting the Base64 text FileEncrypt writes; yields Nothing
    ''' if AES_Decrypt fails.
    ''' </summary>
    Public Function FileDecrypt(ByVal pathFileEncrypt As String, ByVal pass As String) As String
        Dim sr As New System.IO.StreamReader(pathFileEncrypt, New System.Text.UTF8Encoding())
        FileDecrypt = Encrypt.AES_Decrypt(sr.ReadToEnd(), pass)
        sr.Close()
    End Function
    Public Function FileEncrypt(ByVal pathFileEnCrypt As String, ByVal sEncrypt As String, ByVal pass As String) As Boolean
        Dim sw As New System.IO.StreamWriter(pathFileEnCrypt)
        sw.Write(Encrypt.AES_Encrypt(sEncrypt, pass))
        sw.Close()
        ' True even when AES_Encrypt returned Nothing.
        Return True
    End Function

End Class
