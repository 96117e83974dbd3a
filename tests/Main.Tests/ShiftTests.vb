Imports Main

' Job 11: shifts from the main window's "Turnos" button (frmTurnos, frmTurnosMod).
Public Class ShiftTests
    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "EMPRESA1" : ConfigApp.NumeroEjecuciones = 3
        Aplicacion.Rol = Aplicacion.roles.administrador : Aplicacion.IdUsuario = 0 : Aplicacion.usuarioSesion = "admin"
    End Sub

    <Fact>
    Public Sub Explore()
        Dim main As New frmMain
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub()
                              main.Show()
                              main.tsbTurnos.PerformClick()
                          End Sub)
        Dim turnos = main.fTurnos
        Dim codigo = "T" & Now.ToString("HHmmss")
        Pantalla.Ejecutar(Sub() turnos.tsbNuevo.PerformClick(),
                          Sub(f)
                              Dim m = DirectCast(f, frmTurnosMod)
                              m.tbCodigo.Text = codigo
                              m.tbNombre.Text = "Turno " & codigo
                              m.nudNTramos.Value = 1
                              m.nudNTramos.Value = 1
                              m.tbComentarios.Text = "comentario"
                              m.btGuardar.PerformClick()
                          End Sub)
        Console.WriteLine(String.Join(" / ", Pantalla.Mensajes))
        Dim dt = myADO.getSQL("SELECT * FROM TURNOS WHERE codigo = '" & codigo & "'")
        For Each c As DataColumn In dt.Columns
            Console.WriteLine(c.ColumnName & " = " & If(dt.Rows.Count > 0, dt.Rows(0)(c).ToString(), "-"))
        Next
        For Each r As DataGridViewRow In turnos.dgvTurnos.Rows
            Console.WriteLine(String.Join(" | ", r.Cells.Cast(Of DataGridViewCell).Select(Function(x) Convert.ToString(x.Value))) & "  bg=" & r.Cells(4).Style.BackColor.ToString())
        Next
        main.Dispose()
    End Sub
End Class
