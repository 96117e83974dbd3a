''' <summary>
''' Holds the database connection settings that Config loads and saves, and builds the connection
''' string from them. GetVersionDB runs a query through myADO, so it depends on these settings being
''' loaded first.
''' </summary>
Module ConfigBD
    Public BDConfig As Boolean
    Public Autenticacion As tipoAutenticacion
    Public RutaBD, NombreBD, Usuario, Password As String

    Public Enum tipoAutenticacion
        SQL = 0
        Windows = 1
    End Enum

    Public ReadOnly Property GetVersionDB() As String
        Get
            Dim tbl As DataTable
            Dim strSql As String

            strSql = "SELECT TOP 1 Version FROM VERSION"
            strSql &= " ORDER BY Id DESC"

            ' The query returns only the row with the highest Id. An empty table or a Nothing
            ' result gives "".
            tbl = myADO.getSQL(strSql)

            If tbl Is Nothing OrElse tbl.Rows.Count = 0 Then
                Return ""
            Else
                Return tbl.Rows(0).Item("Version")
            End If
        End Get
    End Property

    Public ReadOnly Property StringConexionBD() As String
        Get
            If Autenticacion = tipoAutenticacion.SQL Then
                ' With RutaBD "srv" and Windows authentication, the other branch gives "Data
                ' Source=srv;Initial Catalog=TeltaVik;integrated security=SSPI". This branch adds
                ' the stored user and password instead.
                Return "Data Source=" & RutaBD & ";Initial Catalog=" & NombreBD & ";user=" & Usuario & ";pwd=" & Password
            Else
                Return "Data Source=" & RutaBD & ";Initial Catalog=" & NombreBD & ";integrated security=SSPI"
            End If
        End Get
    End Property
End Module
