''' <summary>
''' Shared queries over TB_USER, joined with TB_USER_DEPT where needed, plus single updates to
''' TB_OPERATOR and TB_USER and a delete from TB_USER_LANG. Each method builds its SQL text by
''' concatenation. Methods that read hand the text to myADO.getSQL for a DataTable or a single
''' value; methods that write hand it to myADO.RunSQL and return its Boolean. There are no fields,
''' so calls are independent and can come in any order. Active or inactive filters compare nEndDate
''' with today written as yyyyMMdd, and year filters use DATEPART on the start and end dates.
''' </summary>
Public Class Usuarios

  Public Shared Function CargarGridUsuarios(ByVal tipo As Integer) As DataTable
    Dim s As String

    s = "SELECT U.nUserIdn, U.sUserName, D.sName, U.sEmail, U.sTelNumber, U.nStartDate, U.nEndDate"
    s &= " FROM TB_USER U LEFT JOIN TB_USER_DEPT D"
    s &= " ON U.nDepartmentIdn = D.nDepartmentIdn"

    Select Case tipo
      Case frmMain.tipoUsu.Activo 'Activos
        ' yyyyMMdd gives eight digits with the year first, so text order matches date order.
        ' Active means no end date, or an end date today or later. Any tipo other than the two
        ' cases adds no WHERE and returns every user.
        s &= " WHERE nEndDate IS NULL OR nEndDate>='" & Format(Date.Today, "yyyyMMdd") & "'"
      Case frmMain.tipoUsu.Inactivo 'Inactivos
        s &= " WHERE nEndDate IS NOT NULL AND nEndDate<'" & Format(Date.Today, "yyyyMMdd") & "'"
    End Select

    s &= " ORDER BY nEndDate ASC, sUserName" ' Ordenamos por 'nEndDate ASC' para dejar arriba a los empleados activos

    Return myADO.getSQL(s)
  End Function

  Public Shared Function CargarComboUsuarios(ByVal nDepartmentIdn As Integer) As DataTable
    Dim s As String

    ' The placeholder row has id 0, and the leading space in its name makes ORDER BY sUserName put
    ' it first. UNION also drops duplicate rows.
    s = "SELECT 0 as nUserIdn,' Seleccione' as sUserName"
    s &= " UNION"
    s &= " SELECT nUserIdn,sUserName"
    s &= " FROM TB_USER"

    ' Users whose department is -1 appear in the combo of every department.
    s &= " WHERE nDepartmentIdn = " & nDepartmentIdn & " OR nDepartmentIdn = -1"
    s &= " ORDER BY sUserName"

    Return myADO.getSQL(s)
  End Function

  Public Shared Function CargarNombreUsuarios(ByVal tipo As Integer) As DataTable
    Dim s As String

    s = "SELECT nUserIdn,sUserName"
    s &= " FROM TB_USER"
    Select Case tipo
      Case frmMain.tipoUsu.Activo 'Activos
        s &= " WHERE nEndDate IS NULL OR nEndDate>='" & Format(Date.Today, "yyyyMMdd") & "'"
      Case frmMain.tipoUsu.Inactivo 'Inactivos
        s &= " WHERE nEndDate IS NOT NULL AND nEndDate<'" & Format(Date.Today, "yyyyMMdd") & "'"
    End Select

    s &= " ORDER BY sUserName"

    Return myADO.getSQL(s)
  End Function

  Public Shared Function CargarNombreUsuariosPorAnyo(ByVal anyo As Integer) As DataTable
    Dim s As String = ""

    s = "SELECT nUserIdn,sUserName"
    s &= " FROM TB_USER"
    ' A user counts for anyo if they started in or before that year and did not leave before it.
    ' Someone who left the year before anyo is excluded; someone who left the year after is
    ' included.
    s &= " WHERE DATEPART(year, nStartDate) <= " & anyo
    s &= " AND (nEndDate is NULL OR DATEPART(year, nEndDate) >= " & anyo & ")"
    s &= " ORDER BY sUserName"

    Return myADO.getSQL(s)
  End Function

  Public Shared Function CargarNombreUsuarioPorPK(ByVal sPK As String) As DataTable
    Dim s As String

    s = "SELECT sUserName, nDepartmentIdn"
    s &= " FROM TB_USER"
    ' Val keeps only leading digits, so "12a" gives 12 and "abc" gives 0.
    s &= " WHERE nUserIdn =" & Val(sPK)

    Return myADO.getSQL(s)
  End Function

  Public Shared Function CargarNombreUsuariosActivos(ByVal anyo As Integer) As DataTable
    Dim s As String

    s = "SELECT nUserIdn, sUserName"
    s &= " FROM TB_USER"
    s &= " WHERE DATEPART(year, nStartDate) <= " & anyo
    s &= " AND (nEndDate is NULL OR DATEPART(year, nEndDate) >= " & anyo & ")"
    ' This returns the same rows as CargarNombreUsuariosPorAnyo, ordered by department first.
    s &= " ORDER BY nDepartmentIdn, sUserName"

    Return myADO.getSQL(s)
  End Function

  Public Shared Function CargarNombreUsuariosActivosPorDepart(ByVal nDeptId As Integer, _
                                                              ByVal anyo As Integer) As DataTable
    Dim s As String

    s = "SELECT nUserIdn, sUserName"
    s &= " FROM TB_USER"
    s &= " WHERE nDepartmentIdn = " & nDeptId
    s &= " AND DATEPART(year, nStartDate) <= " & anyo
    s &= " AND (nEndDate is NULL OR DATEPART(year, nEndDate) >= " & anyo & ")"
    s &= " ORDER BY sUserName"

    Return myADO.getSQL(s)
  End Function

  Public Shared Function CargarNombreUsuariosPorDepartamentos(ByVal lstDept As List(Of Integer), ByVal anyo As Integer) As DataTable
    Dim s As String = "", sComa As String = ""
    Dim i As Integer

    s = "SELECT nUserIdn, sUserName"
    s &= " FROM TB_USER"
    s &= " WHERE nDepartmentIdn IN ("

    For Each i In lstDept
      s &= sComa & i
      sComa = ", "
    Next
    ' An empty list gives IN (NULL), which matches no row but keeps the SQL valid. The list {3, 7}
    ' gives IN (3, 7).
    If lstDept.Count = 0 Then s &= "NULL"

    s &= ") AND DATEPART(year, nStartDate) <= " & anyo
    s &= " AND (nEndDate is NULL OR DATEPART(year, nEndDate) >= " & anyo & ")"
    s &= " ORDER BY nDepartmentIdn, sUserName"

    Return myADO.getSQL(s)
  End Function

  Public Shared Function TieneDepartamentoAsociado(ByVal nUserIdn As Integer) As Boolean
    Dim s As String
    Dim dt As DataTable

    s = "SELECT nUserIdn, nDepartmentIdn"
    s &= " FROM TB_USER"
    s &= " WHERE nUserIdn = " & nUserIdn

    dt = myADO.getSQL(s)

    ' A department id of 0 means no department. The comparison with "0" is late-bound against the
    ' column value.
    Return Not (dt.Rows(0).Item(1) = "0")
  End Function

  Public Shared Function ObtenerDepartamentoUsuario(ByVal nUserIdn As Integer) As String
    Dim s As String
    Dim dt As DataTable

    s = "SELECT nUserIdn, nDepartmentIdn"
    s &= " FROM TB_USER"
    s &= " WHERE nUserIdn = " & nUserIdn

    dt = myADO.getSQL(s)
    ' An unknown user gives "" rather than an exception.
    If dt.Rows.Count = 0 Then Return ""
    Return dt.Rows(0).Item(1).ToString()
  End Function

  Public Shared Function cargarMailUsuarioPorPK(ByVal nUserIdn As Integer) As DataTable
    Dim s As String

    s = "SELECT sEmail"
    s &= " FROM TB_USER"
    s &= " WHERE nUserIdn = " & nUserIdn

    Return myADO.getSQL(s)
  End Function

  Public Shared Function asignarRolUsuario(ByVal nUserIdn As Integer, ByVal nPrivilegeIdn As Integer) As Boolean
    ' User 0, the combo placeholder, is treated as nothing to update and reported as success.
    If nUserIdn = 0 Then Return True

    Dim s As String = "UPDATE TB_OPERATOR SET nPrivilegeIdn = " & nPrivilegeIdn & " WHERE nUserIdn = " & nUserIdn

    Return myADO.RunSQL(s)

  End Function

  Public Shared Function asignarDepartamentoUsuario(ByVal nUserIdn As Integer, ByVal nDepartmentIdn As Integer) As Boolean
    Dim s As String

    s = "UPDATE TB_USER SET nDepartmentIdn = " & nDepartmentIdn & " WHERE nUserIdn = " & nUserIdn

    Return myADO.RunSQL(s)
  End Function

  Public Shared Function ObtenerUltimoId() As String
    Dim s As String
    Dim dt As DataTable

    ' IDENT_CURRENT reports the table's last identity from any session, not only this connection's
    ' inserts.
    s = "SELECT IDENT_CURRENT('TB_USER') AS LastId" 'Extrae el último Identity de la tabla
    dt = myADO.getSQL(s)
    If dt.Rows.Count = 0 Then Return ""
    Return dt.Rows(0).Item("LastId").ToString()
  End Function

  Public Shared Function EliminarUserLang(ByVal usuario As String) As Boolean
    Dim s As String
    ' Single quotes are doubled so the name stays inside the string literal.
    s = "DELETE FROM TB_USER_LANG WHERE usuario = '" & Replace(usuario, "'", "''") & "'"
    Return myADO.RunSQL(s)
  End Function

  Public Shared Function ObtenerFechaAltaPorPK(ByVal nUserIdn As Integer) As DateTime
    Dim s As String
    Dim dt As DataTable

    s = "SELECT nStartDate FROM TB_USER"
    s &= " WHERE nUserIdn = " & nUserIdn

    dt = myADO.getSQL(s)

    ' An unknown user and a null start date both give Date.MinValue, so callers cannot tell them
    ' apart.
    If dt.Rows.Count = 0 Then
      Return Date.MinValue
    ElseIf dt.Rows(0)("nStartDate") Is System.DBNull.Value Then
      Return Date.MinValue
    Else
      Return Convert.ToDateTime(dt.Rows(0)("nStartDate"))
    End If

  End Function

  Public Shared Function ObtenerFechaBajaPorPK(ByVal nUserIdn As Integer) As DateTime
    Dim s As String
    Dim dt As DataTable

    s = "SELECT nEndDate FROM TB_USER"
    s &= " WHERE nUserIdn = " & nUserIdn

    dt = myADO.getSQL(s)

    If dt.Rows.Count = 0 Then
      Return Date.MinValue
    ElseIf dt.Rows(0)("nEndDate") Is System.DBNull.Value Then
      Return Date.MinValue
    Else
      Return Convert.ToDateTime(dt.Rows(0)("nEndDate"))
    End If
  End Function

  Public Shared Function ObtenerNumeroEmpleados() As Integer
    Dim s As String
    Dim dt As DataTable

    s = "SELECT COUNT(*) FROM TB_USER"
    dt = myADO.getSQL(s)

    ' The count is converted through its text form.
    Return Convert.ToInt32(dt.Rows(0)(0).ToString())

  End Function

End Class
