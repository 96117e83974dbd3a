Imports System.Data.SqlClient
Imports Main

' Job 8: Employees, from frmMain's "Empleados" (frmUsuarios) through the employee editor (frmUsuariosMod).
Public Class EmployeeTests
    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "EMPRESA" : ConfigApp.NumeroEjecuciones = 3
        Aplicacion.Rol = Aplicacion.roles.administrador
        Pantalla.Respuesta = DialogResult.Yes
        Pantalla.Mensajes.Clear()
    End Sub

    ' The main window with its Employees screen, as the program opens it; the filter narrows the grid to one name.
    Private Function Empleados(filtro As String) As frmMain
        Dim main As New frmMain
        Pantalla.Ejecutar(Sub()
                              main.Show()
                              main.tsbEmpleados.PerformClick()
                          End Sub)
        main.fUsuarios.tbFiltro.Text = filtro
        Return main
    End Function

    Private Function Fila(sql As String, ParamArray valores As Object()) As DataRow
        Using cn As New SqlConnection(ConfigBD.StringConexionBD), cmd As New SqlCommand(sql, cn)
            For i = 0 To valores.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, valores(i)) : Next
            Dim dt As New DataTable
            cn.Open()
            dt.Load(cmd.ExecuteReader())
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
        End Using
    End Function

    ' A new employee through the editor: name (which proposes login and password), department, start date, contact data.
    Private Sub Alta(main As frmMain, nombre As String, Optional dept As Object = -1, Optional alta As Date = #1/1/2031#)
        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbNuevo.PerformClick(),
                          Sub(f)
                              Dim m = DirectCast(f, frmUsuariosMod)
                              m.tbNombre.Text = nombre
                              m.ValidateChildren()
                              m.cmbDepartamento.SelectedValue = dept
                              m.dtpFechaAlta.Value = alta
                              m.tbEmail.Text = "emp@ejemplo.example"
                              m.tbTelefono.Text = "600100200"
                              m.btGuardar.PerformClick()
                          End Sub)
    End Sub

    <Fact>
    Public Sub AnEmployeeIsAddedFoundEditedAndDeletedAndLogsInWithItsLogin()
        Dim main = Empleados("Zoila Empleada")
        Alta(main, "Zoila Empleada")
        Dim g = main.fUsuarios.dgvUsuarios
        Assert.Equal(1, g.Rows.Count)
        Dim id = CInt(g.Rows(0).Cells(0).Value)
        Dim op = Fila("SELECT sUserID, sPassword, nPrivilegeIdn FROM TB_OPERATOR WHERE nUserIdn = @p0", id)
        Assert.Equal("Zoila", op("sUserID"))
        Assert.True(Admin.ComprobarLoginPass("Zoila", Admin.getMD5("Zoila")))
        Assert.Equal(3, CInt(op("nPrivilegeIdn")))
        Assert.Equal("ES", Idioma.cargarIdiomaUsuario("Zoila"))

        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbEdit.PerformClick(),
                          Sub(f)
                              Dim m = DirectCast(f, frmUsuariosMod)
                              Assert.Equal("Zoila", m.tbSUserId.Text)
                              m.tbTelefono.Text = "600999888"
                              m.btGuardar.PerformClick()
                          End Sub)
        Dim u = Fila("SELECT sTelNumber, sEmail, nStartDate, nEndDate, nDepartmentIdn FROM TB_USER WHERE nUserIdn = @p0", id)
        Assert.Equal("600999888", u("sTelNumber"))
        Assert.Equal("emp@ejemplo.example", u("sEmail"))
        Assert.Equal(#1/1/2031#, u("nStartDate"))
        Assert.True(IsDBNull(u("nEndDate")))

        Pantalla.Ejecutar(Sub() main.fUsuarios.tsbBorrar.PerformClick())
        Assert.Equal("Borrar Zoila Empleada?", Pantalla.UltimoMensaje())
        Assert.Equal(0, g.Rows.Count)
        Assert.Null(Fila("SELECT 1 FROM TB_USER WHERE nUserIdn = @p0", id))
        Assert.Null(Fila("SELECT 1 FROM TB_OPERATOR WHERE sUserID = @p0", "Zoila"))
        Assert.Null(Fila("SELECT 1 FROM TB_USER_LANG WHERE usuario = @p0", "Zoila"))
        main.Dispose()
    End Sub
End Class
