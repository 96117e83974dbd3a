''' <summary>
''' Reads and updates departments in TB_USER_DEPT and their links to users in TB_USER, through
''' concatenated SQL run by myADO. Ids that arrive as strings pass through ValorEntero before they
''' reach the SQL, and names are embedded with single quotes doubled. Most single-value lookups
''' return "" or "0" when nothing matches instead of throwing. The two combo loaders put a localized
''' pseudo-department with id -1 ahead of the real ones.
''' </summary>
Public Class Departamentos

    Public Shared Function CargarNombreDepartamentos() As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT nDepartmentIdn, sName"
        sSQL &= " FROM TB_USER_DEPT"
        sSQL &= " ORDER BY nDepartmentIdn"

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    ''' <summary>
    ''' Same whole-number reparse as in Admin: " 7 " becomes "7", and non-numeric, empty or
    ''' out-of-range text throws.
    ''' </summary>
    Private Shared Function ValorEntero(ByVal valor As String) As String
        Return Long.Parse(valor.Trim(), System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Shared Function CargarIdDepartamentoDeUsuario(ByVal idUsuario As String) As String
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT nDepartmentIdn FROM TB_USER WHERE nUserIdn=" & ValorEntero(idUsuario)

        TablaRes = myADO.getSQL(sSQL)

        ' An unknown user gives "0", and a user whose department column is null gives "", since
        ' DBNull converts to an empty string.
        If TablaRes.Rows.Count = 0 Then Return "0"


        Return TablaRes.Rows(0)(0).ToString
    End Function


    Public Shared Function CargarDeptComboTodos() As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT sDept, nDeptId"
        sSQL &= " FROM"
        sSQL &= "("
        ' The pseudo row gets Nivel 0, so ORDER BY Nivel keeps it above every department, which
        ' are then sorted by name. Its label is the localized text for the key, and it carries id
        ' -1.
        sSQL &= " SELECT '" & LANG.GetTextoLang("sMsgTodos") & "' as sDept, -1 as nDeptId, 0 as Nivel"
        sSQL &= " UNION"
        sSQL &= " SELECT sName as sDept, nDepartmentIdn as nDeptId, 1 as Nivel"
        sSQL &= " FROM TB_USER_DEPT"
        sSQL &= ") AS RESULT"
        sSQL &= " ORDER BY Nivel, sDept"

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function cargarDeptComboUsuario() As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT sDept, nDeptId"
        sSQL &= " FROM"
        sSQL &= "("
        ' Same layout as CargarDeptComboTodos; only the text key of the -1 row differs.
        sSQL &= " SELECT '" & LANG.GetTextoLang("sMsgSinDepartamento") & "' as sDept, -1 as nDeptId, 0 as Nivel"
        sSQL &= " UNION"
        sSQL &= " SELECT sName as sDept, nDepartmentIdn as nDeptId, 1 as Nivel"
        sSQL &= " FROM TB_USER_DEPT"
        sSQL &= ") AS RESULT"
        sSQL &= " ORDER BY Nivel, sDept"

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function cargarDeptCombo() As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT sName, nDepartmentIdn"
        sSQL &= " FROM TB_USER_DEPT"
        sSQL &= " ORDER BY sName"

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function CargarNombrePorPK(ByVal sPK As String) As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT sName"
        sSQL &= " FROM TB_USER_DEPT"
        ' sPK is a string compared with a number, so "-1" drops the filter and returns every
        ' department name; any other value must parse as a whole number.
        If sPK <> -1 Then
            sSQL &= " WHERE nDepartmentIdn = " & ValorEntero(sPK)
        End If

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function HayUsuariosEnDept(ByVal sPK As String) As Boolean
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT 1"
        sSQL &= " FROM TB_USER"
        sSQL &= " WHERE nDepartmentIdn=" & ValorEntero(sPK)

        TablaRes = myADO.getSQL(sSQL)

        ' True as soon as one user belongs to the department.
        Return TablaRes.Rows.Count > 0
    End Function

    Public Shared Function ObtenerResposableDepartamento(ByVal nDepartMentIdn As String) As String
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT idUserRespDept FROM tb_user_dept"
        sSQL &= " WHERE nDepartMentIdn=" & ValorEntero(nDepartMentIdn)

        TablaRes = myADO.getSQL(sSQL)

        If TablaRes.Rows.Count = 0 Then Return ""

        ' Returns "" both for an unknown department and for one whose responsible user is null.
        Return TablaRes.Rows(0)(0).ToString
    End Function

    Public Shared Function ObtenerPKPorNombre(ByVal sName As String) As String
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT nDepartmentIdn FROM tb_user_dept"
        sSQL &= " WHERE sName = '" & Replace(sName, "'", "''") & "'"

        TablaRes = myADO.getSQL(sSQL)

        ' When several departments share the name, the first returned row wins.
        If TablaRes.Rows.Count = 0 Then Return ""
        Return TablaRes.Rows(0)(0).ToString
    End Function

    Public Shared Function ObtenerNombrePorPK(ByVal nDeptIdn As String) As String
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT sName FROM tb_user_dept"
        sSQL &= " WHERE nDepartmentIdn = " & ValorEntero(nDeptIdn)

        TablaRes = myADO.getSQL(sSQL)

        If TablaRes.Rows.Count = 0 Then Return ""
        Return TablaRes.Rows(0)("sName").ToString
    End Function

    Public Shared Function asignarResponsableDepartamento(ByVal nDepartmentIdn As String, ByVal idUserRespDept As String) As Boolean
        Dim sSQL As String

        sSQL = "UPDATE TB_USER_DEPT SET idUserRespDept = " & ValorEntero(idUserRespDept)
        sSQL &= " WHERE nDepartmentIdn = " & ValorEntero(nDepartmentIdn)

        Return myADO.RunSQL(sSQL)
    End Function

    Public Shared Function ExisteDepartamentoPorNombre(ByVal sName As String, Optional ByVal sPK As String = "-1") As Boolean
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "select 1"
        sSQL &= " FROM TB_USER_DEPT"
        sSQL &= " WHERE sName = '" & Replace(sName, "'", "''") & "'"
        ' Passing the department's own id excludes it, so renaming department 5 to its current
        ' name reports no clash; the default "-1" checks against all departments.
        If sPK <> "-1" Then
            sSQL &= " AND nDepartmentIdn <> " & ValorEntero(sPK)
        End If

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes.Rows.Count > 0
    End Function

End Class
