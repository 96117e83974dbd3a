Imports System.Data.SqlClient
Imports System.Reflection
Imports Main

' Job 9: Departments, from the "+" beside the employee editor's department combo (frmDepartamento, frmDepartamentoMod).
Public Class DepartmentTests
    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "EMPRESA" : ConfigApp.NumeroEjecuciones = 3
        Aplicacion.Rol = Aplicacion.roles.administrador
        ' Every confirmation answers Yes unless a test sets another answer.
        Pantalla.Respuesta = DialogResult.Yes
        Pantalla.Mensajes.Clear()
    End Sub

    ' The employee editor's "+" (a picture box) as a click reaches it.
    Private Sub Mas(m As frmUsuariosMod)
        ' The "+" is a picture box with no PerformClick, so reflection calls the protected
        ' Control.OnClick to raise its Click.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m.pbAddDept, {EventArgs.Empty})
    End Sub

    ' Makes the department called nombre the grid's current row, as a click on it does.
    Private Sub Elegir(d As frmDepartamento, nombre As String)
        ' Column 1 holds the department name, and First throws if no row matches.
        d.dgvDepartamento.CurrentCell = d.dgvDepartamento.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = nombre).Cells(1)
    End Sub

    <Fact>
    Public Sub ADepartmentAddedAndRenamedFromTheEmployeeEditorIsGivenToTheNewEmployee()
        Dim main As New frmMain
        Pantalla.Ejecutar(Sub() main.Show())
        Pantalla.Mensajes.Clear()
        Dim cabecera As String = ""
        ' One handler serves the three forms the click chain opens: the employee editor, the
        ' department list opened from its "+", and the department editor opened from the list.
        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbNuevo.PerformClick(),
                          Sub(f)
                              If TypeOf f Is frmUsuariosMod Then
                                  Dim m = DirectCast(f, frmUsuariosMod)
                                  m.tbNombre.Text = "Dora Almacenera"
                                  ' Validating the children runs the name box's validation, as
                                  ' leaving the box would.
                                  m.ValidateChildren()
                                  Mas(m)
                                  ' After the list closes, the combo is given the renamed
                                  ' department by its text before saving.
                                  m.cmbDepartamento.Text = "Almacén Sur 2"
                                  m.btGuardar.PerformClick()
                              ElseIf TypeOf f Is frmDepartamento Then
                                  Dim d = DirectCast(f, frmDepartamento)
                                  ' Add opens the editor in insert mode, and Modify below opens it
                                  ' again in edit mode for the chosen row.
                                  d.btAnyadirDept.PerformClick()
                                  cabecera = d.dgvDepartamento.Columns(1).HeaderText
                                  Elegir(d, "Almacén Sur")
                                  d.btModificarDept.PerformClick()
                                  d.btCerrar.PerformClick()
                              ElseIf TypeOf f Is frmDepartamentoMod Then
                                  Dim dm = DirectCast(f, frmDepartamentoMod)
                                  ' Insert mode names the department and edit mode renames it, so
                                  ' the saved employee must end up in "Almacén Sur 2".
                                  dm.tbNombre.Text = If(dm.modoForm = BDInterfazLink.Modo.Insercion, "Almacén Sur", "Almacén Sur 2")
                                  dm.btOK.PerformClick()
                              End If
                          End Sub)
        ' Exactly these two messages appear, in this order: the insert, then the rename.
        Assert.Equal({"Registro añadido", "Registro actualizado"}, Pantalla.Mensajes)
        Assert.Equal("Nombre", cabecera)
        ' The join reads the department name of the employee just saved.
        Assert.Equal("Almacén Sur 2", CStr(Fila("SELECT D.sName FROM TB_USER U JOIN TB_USER_DEPT D ON U.nDepartmentIdn = D.nDepartmentIdn WHERE U.sUserName = @p0", "Dora Almacenera")(0)))
        main.Dispose()
    End Sub

    ' Runs a step on the department list, opened from a new employee's "+"; editor handles frmDepartamentoMod.
    Private Sub EnLaLista(paso As Action(Of frmDepartamento), Optional editor As Action(Of frmDepartamentoMod) = Nothing)
        Dim main As New frmMain
        Pantalla.Ejecutar(Sub() main.Show())
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbNuevo.PerformClick(),
                          Sub(f)
                              If TypeOf f Is frmUsuariosMod Then
                                  ' The "+" opens the list, which is handled below, and the
                                  ' employee editor is then cancelled, so no employee is saved.
                                  Mas(DirectCast(f, frmUsuariosMod))
                                  DirectCast(f, frmUsuariosMod).btCancelar.PerformClick()
                              ElseIf TypeOf f Is frmDepartamento Then
                                  paso(DirectCast(f, frmDepartamento))
                                  DirectCast(f, frmDepartamento).btCerrar.PerformClick()
                              ElseIf TypeOf f Is frmDepartamentoMod Then
                                  ' editor is Nothing by default, so only a step that opens no
                                  ' department editor may leave it out.
                                  editor(DirectCast(f, frmDepartamentoMod))
                              End If
                          End Sub)
        main.Dispose()
    End Sub

    ' An employee with its login (role 3), outside any department.
    Private Function Empleado(nombre As String) As Integer
        ' The user row gets a start date and no department.
        Fila("INSERT INTO TB_USER (sUserName, nStartDate) VALUES (@p0, @p1)", nombre, #1/1/2031#)
        Dim id = CInt(Fila("SELECT nUserIdn FROM TB_USER WHERE sUserName = @p0", nombre)(0))
        ' An operator login with privilege 3 and an empty password, tied to the user row by
        ' nUserIdn.
        Fila("INSERT INTO TB_OPERATOR (sUserID, sPassword, nUserIdn, nPrivilegeIdn) VALUES (@p0, '', @p1, 3)", nombre, id)
        Return id
    End Function

    Private Function Rol(id As Integer) As Integer
        Return CInt(Fila("SELECT nPrivilegeIdn FROM TB_OPERATOR WHERE nUserIdn = @p0", id)(0))
    End Function

    <Fact>
    Public Sub TheManagerBecomesJefeAndTheOldOneEmpleado()
        ' Two role-3 employees, and a becomes the manager first.
        Dim a = Empleado("Jefa Uno"), b = Empleado("Jefe Dos")
        EnLaLista(Sub(d) d.btAnyadirDept.PerformClick(),
                  Sub(dm)
                      dm.tbNombre.Text = "Compras Jefes"
                      dm.cmbResponsableDept.SelectedValue = a
                      dm.btOK.PerformClick()
                  End Sub)
        Dim dept = CInt(Fila("SELECT nDepartmentIdn FROM TB_USER_DEPT WHERE sName = @p0", "Compras Jefes")(0))
        ' Naming a as manager raised it to 4 and moved it into the department, while b stays 3.
        Assert.Equal({4, 3}, {Rol(a), Rol(b)})
        Assert.Equal(dept, CInt(Fila("SELECT nDepartmentIdn FROM TB_USER WHERE nUserIdn = @p0", a)(0)))
        EnLaLista(Sub(d)
                      Elegir(d, "Compras Jefes")
                      d.btModificarDept.PerformClick()
                  End Sub,
                  Sub(dm)
                      dm.cmbResponsableDept.SelectedValue = b
                      dm.btOK.PerformClick()
                  End Sub)
        ' Changing the manager to b swaps the roles: a goes back to 3 and b goes to 4.
        Assert.Equal({3, 4}, {Rol(a), Rol(b)})
        ' The department now points at b, and b has been moved into it.
        Dim r = Fila("SELECT idUserRespDept, (SELECT nDepartmentIdn FROM TB_USER WHERE nUserIdn = @p1) FROM TB_USER_DEPT WHERE nDepartmentIdn = @p0", dept, b)
        Assert.Equal({b, dept}, {CInt(r(0)), CInt(r(1))})
        ' The manager moved out of the department in the employee editor goes back to empleado.
        Dim main As New frmMain
        Pantalla.Ejecutar(Sub() main.Show())
        main.fUsuarios.tbFiltro.Text = "Jefe Dos"
        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbEdit.PerformClick(),
                          Sub(f)
                              ' -1 leaves the employee in no department.
                              DirectCast(f, frmUsuariosMod).cmbDepartamento.SelectedValue = -1
                              DirectCast(f, frmUsuariosMod).btGuardar.PerformClick()
                          End Sub)
        main.Dispose()
        ' Once out of the department it managed, b is 3 again and the department has no manager
        ' (0).
        Assert.Equal(3, Rol(b))
        Assert.Equal(0, CInt(Fila("SELECT idUserRespDept FROM TB_USER_DEPT WHERE nDepartmentIdn = @p0", dept)(0)))
    End Sub

    <Fact>
    Public Sub ARepeatedNameIsRefusedAndAUsedDepartmentIsNotDeleted()
        Dim id = Empleado("Usa Dept")
        EnLaLista(Sub(d)
                      d.btAnyadirDept.PerformClick()
                      ' Both adds use the same name, and the editor handler runs for each.
                      d.btAnyadirDept.PerformClick()
                  End Sub,
                  Sub(dm)
                      dm.tbNombre.Text = "Taller Único"
                      dm.btOK.PerformClick()
                      ' The second OK is refused with the duplicate message and leaves the editor
                      ' open, so it is cancelled.
                      If dm.Visible Then dm.btCancelar.PerformClick()
                  End Sub)
        Assert.Equal({"Registro añadido", "Ya existe un departamento con ese nombre"}, Pantalla.Mensajes)
        Assert.Equal(1, CInt(Fila("SELECT COUNT(*) FROM TB_USER_DEPT WHERE sName = @p0", "Taller Único")(0)))
        Dim dept = CInt(Fila("SELECT nDepartmentIdn FROM TB_USER_DEPT WHERE sName = @p0", "Taller Único")(0))
        ' The employee is put in the department directly in the table, so the department is now in
        ' use.
        Fila("UPDATE TB_USER SET nDepartmentIdn = @p0 WHERE nUserIdn = @p1", dept, id)
        ' OK is the answer from here on, and with it the delete below goes ahead once it is
        ' allowed.
        Pantalla.Respuesta = DialogResult.OK
        EnLaLista(Sub(d)
                      Elegir(d, "Taller Único")
                      d.btBorrarDept.PerformClick()
                  End Sub)
        ' The department is in use, so the delete is refused before any confirmation is asked.
        Assert.Equal({"No se puede borrar el departamento porque tiene empleados"}, Pantalla.Mensajes)
        ' Setting -1 frees the department again.
        Fila("UPDATE TB_USER SET nDepartmentIdn = -1 WHERE nUserIdn = @p0", id)
        EnLaLista(Sub(d)
                      Elegir(d, "Taller Único")
                      d.btBorrarDept.PerformClick()
                  End Sub)
        ' Only the confirmation appears, and the row is gone afterwards.
        Assert.Equal({"¿Seguro que desea borrar Taller Único?"}, Pantalla.Mensajes)
        Assert.Null(Fila("SELECT 1 FROM TB_USER_DEPT WHERE sName = @p0", "Taller Único"))
        ' Back to the answer the constructor set.
        Pantalla.Respuesta = DialogResult.Yes
    End Sub
End Class
