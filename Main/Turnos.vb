''' <summary>
''' Turnos runs read-only queries against the TURNOS shift table and the CALENDARIO_TURNO
''' assignments, returning DataTables for grids or single shift ids through the shared myADO helper.
''' The grid queries turn stored time text into "hh:mi" strings and leave those columns unnamed, so
''' callers must read them by position. The id lookups find fixed shifts by the especial, codigo or
''' esVacaciones columns. puedoBorrarTurno combines esTurnoEspecial and tieneDiasAsignados to decide
''' whether a shift may be deleted.
''' </summary>
Public Class Turnos

  Public Shared Function SQLGridTurnos() As String
    Dim s As String

    s = "SELECT idTurno, codigo, nombre, color,'' AS colorAux, nTramos"
    ' Prefixing a date lets the stored time text convert to datetime, and style 114 (hh:mi:ss:mmm)
    ' cut to five characters keeps "hh:mi". For example, horas "8:30" comes back as "08:30".
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + horas),114)"

    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HoraE),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HoraS),114)"

    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HoraE),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HoraS),114)"

    s = s & " FROM TURNOS"
    s = s & " ORDER BY nombre"

    SQLGridTurnos = s
  End Function

  Public Shared Function CargarGridTurnos() As DataTable
    ' Runs the query built by SQLGridTurnos, so the columns come back in that order: the five
    ' named ones, then hours and the two sections' entry and exit times.
    Return myADO.getSQL(SQLGridTurnos())
  End Function

  Public Shared Function CargarGridTurnosCalendario(anyo As Integer, nivel As Integer, _
                                                    Optional nDeptIdn As Integer = 0, Optional nUserIdn As Integer = 0) As DataTable
    Dim hParam As New Collections.Hashtable
    hParam.Add("@anyo", anyo)
    hParam.Add("@nivel", nivel)
    ' The parameter names drop the trailing "n" of the arguments. A zero department or user is
    ' still passed to the procedure.
    hParam.Add("@nDeptId", nDeptIdn)
    hParam.Add("@nUserId", nUserIdn)

    Return myADO.ReturnDataTableStoreProcedure("CargarGridTurnosCalendario", hParam)
  End Function

  ''' <summary>
  ''' Carga la cuadricula Turnos del Calendario en modo 'nuevo'.
  ''' </summary>
  Public Shared Function CargarGridTurnosCalendarioModoNuevo() As DataTable
    Dim SQLStatement As String

    ' dias and HorasAsignadas start at zero for the grid to fill in, and 0.0 makes HorasAsignadas
    ' a decimal column rather than an integer one. Unlike the other queries, there is no ORDER BY.
    SQLStatement = "SELECT idTurno, codigo, nombre, color, '' as colorAux, 0 as dias, especial,ordre, horas, 0.0 as HorasAsignadas"
    SQLStatement &= " FROM turnos"

    CargarGridTurnosCalendarioModoNuevo = myADO.getSQL(SQLStatement)
  End Function

  Public Shared Function CargarNombreTurnos() As DataTable
    Dim s As String
    s = "SELECT idTurno,nombre"
    s &= " FROM TURNOS"
    s &= " ORDER BY nombre"

    Return myADO.getSQL(s)
  End Function

  ''' <summary>
  ''' Devuelve todos los turnos con el color árbitrario.
  ''' </summary>
  Public Shared Function CargarTodoTurnos() As DataTable
    Dim s As String

    s = "SELECT idTurno, codigo, nombre, color,'' AS colorAux, nTramos"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + horas),114)"

    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HoraE),114)"
    ' Each section yields four unnamed columns in the order entry time, entry horquilla, exit
    ' time, exit horquilla, for sections 1 to 4.
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HorquillaE),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HoraS),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HorquillaS),114)"

    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HoraE),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HorquillaE),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HoraS),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HorquillaS),114)"

    'HORQUILLAS
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo3HoraE),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo3HorquillaE),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo3HoraS),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo3HorquillaS),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo4HoraE),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo4HorquillaE),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo4HoraS),114)"
    s = s & ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo4HorquillaS),114)"

    s = s & " FROM TURNOS"
    s = s & " ORDER BY nombre"

    CargarTodoTurnos = myADO.getSQL(s)
  End Function

  Public Shared Function puedoBorrarTurno(ByVal idTurno As Integer) As Boolean

    ' Or does not short-circuit, so both queries always run, even for a special shift.
    If esTurnoEspecial(idTurno) Or tieneDiasAsignados(idTurno) Then
      Return False
    Else
      Return True
    End If

  End Function

  Public Shared Function esTurnoEspecial(ByVal idTurno As Integer) As Boolean
    Dim s As String
    Dim dt As DataTable

    s = "SELECT especial"
    s = s & " FROM TURNOS"
    s = s & " WHERE idTurno = " & idTurno

    dt = myADO.getSQL(s)
    ' Any non-null especial value counts as special. If no shift has this id, Rows(0) throws.
    If dt.Rows(0).Item(0) Is System.DBNull.Value Then
      Return False
    Else
      Return True
    End If


  End Function

  Private Shared Function tieneDiasAsignados(ByVal idTurno As Integer) As Boolean
    Dim s As String
    Dim dt As DataTable

    s = "SELECT idTurno"
    s = s & " FROM CALENDARIO_TURNO"
    s = s & " WHERE idTurno = " & idTurno
    s = s & " GROUP BY idTurno"
    ' GROUP BY with HAVING returns a row only when the assigned days add up to more than zero, so
    ' shifts with no calendar rows or only zero counts give False.
    s = s & " HAVING sum(nDiasAsignados) > 0"

    dt = myADO.getSQL(s)
    Return dt.Rows.Count > 0

  End Function

  Public Shared Function GetIdTurnoVacaciones() As List(Of Integer)
    Dim s As String
    Dim dt As DataTable
    Dim lst As New List(Of Integer)

    s = "SELECT idTurno"
    s &= " FROM TURNOS"
    s &= " WHERE esVacaciones = 1"

    dt = myADO.getSQL(s)

    For Each Row As DataRow In dt.Rows
      ' Every flagged shift is collected, and the list is empty when none is flagged.
      lst.Add(Row("idTurno"))
    Next

    Return lst
  End Function

  Public Shared Function GetIdTurnoVacacionesMedioDia() As Integer
    Dim s As String
    Dim dt As DataTable

    s = "SELECT idTurno"
    s &= " FROM TURNOS"
    s &= " WHERE especial = 'VM'"

    dt = myADO.getSQL(s)
    ' Takes only the first match and converts it implicitly to Integer. It throws when no shift
    ' has this especial value. The same holds for the Laboral, Ausente and FinSemana lookups
    ' below.
    Return dt.Rows(0)(0)

  End Function


  Public Shared Function GetIdTurnoLaboral() As Integer
    Dim s As String
    Dim dt As DataTable

    s = "SELECT idTurno"
    s &= " FROM TURNOS"
    s &= " WHERE especial = 'L'"

    dt = myADO.getSQL(s)
    Return dt.Rows(0)(0)

  End Function

  Public Shared Function GetIdTurnoAusente() As Integer
    Dim s As String
    Dim dt As DataTable

    s = "SELECT idTurno"
    s &= " FROM TURNOS"
    s &= " WHERE especial = 'A'"

    dt = myADO.getSQL(s)
    Return dt.Rows(0)(0)

  End Function

  Public Shared Function GetIdTurnoFinSemana() As Integer
    Dim s As String
    Dim dt As DataTable

    s = "SELECT idTurno"
    s &= " FROM TURNOS"
    s &= " WHERE especial = 'FS'"

    dt = myADO.getSQL(s)
    Return dt.Rows(0)(0)

  End Function

  Public Shared Function GetIdTurnoFestivo() As List(Of Integer)
    Dim s As String
    Dim dt As DataTable
    Dim lst As New List(Of Integer)

    s = "SELECT DISTINCT idTurno"
    s &= " FROM TURNOS"
    ' Collects ids matching either condition, so a calendar can treat them all as holidays.
    s &= " WHERE especial = 'FES' OR codigo = 'FL'"

    dt = myADO.getSQL(s)

    For Each Row As DataRow In dt.Rows
      lst.Add(Row("idTurno"))
    Next

    Return lst
  End Function

  Public Shared Function GetIdTurnoInterdin() As Integer
    Dim s As String
    Dim dt As DataTable

    s = "SELECT idTurno"
    s &= " FROM TURNOS"
    s &= " WHERE Codigo = 'FINT'"

    dt = myADO.getSQL(s)

    ' Unlike the other single-id lookups, a missing FINT shift gives 0 instead of an exception.
    If dt.Rows.Count = 0 Then Return 0

    Return dt.Rows(0)(0)

  End Function

End Class
