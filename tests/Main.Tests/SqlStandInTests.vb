Imports Main

' The paths of myADO (the program's data class) that every job rests on, against the SQL Server stand-in.
Public Class SqlStandInTests
    Public Sub New()
        TestEnv.ConectarBD()
    End Sub

    <Fact>
    Public Sub ConnectsWithTheRightPasswordAndReportsAWrongOne()
        Assert.True(myADO.AbrirConexion())
        myADO.CerrarConexion()
        ' ConfigBD is shared, but each test's constructor calls ConectarBD again, which puts the
        ' right password back.
        ConfigBD.Password = "mal"
        Assert.False(myADO.AbrirConexion())
        Assert.Contains("Login failed", myADO.sMsgErrorConex)
    End Sub

    <Fact>
    Public Sub RunSqlInsertsAndGetTableFiltersWithoutCase()
        Assert.True(myADO.RunSQL("INSERT INTO TB_USER_DEPT (sName) VALUES ('Almacén Norte')"))
        ' The filter is typed in capitals and still finds the row, so the comparison ignores case.
        Dim dt As DataTable = myADO.getTable("TB_USER_DEPT", "sName = 'ALMACÉN NORTE'")
        Assert.Equal(1, dt.Rows.Count)
        Assert.IsType(Of Integer)(dt.Rows(0)("nDepartmentIdn"))
        ' An unknown table gives False, and sMsgError keeps the server's text naming it.
        Assert.False(myADO.RunSQL("INSERT INTO TB_NADA (x) VALUES (1)"))
        Assert.Contains("TB_NADA", myADO.sMsgError)
    End Sub

    <Fact>
    Public Sub StoredProcedureRunsWithItsNamedParameters()
        ' The keys carry the @ of the procedure's parameter names.
        Dim p As New Hashtable From {{"@anyo", 2030}, {"@nivel", 0}, {"@nDeptId", -1}, {"@nUserId", -1}}
        Dim dt As DataTable = myADO.ReturnDataTableStoreProcedure("CargarGridTurnosCalendario", p)
        Assert.True(dt.Rows.Count >= 6)
        ' The ids are sorted first, so the check holds whatever order the procedure returns its
        ' first six rows in.
        Assert.Equal(New Integer() {1, 2, 3, 4, 5, 6}, dt.AsEnumerable().Take(6).Select(Function(r) CInt(r(0))).OrderBy(Function(i) i).ToArray())
    End Sub
End Class
