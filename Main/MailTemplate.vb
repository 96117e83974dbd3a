''' <summary>
''' Loads all rows of MailPlantillaCalendario with their id, asunto, cuerpo and pie columns,
''' unfiltered and unsorted.
''' </summary>
Public Class MailTemplate

    Public Shared Function cargarMailTemplate() As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT id, asunto, cuerpo, pie"
        sSQL &= " FROM MailPlantillaCalendario"

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

End Class
