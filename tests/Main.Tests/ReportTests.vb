Imports System.Data.SqlClient
Imports Main
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

' Jobs 13 and 14: the Excel reports of the main window's toolbar, written through the Excel stand-in and
' read back with NPOI, for a department of two employees under a general calendar painted in frmCalendarioMod.
Public Class ReportTests
    Implements IDisposable
    ''' <summary>
    ''' One generator shared by every instance, so each test draws its own year from the same
    ''' sequence instead of building a new generator each time.
    ''' </summary>
    Private Shared ReadOnly Azar As New Random()
    ''' <summary>
    ''' Six hex characters of a new Guid. Every name the test writes (department, shifts, employees)
    ''' carries it, so rows left by other tests or earlier runs never match this test's searches.
    ''' </summary>
    Private ReadOnly Id As String = Guid.NewGuid().ToString("N").Substring(0, 6)
    ''' <summary>
    ''' Next(7000) gives 0 to 6999, so each test works in a year from 2100 to 9099, apart from the
    ''' calendars other tests save. Anyo + 1 still stays a valid Date year.
    ''' </summary>
    Private ReadOnly Anyo As Integer = 2100 + Azar.Next(7000)
    Private ReadOnly Dept As String = "Dpt" & Id, Manana As String = "Mañana" & Id, Tarde As String = "Tarde" & Id
    ''' <summary>
    ''' Both names begin with Id, so typing Id in the report's search box lists exactly these
    ''' employees.
    ''' </summary>
    Private ReadOnly Empleados As String() = {Id & " Ana", Id & " Bea"}
    ''' <summary>
    ''' Employee and general workbooks land here; shift charts go in its Turnos subfolder.
    ''' </summary>
    Private ReadOnly Informes As String = Path.Combine(Aplicacion.CarpetaEjecutable, "InformesExcel")
    Private ReadOnly Ventana As New frmMain

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so this whole setup, the painted calendar
    ''' included, runs before every test.
    ''' </summary>
    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ' The tests that leave the year box alone expect files named with Anyo, so they rely on
        ' this default year.
        ConfigApp.CodCliente = "INFORMES" : ConfigApp.AñoDefault = Anyo : ConfigApp.NumeroEjecuciones = 3
        Aplicacion.Rol = Aplicacion.roles.administrador
        Pantalla.Ejecutar(Sub() Ventana.Show())
        frmMain.PlanContratado = 0
        Directory.CreateDirectory(Path.Combine(Informes, "Turnos"))
        ' Under the test runner the program's folder is the runner's, so it gets the templates built beside the tests.
        Dim plantillas = Directory.CreateDirectory(Path.Combine(Aplicacion.CarpetaEjecutable, "Plantillas")).FullName
        ' Copies each template and overwrites any copy left by an earlier test (the True
        ' argument), which would otherwise make File.Copy throw.
        For Each f In Directory.GetFiles(Path.Combine(Path.GetDirectoryName(GetType(ReportTests).Assembly.Location), "Plantillas"))
            File.Copy(f, Path.Combine(plantillas, Path.GetFileName(f)), True)
        Next
        Sql("INSERT INTO TB_USER_DEPT (sName) VALUES (@p0)", Dept)
        For Each e In Empleados
            ' The address is the name with its space turned into a dot; the mail test looks for
            ' that address in each message's To line. The start date lies before any test year.
            Sql("INSERT INTO TB_USER (sUserName, nDepartmentIdn, sEmail, nStartDate) VALUES (@p0, @p1, @p2, @p3)",
                e, CInt(Departamentos.ObtenerPKPorNombre(Dept)), e.Replace(" ", ".") & "@example.com", New Date(2020, 1, 1))
        Next
        ' Each pair is a shift name and its fill as an R|G|B triple. The report cells are later
        ' compared with these triples through Color.
        For Each t In {({Manana, "10|20|200"}), ({Tarde, "200|100|10"})}
            ' The code is the name's first letter plus Id ("M" or "T" followed by Id). Each shift
            ' has one 8:00–16:00 period of 8 hours.
            Sql("INSERT INTO TURNOS (codigo, nombre, color, nTramos, horas, tramo1HoraE, tramo1HorquillaE, tramo1HoraS, tramo1HorquillaS)" &
                " VALUES (@p0, @p1, @p2, 1, '8:0', '8:0', '8:0', '16:0', '16:0')", t(0).Substring(0, 1) & Id, t(0), t(1))
        Next
        ' The general calendar of the year, as a user paints it: 1-3 January Mañana, 1-2 February Tarde.
        Pantalla.Ejecutar(Sub() Ventana.tsbCalendario.PerformClick(),
                          Sub(f)
                              Dim cal = CType(f, frmCalendarioMod)
                              Pintar(cal, Manana, 1, 1, 2, 3)
                              Pintar(cal, Tarde, 2, 1, 2)
                              ' Saving is what stores the calendar. The assertion below fails the
                              ' setup if nothing was stored for Anyo.
                              cal.btGuardar.PerformClick()
                          End Sub)
        Assert.True(Calendarios.ExisteCalendarioAño(Anyo))
    End Sub

    <Fact>
    Public Sub EmployeeReportWritesAWorkbookPerEmployeeMailsItAndTheTrialCapStopsIt()
        ' Points mail row 1 at the local server. That server drops each message as a file under
        ' mailbox/new beside the accounts file, where the test reads it back.
        Sql("UPDATE ConfigMAIL SET servidor = @p0, usuario = @p1, email = @p2 WHERE id = 1", "127.0.0.1", "rpt", "rpt@example.com")
        ' Allows exactly one more print. For example, with 4 prints used the cap becomes 5: this
        ' report passes and the click at the end hits the trial message.
        ConfigApp.ImpresionesCalendarioMax = ConfigApp.ImpresionesCalendarioVeces + 1
        ' Cleared so that the Empty check below sees only this report's messages.
        Pantalla.Mensajes.Clear()
        Dim rpt = CrearInforme(Sub(r)
                                   r.tbUsuario.Text = Id
                                   r.chkIncluirTurnos.Checked = True
                                   r.chkEnviarMail.Checked = True
                               End Sub)
        Assert.Empty(Pantalla.Mensajes)
        ' The status shows mails sent over employees found: both were mailed.
        Assert.Equal(LANG.GetTextoLang("sMsgMailsEnviados") & " 2/2", rpt.lbEstado.Text)
        For Each e In Empleados
            Dim wb = Leer(Path.Combine(Informes, Anyo & " - " & e & ".xls")), hoja = wb.GetSheetAt(0)
            For Each d In {1, 2, 3}
                Assert.Equal({d.ToString(), "10|20|200"}, Dia(hoja, 1, d))
            Next
            Assert.Equal({"1", "200|100|10"}, Dia(hoja, 2, 1))
            ' DayOfWeek Mod 6 is 0 only for Sunday (0) and Saturday (6). An unpainted 4 January is
            ' therefore expected in the grey weekend fill and otherwise white.
            Assert.Equal({"4", If(New Date(Anyo, 1, 4).DayOfWeek Mod 6 = 0, "191|191|191", "255|255|255")}, Dia(hoja, 1, 4))
            ' The legend counts match the days painted in the setup: 3 in January for Mañana and 2
            ' in February for Tarde.
            Assert.Equal(3.0, Leyenda(wb, Manana))
            Assert.Equal(2.0, Leyenda(wb, Tarde))
            Assert.Equal(30.0, hoja.GetRow(32).GetCell(22).NumericCellValue) ' W33: holiday days
            Assert.Equal(1700.0, hoja.GetRow(38).GetCell(22).NumericCellValue) ' W39: agreement hours
            ' The extra schedule sheet is present because chkIncluirTurnos was ticked.
            Assert.Contains(LANG.GetTextoLang("sMsgHorarioTurnos") & " " & Anyo, Enumerable.Range(0, wb.NumberOfSheets).Select(Function(i) wb.GetSheetName(i)))
            ' The mailbox may hold other tests' mail, but the address carries Id, so Single finds
            ' exactly this employee's message and fails if there are none or two.
            Dim correo = Directory.GetFiles(Path.Combine(Path.GetDirectoryName(TestEnv.Cuentas()), "mailbox", "new")).Select(AddressOf File.ReadAllText).
                Single(Function(m) m.Contains("To: " & e.Replace(" ", ".") & "@example.com"))
            Assert.Contains("Subject: Calendario laboral " & Anyo & " - " & e, correo)
            Assert.Contains(Anyo & " - " & e & ".xls", correo)
        Next
        ' The department calendar writes no employee files to mail: the mail tick goes with its box.
        rpt.chkCalendarioDepartamento.Checked = True
        Assert.False(rpt.chkEnviarMail.Checked)
        ' The second report goes over the cap set above.
        Pantalla.Ejecutar(Sub() rpt.btCrearInforme.PerformClick())
        Assert.StartsWith("Cómo usuario en periodo de pruebas, ha superado", Pantalla.UltimoMensaje())
    End Sub

    <Fact>
    Public Sub AnEmployeeWhoseCalendarHoldsNoDaysIsWarnedAboutAndGetsNoReportNorMailNorShiftRow()
        Sql("UPDATE ConfigMAIL SET servidor = @p0, usuario = @p1, email = @p2 WHERE id = 1", "127.0.0.1", "rpt", "rpt@example.com")
        ' Gives the second employee her own calendar row for Anyo with no days in it.
        Sql("INSERT INTO CALENDARIO_USUARIOS (codUsu, Anyo) SELECT nUserIdn, @p1 FROM TB_USER WHERE sUserName = @p0", Empleados(1), Anyo)
        ' Two prints allowed: the employee report and the shift chart both run.
        ConfigApp.ImpresionesCalendarioMax = ConfigApp.ImpresionesCalendarioVeces + 2
        Pantalla.Mensajes.Clear()
        Dim rpt = CrearInforme(Sub(r)
                                   r.tbUsuario.Text = Id
                                   r.chkEnviarMail.Checked = True
                               End Sub)
        ' The single warning is for the employee with the empty calendar; the other one gets her
        ' report and mail.
        Assert.Equal({LANG.GetTextoLang("sMsgFalloCal")}, Pantalla.Mensajes)
        Assert.Equal(LANG.GetTextoLang("sMsgMailsEnviados") & " 1/2", rpt.lbEstado.Text)
        Assert.True(File.Exists(Path.Combine(Informes, Anyo & " - " & Empleados(0) & ".xls")))
        Assert.False(File.Exists(Path.Combine(Informes, Anyo & " - " & Empleados(1) & ".xls")))
        ' The shift chart: her row is left blank, not painted with the previous employee's days.
        Pantalla.Mensajes.Clear()
        GraficoDeEnero()
        Assert.Equal({LANG.GetTextoLang("sMsgFalloCal")}, Pantalla.Mensajes)
        Dim mes = Leer(Path.Combine(Informes, "Turnos", Dept & "_" & Anyo & "_Enero.xls")).GetSheetAt(0)
        ' Row 3 (zero-based) is the first employee, and columns 1 to 3 are days 1 to 3, painted in
        ' the Mañana fill.
        Assert.Equal({"10|20|200", "10|20|200", "10|20|200"}, {1, 2, 3}.Select(Function(c) Color(mes.GetRow(3).GetCell(c))))
        ' Row 4 is the employee with no days; none of her cells may carry the Mañana fill.
        Assert.DoesNotContain("10|20|200", {1, 2, 3}.Select(Function(c) Color(mes.GetRow(4).GetCell(c))))
    End Sub

    <Fact>
    Public Sub SearchTakesBracketsAsTextAndTheFoundEmployeesReportIsOpened()
        ' The name holds brackets and a percent sign.
        Dim eva = Id & " Eva [50%]"
        Sql("INSERT INTO TB_USER (sUserName, nDepartmentIdn, nStartDate) VALUES (@p0, @p1, @p2)", eva, CInt(Departamentos.ObtenerPKPorNombre(Dept)), New Date(2020, 1, 1))
        ConfigApp.ImpresionesCalendarioMax = ConfigApp.ImpresionesCalendarioVeces + 1
        Pantalla.Mensajes.Clear()
        ' Called with no count, this empties the open log so that the check at the end sees only
        ' this report's opens.
        TestEnv.Abiertos()
        CrearInforme(Sub(r)
                         ' The typed text ends in an unclosed bracket. The grid lists Eva only if
                         ' the search takes "[" as a plain character, and the other employees do
                         ' not match the longer text.
                         r.tbUsuario.Text = Id & " Eva [50"
                         Assert.Equal({eva}, r.dgvUsuarios.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CStr(x.Cells(1).Value)))
                     End Sub)
        Assert.Empty(Pantalla.Mensajes)
        ' The file name leaves out the characters a file name may not hold, and that file is the one opened.
        Dim informe = Path.Combine(Informes, Anyo & " - " & Id & " Eva 50%.xls")
        ' "[50%]" becomes "50%" in the file name.
        Assert.True(File.Exists(informe))
        ' Waits for at least one open request and checks that one of them names this workbook.
        Assert.Contains(TestEnv.Abiertos(1), Function(a) a.Contains(Anyo & " - " & Id & " Eva 50%.xls"))
    End Sub

    <Fact>
    Public Sub AReportOfAnotherYearCountsThatYearsDaysInItsLegend()
        ' The next year's general calendar, saved with no shift days yet.
        Sql("INSERT INTO CALENDARIO_GENERAL (Anyo, CadLab) VALUES (@p0, @p1)", Anyo + 1, New String("0"c, 1512))
        ConfigApp.ImpresionesCalendarioMax = ConfigApp.ImpresionesCalendarioVeces + 1
        Pantalla.Mensajes.Clear()
        CrearInforme(Sub(r)
                         ' With the year moved to Anyo + 1, the legend must count that year's
                         ' empty calendar and not the 3 and 2 days painted for Anyo.
                         r.nudAnyo.Value = Anyo + 1
                         r.chkCalendarioGeneral.Checked = True
                     End Sub)
        Assert.Empty(Pantalla.Mensajes)
        Dim wb = Leer(Path.Combine(Informes, Anyo + 1 & " - GENERAL.xls"))
        Assert.Equal(0.0, Leyenda(wb, Manana))
        Assert.Equal(0.0, Leyenda(wb, Tarde))
    End Sub

    <Fact>
    Public Sub ShiftChartWritesARowPerEmployeeUnderItsDepartmentForAMonthAndTheYear()
        ' Two prints allowed: the January chart and the whole-year chart. The third click at the
        ' end meets the cap.
        ConfigApp.ImpresionesCalendarioMax = ConfigApp.ImpresionesCalendarioVeces + 2
        Pantalla.Mensajes.Clear()
        Dim g = GraficoDeEnero()
        Pantalla.Ejecutar(Sub()
                              ' The whole-year box also writes the annual workbook, named without
                              ' a month.
                              g.chkTodoAnyo.Checked = True
                              g.btCrearInforme.PerformClick()
                          End Sub)
        Assert.Empty(Pantalla.Mensajes)
        Dim mes = Leer(Path.Combine(Informes, "Turnos", Dept & "_" & Anyo & "_Enero.xls")).GetSheetAt(0)
        ' Row 2 holds the department heading, then one row per employee in insert order.
        Assert.Equal({Dept, Empleados(0), Empleados(1)}, {2, 3, 4}.Select(Function(r) mes.GetRow(r).GetCell(0).StringCellValue))
        For Each r In {3, 4}
            ' Neither employee has a calendar of her own, so both follow the general calendar's
            ' January days.
            Assert.Equal({"10|20|200", "10|20|200", "10|20|200"}, {1, 2, 3}.Select(Function(c) Color(mes.GetRow(r).GetCell(c))))
        Next
        ' An offset of -1 gives the cell left of the shift's name in the legend, which holds the
        ' shift's colour.
        Assert.Equal("10|20|200", Color(Celda(mes, Manana, -1)))
        Dim anual = Leer(Path.Combine(Informes, "Turnos", Dept & "_" & Anyo & ".xls")).GetSheetAt(0)
        ' The annual sheet runs month after month, so February's block starts lower, with its
        ' heading at row 5.
        Assert.Equal(Anyo & " Febrero", anual.GetRow(5).GetCell(4).StringCellValue)
        Assert.Equal({Dept, Empleados(0)}, {7, 8}.Select(Function(r) anual.GetRow(r).GetCell(0).StringCellValue))
        Assert.Equal({"200|100|10", "200|100|10"}, {1, 2}.Select(Function(c) Color(anual.GetRow(8).GetCell(c))))
        Assert.Equal("200|100|10", Color(Celda(anual, Tarde, -1)))
        Pantalla.Ejecutar(Sub() g.btCrearInforme.PerformClick())
        Assert.StartsWith("Cómo usuario en periodo de pruebas, ha superado", Pantalla.UltimoMensaje())
    End Sub

    ' "Empleado" (frmCalendariosRpt) from the toolbar, set up as a user does, then "Crear informe".
    Private Function CrearInforme(ajustes As Action(Of frmCalendariosRpt)) As frmCalendariosRpt
        ' Set inside the lambda; it stays Nothing until the toolbar click has run.
        Dim rpt As frmCalendariosRpt = Nothing
        Pantalla.Ejecutar(Sub()
                              Ventana.tsbCalIndividualExcel.PerformClick()
                              rpt = Ventana.fCalendariosRpt
                              ' The settings run after the screen opens and before "Crear
                              ' informe", so checks placed in them see the search grid before any
                              ' report is written.
                              ajustes(rpt)
                              rpt.btCrearInforme.PerformClick()
                          End Sub)
        Return rpt
    End Function

    ' "Dept./Mes" (frmGraficoTurnos) from the toolbar: January of the test's department, "Crear informe".
    Private Function GraficoDeEnero() As frmGraficoTurnos
        Dim g As frmGraficoTurnos = Nothing
        Pantalla.Ejecutar(Sub()
                              Ventana.tsbExportExcelCalDept.PerformClick()
                              g = Ventana.fGraficoTurnos
                              ' Index 0 is January, which gives the "_Enero" file name.
                              g.cmbMes.SelectedIndex = 0
                              ' If the department were missing from the list, IndexOf would give
                              ' -1 and SetItemChecked would throw.
                              g.lstDepartamentos.SetItemChecked(g.lstDepartamentos.Items.IndexOf(Dept), True)
                              g.btCrearInforme.PerformClick()
                          End Sub)
        Return g
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after each Fact, so every test's main window is closed along with
        ' the screens it opened.
        Ventana.Dispose()
    End Sub

    Private Shared Sub Sql(texto As String, ParamArray valores() As Object)
        Using cn As New SqlConnection(ConfigBD.StringConexionBD), cmd As New SqlCommand(texto, cn)
            For i = 0 To valores.Length - 1
                ' Values bind in order as @p0, @p1, …; AddWithValue takes each parameter's type
                ' from its value, such as a Date for nStartDate.
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function Hueco(mes As Integer, dia As Integer) As Integer
        ' Gives the day's place in a Monday-first grid of 7 columns. DayOfWeek counts Sunday as 0,
        ' and adding 6 Mod 7 turns Monday into 0 and Sunday into 6. If 1 January is a Wednesday
        ' (3), the first day sits at (3+6) Mod 7 = 2; day 6 gives 2+5 = 7, which is column 0 of
        ' row 1.
        Return (CInt(New Date(Anyo, mes, 1).DayOfWeek) + 6) Mod 7 + dia - 1
    End Function

    Private Sub Pintar(cal As frmCalendarioMod, turno As String, mes As Integer, ParamArray dias() As Integer)
        ' Makes the named shift the current cell, as a user picking it would; First throws if no
        ' row has that name.
        cal.dgvTurnos.CurrentCell = cal.dgvTurnos.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("nombre").Value = turno).Cells("codigo")
        ' The month grids are looked up by name through nested controls (the True argument).
        Dim dgv = cal.Controls.Find("dgvMes" & mes, True)(0)
        For Each d In dias
            ' The column is the grid place Mod 7 and the row is the place \ 7. Pulsar raises the
            ' grid's mouse-down as a left click.
            Pulsar(dgv, Hueco(mes, d) Mod 7, Hueco(mes, d) \ 7)
        Next
    End Sub

    Private Shared Function Leer(f As String) As HSSFWorkbook
        Using fs = File.OpenRead(f)
            ' The workbook is read fully from the stream, so the file is closed when the function
            ' returns.
            Return New HSSFWorkbook(fs)
        End Using
    End Function

    Private Shared Function Color(c As ICell) As String
        ' Cells without a solid fill give an empty string, so an unpainted cell never equals a
        ' colour triple.
        If c.CellStyle.FillPattern <> FillPattern.SolidForeground Then Return ""
        Return String.Join("|", CType(c.CellStyle, HSSFCellStyle).FillForegroundColorColor.RGB)
    End Function

    ''' <summary>Day d of month mes in the employee report's year grid (months B/J/R/Z from rows 4, 13, 22): its value and fill.</summary>
    Private Function Dia(hoja As ISheet, mes As Integer, d As Integer) As String()
        ' Months sit four to a band: each band is 9 rows tall and each month 8 columns wide. For
        ' June (mes 6), day 1 with a grid place of 2 is row 3+9+0 = 12 and column 1+8+2 = 11.
        Dim c = hoja.GetRow(3 + ((mes - 1) \ 4) * 9 + Hueco(mes, d) \ 7).GetCell(1 + ((mes - 1) Mod 4) * 8 + Hueco(mes, d) Mod 7)
        ' The day number is read as a number and turned to text, so day 1 compares as "1".
        Return {c.NumericCellValue.ToString(), Color(c)}
    End Function

    ''' <summary>The cell desp columns from the one holding texto.</summary>
    Private Shared Function Celda(hoja As ISheet, texto As String, desp As Integer) As ICell
        ' LastRowNum is zero-based, hence the +1. Absent rows are skipped, and First throws if no
        ' string cell holds the text.
        Dim c = (From r In Enumerable.Range(0, hoja.LastRowNum + 1) Let fila = hoja.GetRow(r) Where fila IsNot Nothing
                 From x In fila.Cells Where x.CellType = CellType.String AndAlso x.StringCellValue = texto Select x).First()
        Return c.Row.GetCell(c.ColumnIndex + desp)
    End Function

    ''' <summary>The day count (column M) beside a shift's name in the legend, on the first sheet or the overflow one.</summary>
    Private Shared Function Leyenda(wb As HSSFWorkbook, turno As String) As Double
        ' Takes the first sheet whose column C (index 2) names the shift, then reads the cell 10
        ' columns to its right. The ?. operators step over rows and cells that do not exist.
        Return Enumerable.Range(0, wb.NumberOfSheets).Select(Function(i) wb.GetSheetAt(i)).
            Where(Function(h) Enumerable.Range(0, h.LastRowNum + 1).Any(Function(r) h.GetRow(r)?.GetCell(2)?.ToString() = turno)).
            Select(Function(h) Celda(h, turno, 10).NumericCellValue).First()
    End Function
End Class
