''' <summary>
''' Reads help entries from the AYUDA table. It returns the distinct codigo and lang pairs for a
''' selector, and for one codigo it returns the chosen language's keyword column with marcador.
''' </summary>
Public Class Ayuda
    Public Shared Function cargarCombobox() As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT distinct codigo,lang"
        sSQL &= " FROM AYUDA"

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function cargarGrid(ByVal codigo As String, ByVal lang As String) As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        ' The language code picks which keywords column is selected; ES, EN and CAT are the codes
        ' handled.
        Select Case lang
            Case "ES"
                sSQL = "SELECT keywords_ES, marcador"
            Case "EN"
                sSQL = "SELECT keywords_EN, marcador"
            Case "CAT"
                sSQL = "SELECT keywords_CAT, marcador"
        End Select

        sSQL &= " FROM AYUDA"
        sSQL &= " WHERE codigo = '" & Replace(codigo, "'", "''") & "'"

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

End Class
