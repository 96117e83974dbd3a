Imports System.Data.SqlClient
Imports Main

' Job 8: Employees, from frmMain's "Empleados" (frmUsuarios) through the employee editor (frmUsuariosMod).
Public Class EmployeeTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this set-up runs before every test. The static
    ''' state it sets (mode, client code, administrator role, a Yes answer to every message box) is
    ''' shared by all tests, which is why tests that change the role or the cap put them back.
    ''' </summary>
    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "EMPRESA" : ConfigApp.NumeroEjecuciones = 3
        Aplicacion.Rol = Aplicacion.roles.administrador
        Pantalla.Respuesta = DialogResult.Yes
        ' Messages left by an earlier test are dropped, so UltimoMensaje and the message lists
        ' asserted below hold only this test's texts.
        Pantalla.Mensajes.Clear()
    End Sub

    ' The main window with its Employees screen, as the program opens it; the filter box narrows the grid.
    Private Function Empleados(filtro As String) As frmMain
        ' Show and the Employees button run inside Pantalla.Ejecutar, so any message box or modal
        ' form they raise is answered by its timer instead of blocking the test.
        Dim main As New frmMain
        Pantalla.Ejecutar(Sub()
                              main.Show()
                              main.tsbEmpleados.PerformClick()
                          End Sub)
        ' The filter is set once the screen exists, and every later reload of the grid after a
        ' save or delete keeps it, so each test sees just its own employees.
        main.fUsuarios.tbFiltro.Text = filtro
        Return main
    End Function

    ''' <summary>
    ''' The department is inserted straight into the table and its id is read back by name, so the
    ''' name passed in must be unique among departments for the id to be the new one.
    ''' </summary>
    Private Function Departamento(nombre As String) As Integer
        Fila("INSERT INTO TB_USER_DEPT (sName) VALUES (@p0)", nombre)
        Return CInt(Fila("SELECT nDepartmentIdn FROM TB_USER_DEPT WHERE sName = @p0", nombre)(0))
    End Function

    ' "Nuevo empleado": the name (leaving it proposes login and password), department, start date, contact data; Guardar.
    Private Sub Alta(main As frmMain, nombre As String, Optional dept As Integer = -1, Optional alta As Date = #1/1/2031#)
        ' The editor is modal, so its fields are filled inside the dialog handler, which Pantalla
        ' calls once the form is visible; Guardar then saves and closes it.
        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbNuevo.PerformClick(),
                          Sub(f)
                              Dim m = DirectCast(f, frmUsuariosMod)
                              m.tbNombre.Text = nombre
                              ' ValidateChildren raises the name box's validation as leaving it
                              ' would, which is what proposes the login and password; without it
                              ' the first test would find no login to assert.
                              m.ValidateChildren()
                              m.cmbDepartamento.SelectedValue = dept
                              ' The default literal is month-first, so it means 1 January 2031.
                              m.dtpFechaAlta.Value = alta
                              m.tbEmail.Text = "emp@ejemplo.example"
                              m.tbTelefono.Text = "600100200"
                              m.btGuardar.PerformClick()
                          End Sub)
    End Sub

    <Fact>
    Public Sub AnEmployeeIsAddedEditedAndDeletedAndLogsInWithItsLogin()
        Dim dept = Departamento("Recepción Zoila")
        Dim main = Empleados("Zoila Empleada")
        Alta(main, "Zoila Empleada", dept)
        Dim g = main.fUsuarios.dgvUsuarios
        ' The filter is the full name, so exactly one row proves the save.
        Assert.Equal(1, g.Rows.Count)
        ' Cell 2 shows the department's name rather than its id, and the start-date column (5) is
        ' formatted day first.
        Assert.Equal({"Nombre", "Recepción Zoila", "dd/MM/yyyy"}, {g.Columns(1).HeaderText, CStr(g.Rows(0).Cells(2).Value), g.Columns(5).DefaultCellStyle.Format})
        Dim id = CInt(g.Rows(0).Cells(0).Value)
        ' The proposed login and password are both the first word of the name; the password is
        ' checked in the MD5 form Admin.getMD5 produces.
        Assert.True(Admin.ComprobarLoginPass("Zoila", Admin.getMD5("Zoila")))
        ' The login resolves back to the same id, and a new employee gets role 3.
        Assert.Equal({id, 3}, {Admin.CargarIdUsuario("Zoila"), Admin.CargarRol("Zoila")})
        Assert.Equal("ES", Idioma.cargarIdiomaUsuario("Zoila"))

        Dim login As String = Nothing
        ' Edit opens the row selected in the grid, here the only one; the handler reads the login
        ' shown and changes just the phone.
        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbEdit.PerformClick(),
                          Sub(f)
                              Dim m = DirectCast(f, frmUsuariosMod)
                              login = m.tbSUserId.Text
                              m.tbTelefono.Text = "600999888"
                              m.btGuardar.PerformClick()
                          End Sub)
        Assert.Equal("Zoila", login)
        Dim u = Fila("SELECT sTelNumber, sEmail, nStartDate, nEndDate, nDepartmentIdn FROM TB_USER WHERE nUserIdn = @p0", id)
        ' E-mail, start date and department survive the edit, and the end date stays NULL because
        ' its picker was never checked.
        Assert.Equal(New Object() {"600999888", "emp@ejemplo.example", #1/1/2031#, DBNull.Value, dept}, u.ItemArray)

        ' Delete asks for confirmation; Pantalla records the text and clicks Yes, as the
        ' constructor set.
        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbBorrar.PerformClick())
        Assert.Equal("Borrar Zoila Empleada?", Pantalla.UltimoMensaje())
        Assert.Equal(0, g.Rows.Count)
        ' Deleting removes the employee row by id, and the operator and language rows keyed by its
        ' login.
        Assert.Null(Fila("SELECT 1 FROM TB_USER WHERE nUserIdn = @p0", id))
        Assert.Null(Fila("SELECT 1 FROM TB_OPERATOR WHERE sUserID = @p0", "Zoila"))
        Assert.Null(Fila("SELECT 1 FROM TB_USER_LANG WHERE usuario = @p0", "Zoila"))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub NewDatesChangeTheProRataOfTheEmployeesCalendarsAndAreKept()
        Dim main = Empleados("Prorrata Pérez")
        Alta(main, "Prorrata Pérez", alta:=#3/1/2040#)
        Dim id = CInt(main.fUsuarios.dgvUsuarios.Rows(0).Cells(0).Value)
        ' Calendar rows for both years are written directly (30 days, 1700 hours each), so the
        ' save below has values to prorate.
        For Each a In {2040, 2041}
            Fila("INSERT INTO CALENDARIO_USUARIOS (codUsu, Anyo, nDiasVac, nHorasConv) VALUES (@p0, @p1, 30, 1700)", id, a)
        Next
        ' Start moved to 1 July 2041 and end set to 30 September 2041: 92 of the 365 days of 2041 (of 30 days and
        ' 1700 hours, with no general calendar for it), none of 2040.
        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbEdit.PerformClick(),
                          Sub(f)
                              Dim m = DirectCast(f, frmUsuariosMod)
                              m.dtpFechaAlta.Value = #7/1/2041#
                              m.dtpFechaBaja.Value = #9/30/2041#
                              ' The end picker must be checked as well; an unchecked one is stored
                              ' as no end date, as the first test shows.
                              m.dtpFechaBaja.Checked = True
                              m.btGuardar.PerformClick()
                          End Sub)
        ' Both years are joined into one row, so a single read gives 2041's days and hours
        ' followed by 2040's.
        Dim c = Fila("SELECT a.nDiasVac, a.nHorasConv, b.nDiasVac, b.nHorasConv FROM CALENDARIO_USUARIOS a, CALENDARIO_USUARIOS b WHERE a.codUsu = @p0 AND b.codUsu = @p0 AND a.Anyo = 2041 AND b.Anyo = 2040", id)
        ' 30×92/365 ≈ 7.56 and 1700×92/365 ≈ 428.49, so the expected 8 and 429 are both rounded
        ' up; 2040 drops to 0 since all of it lies before the new start.
        Assert.Equal({8, 429, 0, 0}, c.ItemArray.Select(Function(v) CInt(v)))
        ' Opened and saved again without changes, the end date stays.
        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbEdit.PerformClick(),
                          Sub(f) DirectCast(f, frmUsuariosMod).btGuardar.PerformClick())
        Assert.Equal(#9/30/2041#, Fila("SELECT nEndDate FROM TB_USER WHERE nUserIdn = @p0", id)(0))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub TheEmployeeCapRefusesTheNextOne()
        Dim main = Empleados("Tope Pérez")
        ' The cap is set to the current count, so the very next employee is over it.
        Dim n = Usuarios.ObtenerNumeroEmpleados()
        ConfigApp.MaxEmpleados = n
        Alta(main, "Tope Pérez")
        Assert.StartsWith("Ha llegado al numero máximo de empleados", Pantalla.UltimoMensaje())
        Assert.Equal(n, Usuarios.ObtenerNumeroEmpleados())
        ' One more slot lets the same name through, and the filtered grid shows one row, so the
        ' refused attempt left nothing behind.
        ConfigApp.MaxEmpleados = n + 1
        Alta(main, "Tope Pérez")
        Assert.Equal(1, main.fUsuarios.dgvUsuarios.Rows.Count)
        ' The cap is static and shared, so it is put back high for the other tests.
        ConfigApp.MaxEmpleados = 99999
        main.Dispose()
    End Sub

    <Fact>
    Public Sub RolesThreeAndFourOnlyViewAnEmployeeWithItsDates()
        Dim main = Empleados("Vista Ruiz")
        Alta(main, "Vista Ruiz", alta:=#2/15/2031#)
        For Each r In {Aplicacion.roles.empleado, Aplicacion.roles.jefeDept}
            ' The role is set before Edit is pressed, so the editor opens in that role's mode.
            Aplicacion.Rol = r
            Dim visto As Object() = Nothing
            Pantalla.Ejecutar(Sub() main.fUsuarios.tsbEdit.PerformClick(),
                              Sub(f)
                                  Dim m = DirectCast(f, frmUsuariosMod)
                                  ' Values are read inside the handler because Cancel closes the
                                  ' form right after.
                                  visto = {m.modoForm, m.btGuardar.Enabled, m.tbNombre.ReadOnly, m.cmbDepartamento.Enabled, m.tbSUserId.Text, m.dtpFechaAlta.Value}
                                  m.btCancelar.PerformClick()
                              End Sub)
            ' Both roles get mode 0, no Guardar, a read-only name and a locked department, yet
            ' still see the login and the 15 February 2031 start date.
            Assert.Equal(New Object() {0, False, True, False, "Vista", #2/15/2031#}, visto)
        Next
        Aplicacion.Rol = Aplicacion.roles.administrador
        main.Dispose()
    End Sub

    <Fact>
    Public Sub TheFilterMatchesNameOrDepartmentAndStaysAfterAReload()
        ' The lower-case filter with an apostrophe is already set when the employees are added, so
        ' the reload after each save applies it.
        Dim main = Empleados("o'filtro")
        Alta(main, "Filomena O'Filtro")
        Alta(main, "Otilio Sin Nombre", Departamento("Filtro Sur"))
        Dim nombres = Function() main.fUsuarios.dgvUsuarios.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value))
        ' Only the first name contains the filter text: matching ignores case and takes the
        ' apostrophe literally.
        Assert.Equal({"Filomena O'Filtro"}, nombres())
        ' An upper-case department name matches the second employee through its department alone.
        main.fUsuarios.tbFiltro.Text = "FILTRO SUR"
        Assert.Equal({"Otilio Sin Nombre"}, nombres())
        ' Wildcards and brackets typed in the middle match themselves.
        Alta(main, "Casimiro [Filtro*Norte]")
        ' Brackets and the asterisk are matched as plain characters, not as patterns.
        main.fUsuarios.tbFiltro.Text = "[filtro*norte]"
        Assert.Equal({"Casimiro [Filtro*Norte]"}, nombres())
        main.Dispose()
    End Sub

    ' The employee last clicked is gone once deleted: Edit and Delete then do nothing until another row is clicked,
    ' neither past the last row nor on the employee who now stands where it stood.
    <Fact>
    Public Sub EditAndDeleteDoNothingOnceTheClickedEmployeeIsGone()
        Dim main = Empleados("Ortizbaja")
        Alta(main, "Restouno Ortizbaja")
        Alta(main, "Restodos Ortizbaja")
        Alta(main, "Restotres Ortizbaja")
        Dim g = main.fUsuarios.dgvUsuarios
        Dim nombres = Function() g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
        ' Row 1 is the middle of the three; its name is the one the click deletes, and the other
        ' two must remain.
        Dim pulsada = nombres()(1), quedan = nombres().Where(Function(n) n <> pulsada).ToArray()
        Dim abierto As Form = Nothing
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub()
                              ' One click on row 1, then Delete (answered Yes), then Edit and
                              ' Delete again with no further click.
                              Pulsar(g, 1, 1)
                              main.fUsuarios.tsbBorrar.PerformClick()
                              main.fUsuarios.tsbEdit.PerformClick()
                              main.fUsuarios.tsbBorrar.PerformClick()
                          End Sub,
                          Sub(f)
                              ' Any modal form that opens is recorded and closed, so an editor
                              ' opened by the second press shows up in the assert.
                              abierto = f
                              f.Close()
                          End Sub)
        ' There is just one confirmation, naming the clicked employee, so the second Delete asked
        ' nothing.
        Assert.Equal({"Borrar " & pulsada & "?"}, Pantalla.Mensajes)
        Assert.Null(abierto)
        Assert.Equal(quedan, nombres())
        main.Dispose()
    End Sub
End Class
