Public Class CryptFileTests
    ' Job 1: a text, in any script, round-trips through an encrypted file; another password does not give it back.
    <Fact>
    Public Sub FileEncryptThenFileDecryptGivesTheTextBack()
        Dim path As String = IO.Path.GetTempFileName()
        Dim texto As String = "<Config><LANG>ES</LANG><Año>2026</Año> Configuración ñ</Config>"
        Dim c As New cryptFile.Crypt()
        Assert.True(c.FileEncrypt(path, texto, "clave"))
        Assert.NotEqual(texto, File.ReadAllText(path))
        Assert.Equal(texto, c.FileDecrypt(path, "clave"))
        Assert.NotEqual(texto, c.FileDecrypt(path, "otra"))
        ' Characters beyond Latin-1 (a Polish server name, a password with €) come back too.
        Assert.True(c.FileEncrypt(path, "<Usuario>Łódź</Usuario><Password>€Ωж</Password>", "clave"))
        Assert.Equal("<Usuario>Łódź</Usuario><Password>€Ωж</Password>", c.FileDecrypt(path, "clave"))
        File.Delete(path)
    End Sub
End Class
