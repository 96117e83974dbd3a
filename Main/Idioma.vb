''' <summary>
''' Stores each user's chosen language code in TB_USER_LANG, keyed by usuario. It offers an
''' existence check, a read, and update, insert and delete operations, each built as SQL text with
''' single quotes doubled.
''' </summary>
Public Class Idioma

    Public Shared Function existeUsuario(ByVal usuario As String) As Boolean
        Dim TablaRes As DataTable
        Dim sql As String

        sql = "SELECT usuario"
        sql &= " FROM TB_USER_LANG"
        sql &= " WHERE usuario = '" & Replace(usuario, "'", "''") & "'"

        TablaRes = myADO.getSQL(sql)

        Return TablaRes.Rows.Count > 0
    End Function

    Public Shared Function cargarIdiomaUsuario(ByVal usuario As String) As String
        Dim TablaRes As DataTable
        Dim sql As String

        sql = "SELECT codLang"
        sql &= " FROM TB_USER_LANG"
        sql &= " WHERE usuario = '" & Replace(usuario, "'", "''") & "'"

        TablaRes = myADO.getSQL(sql)

        ' Throws when no row exists for usuario, and CStr also throws on a null codLang, so check
        ' existeUsuario first.
        Return CStr(TablaRes.Rows(0).Item(0))
    End Function

    Public Shared Function actualizaRegistro(ByVal usuario As String, ByVal codLang As String) As Boolean
        Dim sql As String

        sql = "UPDATE TB_USER_LANG"
        sql &= " SET"
        sql &= " codLang = '" & Replace(codLang, "'", "''") & "'"
        sql &= " WHERE usuario = '" & Replace(usuario, "'", "''") & "'"

        ' Changes nothing when no row exists for usuario, and insertarRegistro is what creates
        ' one; the result is returned by assigning to the function name.
        actualizaRegistro = myADO.RunSQL(sql)
    End Function

    Public Shared Function insertarRegistro(ByVal usuario As String, ByVal codLang As String) As Boolean
        Dim sql As String

        sql = "INSERT INTO TB_USER_LANG"
        sql &= " (usuario, codLang)"
        sql &= " VALUES ('" & Replace(usuario, "'", "''")
        sql &= "','" & Replace(codLang, "'", "''") & "')"

        insertarRegistro = myADO.RunSQL(sql)
    End Function

    Public Shared Function eliminarRegistro(ByVal usuario As String) As Boolean
        Dim sql As String

        sql = "DELETE FROM TB_USER_LANG"
        sql &= " WHERE usuario = '" & Replace(usuario, "'", "''") & "'"

        eliminarRegistro = myADO.RunSQL(sql)
    End Function

End Class
