''' <summary>
''' Reads and adjusts yearly calendars held at three levels: general in CALENDARIO_GENERAL by year,
''' department in CALENDARIO_DEPT by year and codDept, and user in CALENDARIO_USUARIOS by year and
''' codUsu. Each level has existence checks, full-row loads and id lookups, and the grid is filled
''' through a stored procedure. For proration, CalcularProrrata gives the fraction of the year the
''' user is active. The vacation days or agreement hours come from the department calendar,
''' otherwise the general one, otherwise a fixed default. That figure is multiplied by the fraction,
''' rounded up, and written into the user's calendar row.
''' </summary>
Public Class Calendarios

    Public Shared Function CargarCalendarioGeneral() As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT Anyo"
        sSQL &= " FROM CALENDARIO_GENERAL"
        ' Newest year first.
        sSQL &= " ORDER BY Anyo DESC"

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    ''' <summary>
    ''' Department and user ids default to 0 and are always sent to the stored procedure along with
    ''' the year.
    ''' </summary>
    Public Shared Function CargarGridCalendarios(anyo As Integer, Optional ByVal nDeptId As Integer = 0, Optional ByVal nUserId As Integer = 0) As DataTable
        Dim ht As New Hashtable
        ht.Add("@anyo", anyo)
        ht.Add("@nDeptId", nDeptId)
        ht.Add("@nUserId", nUserId)
        Return myADO.ReturnDataTableStoreProcedure("CargarGridCalendarios", ht)
    End Function

    Public Shared Function ExisteCalendarioAño(ByVal Anyo As Integer) As Boolean
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT 1 as existeAnyo"
        sSQL &= " FROM CALENDARIO_GENERAL"
        sSQL &= " WHERE Anyo= " & Anyo

        TablaRes = myADO.getSQL(sSQL)

        ' Any number of matching rows counts as existing.
        Return TablaRes.Rows.Count > 0

    End Function

    Public Shared Function ExisteCalendarioDept(ByVal Anyo As Integer, ByVal idDept As Integer) As Boolean
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT 1 as existeCalDept"
        sSQL &= " FROM CALENDARIO_DEPT"
        sSQL &= " WHERE Anyo= " & Anyo
        sSQL &= " AND codDept= " & idDept

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes.Rows.Count > 0

    End Function

    Public Shared Function ExisteCalendarioUser(ByVal Anyo As Integer, ByVal idUser As Integer) As Boolean
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT 1 as existeCalUser"
        sSQL &= " FROM CALENDARIO_USUARIOS"
        sSQL &= " WHERE Anyo= " & Anyo
        sSQL &= " AND codUsu= " & idUser

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes.Rows.Count > 0
    End Function

    ''' <summary>
    ''' The PorPK loaders return an empty table when the key is absent; the callers below check the
    ''' matching Existe function first, so Rows(0) is present.
    ''' </summary>
    Public Shared Function cargarCalendarioGeneralPorPK(ByVal Anyo As Integer) As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT Anyo, CadLab, nDiasVac, nDiasVacDisfrutadas, nDiasVacPendientes, nHorasConv, nHorasConvAsignadas, Comentario"
        sSQL &= " FROM CALENDARIO_GENERAL"
        sSQL &= " WHERE Anyo = " & Anyo

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function cargarCalendarioDeptPorPK(ByVal Anyo As Integer, ByVal DeptIdn As Integer) As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT codDept, Anyo, CadLab, nDiasVac, nDiasVacDisfrutadas, nDiasVacPendientes, nHorasConv, nHorasConvAsignadas, Comentario"
        sSQL &= " FROM CALENDARIO_DEPT"
        sSQL &= " WHERE Anyo = " & Anyo
        sSQL &= " AND codDept = " & DeptIdn

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function cargarCalendarioUserPorPK(ByVal Anyo As Integer, ByVal UserIdn As Integer) As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT codUsu, Anyo, CadLab, nDiasVac, nDiasVacDisfrutadas, nDiasVacPendientes, nHorasConv, nHorasConvAsignadas, Comentario"
        sSQL &= " FROM CALENDARIO_USUARIOS"
        sSQL &= " WHERE Anyo = " & Anyo
        sSQL &= " AND codUsu = " & UserIdn

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function getIdCalendarioGeneral(anyo As Integer) As Integer
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT id"
        sSQL &= " FROM CALENDARIO_GENERAL"
        sSQL &= " WHERE Anyo = " & anyo

        TablaRes = myADO.getSQL(sSQL)

        ' The first id is converted to Integer on return, and -1 marks a missing row.
        If TablaRes.Rows.Count > 0 Then
            Return TablaRes.Rows(0)(0)
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Takes the department before the year, the reverse of ExisteCalendarioDept and
    ''' cargarCalendarioDeptPorPK.
    ''' </summary>
    Public Shared Function getIdCalendarioDept(ByVal codDept As Integer, ByVal anyo As Integer) As Integer
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT id"
        sSQL &= " FROM CALENDARIO_DEPT"
        sSQL &= " WHERE codDept = " & codDept
        sSQL &= " AND Anyo = " & anyo

        TablaRes = myADO.getSQL(sSQL)

        If TablaRes.Rows.Count > 0 Then
            Return TablaRes.Rows(0)(0)
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Takes the user first and then the year, like getIdCalendarioDept, and returns -1 when no row
    ''' exists.
    ''' </summary>
    Public Shared Function getIdCalendarioUser(ByVal codUsu As Integer, ByVal anyo As Integer) As Integer
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT id"
        sSQL &= " FROM CALENDARIO_USUARIOS"
        sSQL &= " WHERE codUsu = " & codUsu
        sSQL &= " AND Anyo = " & anyo

        TablaRes = myADO.getSQL(sSQL)

        If TablaRes.Rows.Count > 0 Then
            Return TablaRes.Rows(0)(0)
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Matches idTurno, nivel and id together, and returns True on any matching row.
    ''' </summary>
    Public Shared Function existeCalendarioTurno(idTurno As Integer, nivel As Integer, id As Integer) As Boolean
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT 1"
        sSQL &= " FROM CALENDARIO_TURNO"
        sSQL &= " WHERE idTurno = " & idTurno
        sSQL &= " AND nivel = " & nivel
        sSQL &= " AND id = " & id

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Se calcula en base a lo que ha estado dado de alta en el año en cuestion
    ''' </summary>
    Public Shared Function CalcularProrrata(ByVal anyo As Integer, ByVal userId As Integer) As Double
        Dim tablaRes As DataTable
        Dim dias As Integer
        Dim fechaInicio As DateTime
        Dim fechaFin As DateTime
        Dim fechaInicioAnyo As DateTime = New DateTime(anyo, 1, 1)
        Dim fechaFinAnyo As DateTime = New DateTime(anyo, 12, 31)
        Dim diasAnyo As Integer = 365
        Dim sSQL As String
        Dim bEsBisiesto As Boolean

        bEsBisiesto = DateTime.IsLeapYear(anyo)
        If bEsBisiesto Then diasAnyo += 1

        ' Reads the user's row; Rows(0) below throws when the user id is not in TB_USER.
        sSQL = "SELECT * FROM TB_USER"
        sSQL &= " WHERE nUserIdn = " & userId
        tablaRes = myADO.getSQL(sSQL)

        ' A null start date is treated as the first day of the year; this writes only into the
        ' in-memory row, and no save is issued here.
        If IsDBNull(tablaRes.Rows(0)("nStartDate")) Then tablaRes.Rows(0)("nStartDate") = fechaInicioAnyo
        fechaInicio = Convert.ToDateTime(tablaRes.Rows(0)("nStartDate"))
        ' A user starting after the year, or ending before it, gets a proration of 0.
        If fechaInicio.Year > anyo Then
            Return 0
        End If

        ' Starts before the year are clamped to its first day and ends after it to its last day,
        ' so both dates fall within anyo before day numbers are compared.
        If fechaInicio.CompareTo(fechaInicioAnyo) < 0 Then
            fechaInicio = fechaInicioAnyo
        End If

        If IsDBNull(tablaRes.Rows(0)("nEndDate")) Then
            fechaFin = fechaFinAnyo
        Else
            fechaFin = Convert.ToDateTime(tablaRes.Rows(0)("nEndDate"))

            If fechaFin.Year < anyo Then
                Return 0
            End If

            If fechaFin.CompareTo(fechaFinAnyo) > 0 Then
                fechaFin = fechaFinAnyo
            End If
        End If

        ' Both ends are counted: starting on day 182 of a 365-day year with no end date gives 365
        ' - 182 + 1 = 184 days.
        dias = fechaFin.DayOfYear - fechaInicio.DayOfYear + 1

        ' Dividing two Integers with / yields a Double in Visual Basic, so 184 / 365 returns about
        ' 0.504 rather than 0.
        Return dias / diasAnyo
    End Function

    Public Shared Function ObtenerDiasVacacionesUser(ByVal anyo As Integer, ByVal userId As Integer) As Integer
        Dim tablaRes As DataTable
        Dim DeptIdn As Integer
        Dim nDiasVac As Integer


        DeptIdn = Usuarios.ObtenerDepartamentoUsuario(userId)

        ' The department calendar for the year takes precedence, then the general calendar, and 30
        ' days is used when neither exists.
        If ExisteCalendarioDept(anyo, DeptIdn) Then
            tablaRes = Calendarios.cargarCalendarioDeptPorPK(anyo, DeptIdn)
            nDiasVac = CType(tablaRes.Rows(0)("nDiasVac"), Integer)
        Else
            If ExisteCalendarioAño(anyo) Then
                tablaRes = Calendarios.cargarCalendarioGeneralPorPK(anyo)
                nDiasVac = CType(tablaRes.Rows(0)("nDiasVac"), Integer)
            Else
                nDiasVac = 30
            End If
        End If

        Return nDiasVac
    End Function

    ''' <summary>
    ''' Depends on CalcularProrrata, which throws when the user is not in TB_USER.
    ''' </summary>
    Public Shared Function ActualizarProrrataVacaciones(ByVal anyo As Integer, ByVal userId As Integer) As Boolean
        Dim sSQL As String
        Dim fProrrata As Double
        Dim nDias As Integer

        fProrrata = CalcularProrrata(anyo, userId)

        ' Rounding up means any partial day counts: 30 days times 0.504 is 15.12, which is stored
        ' as 16.
        nDias = CType(Math.Ceiling(ObtenerDiasVacacionesUser(anyo, userId) * fProrrata), Integer)

        ' Only an existing user calendar row for that year is changed; none is created here.
        sSQL = "UPDATE CALENDARIO_USUARIOS SET nDiasVac = " & nDias
        sSQL &= " WHERE CodUsu = " & userId
        sSQL &= " AND Anyo = " & anyo

        Return myADO.RunSQL(sSQL)
    End Function


    Public Shared Function ObtenerHorasConvenioUser(ByVal anyo As Integer, ByVal userId As Integer) As Integer
        Dim tablaRes As DataTable
        Dim DeptIdn As Integer
        Dim nHorasConv As Integer


        DeptIdn = Usuarios.ObtenerDepartamentoUsuario(userId)

        ' Same precedence as for vacation days, with 1700 hours as the fallback.
        If ExisteCalendarioDept(anyo, DeptIdn) Then
            tablaRes = Calendarios.cargarCalendarioDeptPorPK(anyo, DeptIdn)
            nHorasConv = CType(tablaRes.Rows(0)("nHorasConv"), Integer)
        Else
            If ExisteCalendarioAño(anyo) Then
                tablaRes = Calendarios.cargarCalendarioGeneralPorPK(anyo)
                nHorasConv = CType(tablaRes.Rows(0)("nHorasConv"), Integer)
            Else
                nHorasConv = 1700
            End If
        End If

        Return nHorasConv
    End Function

    Public Shared Function ActualizarProrrataHorasConvenio(ByVal anyo As Integer, ByVal userId As Integer) As Boolean
        Dim sSQL As String
        Dim fProrrata As Double
        Dim nHoras As Integer

        fProrrata = CalcularProrrata(anyo, userId)

        ' Example: 1700 hours times 0.504 gives 856.8, which is rounded up to 857.
        nHoras = CType(Math.Ceiling(ObtenerHorasConvenioUser(anyo, userId) * fProrrata), Integer)

        sSQL = "UPDATE CALENDARIO_USUARIOS SET nHorasConv = " & nHoras
        sSQL &= " WHERE CodUsu = " & userId
        sSQL &= " AND Anyo = " & anyo

        Return myADO.RunSQL(sSQL)
    End Function


End Class
