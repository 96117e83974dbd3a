Imports System.Data.SqlClient
Imports System.Drawing
Imports Main

' Job 12: the yearly calendar (frmCalendarioMod) from frmMain's "Abrir calendario anual" and from Employees' calendar button.
Public Class CalendarTests
    ''' <summary>
    ''' One generator is shared by every instance of the class.
    ''' </summary>
    Private Shared ReadOnly Azar As New Random()
    ''' <summary>
    ''' A random year from 9200 to 9899, far from any real year, gives each instance its own
    ''' calendar rows to create and read back.
    ''' </summary>
    Private ReadOnly Anyo As Integer = 9200 + Azar.Next(700)
    ''' <summary>
    ''' Six hex characters of a new GUID mark this instance's comment and employee names, so queries
    ''' and filters find only its own rows.
    ''' </summary>
    Private ReadOnly Id As String = Guid.NewGuid().ToString("N").Substring(0, 6)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts from these settings: local
    ''' mode, the year under test as default, an administrator, and Yes as the answer to every
    ''' question.
    ''' </summary>
    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "CALENDARIO" : ConfigApp.NumeroEjecuciones = 3 : ConfigApp.AñoDefault = Anyo
        Aplicacion.Rol = Aplicacion.roles.administrador
        Pantalla.Respuesta = DialogResult.Yes
    End Sub

    <Fact>
    Public Sub TheGeneralCalendarIsPaintedSavedAndReopenedFromTheToolbar()
        Dim main = Ventana()
        ' The first three weekdays of January, since the two DayOfWeek bounds exclude Saturday and
        ' Sunday.
        Dim dias = Enumerable.Range(1, 31).Where(Function(d) New Date(Anyo, 1, d).DayOfWeek < DayOfWeek.Saturday AndAlso New Date(Anyo, 1, d).DayOfWeek > DayOfWeek.Sunday).Take(3).ToArray()
        ' The V shift's id and stored colour are read once here for the saved-string and colour
        ' checks below.
        Dim v = Fila("SELECT idTurno, color FROM TURNOS WHERE codigo = 'V'"), idV = CInt(v("idTurno"))
        Dim vista As String() = Nothing
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub() main.tsbCalendario.PerformClick(),
                          Sub(f)
                              Dim cal = CType(f, frmCalendarioMod)
                              ' Hours assigned before painting, so the difference after painting
                              ' gives the hours the new days take.
                              Dim horas = CDbl(cal.tbHorasAsignadas.Text)
                              Pintar(cal, "V", 1, dias(0), dias(1))
                              Pintar(cal, "VM", 1, dias(2))
                              cal.tbComentario.Text = "Año " & Id
                              ' Read before Guardar, while the form still shows them.
                              vista = {cal.tbDisfrutadas.Text, cal.tbPendientes.Text, CStr(horas - CDbl(cal.tbHorasAsignadas.Text))}
                              cal.btGuardar.PerformClick()
                          End Sub)
        ' Two full V days plus one VM day counted as half give 2.5 enjoyed, and 30 − 2.5 leaves
        ' 27.5 pending. Formatting with "0.##" uses the current culture, so the separator matches
        ' the boxes' text.
        Assert.Equal({(2.5).ToString("0.##"), (27.5).ToString("0.##"), "20"}, vista)
        Assert.Equal({LANG.GetTextoLang("sMsgRegAdd")}, Pantalla.Mensajes)
        Dim c = Fila("SELECT id, CadLab, nDiasVacDisfrutadas, nDiasVacPendientes, Comentario FROM CALENDARIO_GENERAL WHERE Anyo = @p0", Anyo)
        ' hueco counts January's blank leading cells in a Monday-first grid: a year starting on a
        ' Wednesday (DayOfWeek 3) gives (3 + 6) Mod 7 = 2.
        Dim cad = CStr(c("CadLab")), hueco = (CInt(New Date(Anyo, 1, 1).DayOfWeek) + 6) Mod 7
        ' The stored string holds 12 months of 42 cells each (six weeks of seven days), and each
        ' cell is a three-digit shift id.
        Assert.Equal(12 * 42 * 3, cad.Length)
        ' Day d of January sits in cell hueco + d − 1, three characters wide. With hueco 2, day 3
        ' is cell 4, characters 12 to 14, which must hold V's id padded to three digits.
        Assert.Equal({idV.ToString("000"), idV.ToString("000")}, {cad.Substring((hueco + dias(0) - 1) * 3, 3), cad.Substring((hueco + dias(1) - 1) * 3, 3)})
        Assert.Equal({2.5, 27.5}, {CDbl(c("nDiasVacDisfrutadas")), CDbl(c("nDiasVacPendientes"))})
        Assert.Equal("Año " & Id, c("Comentario"))
        ' Only the two full V days count under V at level 0, because the VM day belongs to its own
        ' shift.
        Assert.Equal(2, CInt(Fila("SELECT nDiasAsignados FROM CALENDARIO_TURNO WHERE nivel = 0 AND id = @p0 AND idTurno = @p1", c("id"), idV)(0)))
        ' The level-0 counts of all shifts add up to the year's length, so every day, painted or
        ' not, is counted under some shift.
        Assert.Equal(If(Date.IsLeapYear(Anyo), 366, 365), CInt(Fila("SELECT SUM(nDiasAsignados) FROM CALENDARIO_TURNO WHERE nivel = 0 AND id = @p0", c("id"))(0)))

        ' The shift colour is stored as "r|g|b" text.
        Dim rgb = v("color").ToString().Split("|"c).Select(Function(x) CInt(x)).ToArray()
        Pantalla.Ejecutar(Sub() main.tsbCalendario.PerformClick(),
                          Sub(f)
                              Dim cal = CType(f, frmCalendarioMod)
                              ' The second opening must show what was saved: the painted cell's
                              ' colour, the enjoyed days, the comment and V's day count in the
                              ' palette.
                              vista = {CStr(Celda(cal, 1, dias(0)).Style.BackColor.ToArgb()), cal.tbDisfrutadas.Text, cal.tbComentario.Text,
                                       CStr(cal.dgvTurnos.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("codigo").Value) = "V").Cells("dias").Value)}
                              cal.btCancelar.PerformClick()
                          End Sub)
        Assert.Equal({CStr(Color.FromArgb(rgb(0), rgb(1), rgb(2)).ToArgb()), (2.5).ToString("0.##"), "Año " & Id, "2"}, vista)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub FromEmployeesTheCalendarIsReadOnlyWithTheProRataOfTheEmployeesDates()
        ' No start date (as a CSV import leaves it): the whole year's 30 days; from 1 July: 30 x 184 / 365, rounded up.
        Dim empleados = {New Object() {"Cal" & Id & " Sin fecha", DBNull.Value, "30"}, New Object() {"Cal" & Id & " Julio", New Date(Anyo, 7, 1), "16"}}
        For Each e In empleados
            ' A DBNull start date stands for an employee without one.
            Sql("INSERT INTO TB_USER (sUserName, nStartDate) VALUES (@p0, @p1)", e(0), e(1))
        Next
        Dim main = Ventana()
        For Each e In empleados
            ' The names carry Id, so the filter leaves just this employee for the calendar button
            ' to open.
            main.fUsuarios.tbFiltro.Text = CStr(e(0))
            Dim vista As String() = Nothing
            Pantalla.Mensajes.Clear()
            Pantalla.Ejecutar(Sub() main.fUsuarios.ToolStripButton1.PerformClick(),
                              Sub(f)
                                  Dim cal = CType(f, frmCalendarioMod)
                                  ' The test paints on a read-only calendar, and the "0" expected
                                  ' below shows the painting changed nothing.
                                  Pintar(cal, "V", 2, 10)
                                  ' The expected values are the days allotted from the start date,
                                  ' nothing enjoyed, Guardar and the days box disabled, and the
                                  ' comment read-only.
                                  vista = {CStr(cal.nudDiasVac.Value), cal.tbDisfrutadas.Text, CStr(cal.btGuardar.Enabled), CStr(cal.nudDiasVac.Enabled), CStr(cal.tbComentario.ReadOnly)}
                                  cal.btCancelar.PerformClick()
                              End Sub)
            Assert.Equal({CStr(e(2)), "0", "False", "False", "True"}, vista)
            ' No message appears, and no calendar row is written for the employee.
            Assert.Empty(Pantalla.Mensajes)
            Assert.Null(Fila("SELECT 1 FROM CALENDARIO_USUARIOS WHERE codUsu = @p0", main.fUsuarios.IdUserSelected))
        Next
        main.Dispose()
    End Sub

    <Fact>
    Public Sub RolesThreeAndFourOnlyViewTheYearlyCalendar()
        Dim main = Ventana()
        ' Both lesser roles are tried in turn on the same main window.
        For Each papel In {Aplicacion.roles.empleado, Aplicacion.roles.jefeDept}
            Aplicacion.Rol = papel
            Dim vista As String() = Nothing
            Pantalla.Ejecutar(Sub() main.tsbCalendario.PerformClick(),
                              Sub(f)
                                  Dim cal = CType(f, frmCalendarioMod)
                                  Pintar(cal, "V", 3, 10)
                                  vista = {cal.tbDisfrutadas.Text, CStr(cal.btGuardar.Enabled)}
                                  cal.btCancelar.PerformClick()
                              End Sub)
            ' The role is restored before the assert, so a failure does not leave the shared role
            ' changed.
            Aplicacion.Rol = Aplicacion.roles.administrador
            Assert.Equal({"0", "False"}, vista)
        Next
        ' Neither role's painting was saved, so no calendar exists for the year.
        Assert.False(Calendarios.ExisteCalendarioAño(Anyo))
        main.Dispose()
    End Sub

    Private Function Ventana() As frmMain
        Dim main As New frmMain
        Pantalla.Ejecutar(Sub() main.Show())
        Return main
    End Function

    ''' <summary>A user's clicks: the shift's row in the palette, then each day's cell of the month (left button down).</summary>
    Private Sub Pintar(cal As frmCalendarioMod, codigo As String, mes As Integer, ParamArray dias() As Integer)
        ' First picks the palette row whose codigo matches, and an unknown code throws.
        cal.dgvTurnos.CurrentCell = cal.dgvTurnos.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("codigo").Value) = codigo).Cells("codigo")
        For Each d In dias
            Dim c = Celda(cal, mes, d)
            Pulsar(c.DataGridView, c.ColumnIndex, c.RowIndex)
        Next
    End Sub

    Private Function Celda(cal As frmCalendarioMod, mes As Integer, dia As Integer) As DataGridViewCell
        ' Find also searches nested controls, and the month grids are named dgvMes1 to dgvMes12.
        Dim dgv = CType(cal.Controls.Find("dgvMes" & mes, True)(0), DataGridView)
        ' The day's cell is the first one whose value equals the day number.
        Return dgv.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).First(Function(x) Equals(x.Value, dia))
    End Function

    Private Sub Sql(sql As String, ParamArray valores As Object())
        ' Runs a statement through Fila and drops the row it returns.
        Fila(sql, valores)
    End Sub
End Class
