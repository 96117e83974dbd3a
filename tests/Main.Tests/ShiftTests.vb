Imports System.Data.SqlClient
Imports System.Drawing
Imports Main

' Job 11: shifts from the main window's "Turnos" button (frmTurnos, frmTurnosMod).
Public Class ShiftTests
    ''' <summary>
    ''' Collects every form the handlers receive, so that Cerrar can dispose them before the main
    ''' window.
    ''' </summary>
    Private ReadOnly dialogos As New List(Of Form)

    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "EMPRESA1" : ConfigApp.NumeroEjecuciones = 3
        Aplicacion.Rol = Aplicacion.roles.administrador : Aplicacion.IdUsuario = 0 : Aplicacion.usuarioSesion = "admin"
        ' The program's questions are answered Yes, which lets the confirmed delete in the last
        ' test go through.
        Pantalla.Respuesta = DialogResult.Yes
    End Sub

    <Fact>
    Public Sub AShiftIsAddedAndEditedFromTheTurnosButton()
        Dim main As frmMain = AbrirTurnos()
        Dim turnos = main.fTurnos
        ' A screen already open comes back to the front from its button.
        Pantalla.Ejecutar(Sub() main.tsbEmpleados.PerformClick())
        Assert.Same(main.fUsuarios, main.ActiveMdiChild)
        Pantalla.Ejecutar(Sub() main.tsbTurnos.PerformClick())
        Assert.Same(turnos, main.ActiveMdiChild)
        ' "FES" is a shift already in the database; column 4 of the grid is painted with the
        ' shift's colour.
        Dim fes = turnos.dgvTurnos.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(1).Value) = "FES")
        Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), fes.Cells(4).Style.BackColor.ToArgb())

        ' Minutes, seconds and milliseconds keep each run's code apart. visto records the hour
        ' boxes before and after each change, for the check further down.
        Dim codigo = "N" & Now.ToString("mmssfff"), visto As New List(Of String)
        Pantalla.Ejecutar(Sub() turnos.tsbNuevo.PerformClick(),
                          Sub(f)
                              dialogos.Add(f)
                              If TypeOf f Is frmTurnosMod Then
                                  Dim m = DirectCast(f, frmTurnosMod)
                                  visto.Add(m.nudT1HoraEHora.Text & " " & m.nudT2HoraEHora.Enabled)
                                  m.tbCodigo.Text = codigo : m.tbNombre.Text = "Mañana " & codigo
                                  m.nudNTramos.Value = 1
                                  ' After one period is chosen, the first period's entry hour
                                  ' reads 7 and the second period is disabled ("7 False"), where a
                                  ' new editor showed "8 True".
                                  visto.Add(m.nudT1HoraEHora.Text & " " & m.nudT2HoraEHora.Enabled)
                                  ' Only the exit hour is typed; the saved "7:30" and "16:30" get
                                  ' their minutes from the screen.
                                  m.nudT1HoraSHora.Text = "16"
                                  m.ColorDialog1.Color = Color.FromArgb(10, 20, 30)
                                  ' The picker opens with this colour, and its OK button keeps it,
                                  ' so the saved colour is "10|20|30".
                                  m.btColor.PerformClick()
                                  m.tbComentarios.Text = "turno de mañana"
                                  m.btGuardar.PerformClick()
                              Else ' the colour picker keeps the colour it opened with
                                  f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                              End If
                          End Sub)
        Dim t = Turno(codigo)
        ' The grid keeps its layout after the reload: id hidden, headers set.
        Assert.False(turnos.dgvTurnos.Columns(0).Visible) : Assert.Equal("Código", turnos.dgvTurnos.Columns(1).HeaderText)
        Assert.Equal(1, CInt(t("nTramos"))) : Assert.Equal("8:0", t("horas")) : Assert.Equal("10|20|30", t("color"))
        Assert.Equal("7:30", t("tramo1HoraE")) : Assert.Equal("16:30", t("tramo1HoraS")) : Assert.Equal("turno de mañana", t("Comentarios"))

        ' Filtering by the new code leaves one row, whose colour cell shows the chosen colour.
        Pantalla.Ejecutar(Sub() turnos.tbFiltro.Text = codigo)
        Assert.Equal(1, turnos.dgvTurnos.Rows.Count)
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), turnos.dgvTurnos.Rows(0).Cells(4).Style.BackColor.ToArgb())
        ' Edit opens on the only row left by the filter.
        Pantalla.Ejecutar(Sub() turnos.tsbEdit.PerformClick(),
                          Sub(f)
                              dialogos.Add(f)
                              Dim m = DirectCast(f, frmTurnosMod)
                              ' Raising to two periods enables the second period and keeps the
                              ' exit hour 16 ("1 16 False" becomes "2 16 True").
                              visto.Add(m.nudNTramos.Value & " " & m.nudT1HoraSHora.Text & " " & m.nudT2HoraEHora.Enabled)
                              m.nudNTramos.Value = 2
                              visto.Add(m.nudNTramos.Value & " " & m.nudT1HoraSHora.Text & " " & m.nudT2HoraEHora.Enabled)
                              m.tbNombre.Text = "Partido " & codigo
                              m.btGuardar.PerformClick()
                          End Sub)
        Assert.Equal({"8 True", "7 False", "1 16 False", "2 16 True"}, visto)
        t = Turno(codigo)
        Assert.Equal(2, CInt(t("nTramos"))) : Assert.Equal("Partido " & codigo, t("nombre"))
        ' The second period saves as 15:0–18:0 though the test never typed it.
        Assert.Equal("16:30", t("tramo1HoraS")) : Assert.Equal("15:0", t("tramo2HoraE")) : Assert.Equal("18:0", t("tramo2HoraS"))
        Assert.Equal("Partido " & codigo, turnos.dgvTurnos.Rows(0).Cells(2).Value)
        ' Skip(1) leaves out the message shown while the window and Turnos opened; then come one
        ' added and one updated notice.
        Assert.Equal({LANG.GetTextoLang("sMsgRegAdd"), LANG.GetTextoLang("sMsgRegAct")}, Pantalla.Mensajes.Skip(1))
        Cerrar(main)
    End Sub

    ' validaForm and the BDValidated messages on leaving an empty box: nothing is saved without a code and a name.
    <Fact>
    Public Sub AShiftWithoutCodeOrNameIsRefused()
        Dim main As frmMain = AbrirTurnos()
        Dim codigo = "R" & Now.ToString("mmssfff"), nombre = "Sin código " & codigo
        Dim sinCodigo, sinNombre As DataRow
        Pantalla.Ejecutar(Sub() main.fTurnos.tsbNuevo.PerformClick(),
                          Sub(f)
                              dialogos.Add(f)
                              Dim m = DirectCast(f, frmTurnosMod)
                              m.tbNombre.Text = nombre
                              ' ValidateChildren fires each box's check on leaving, so the empty
                              ' code gives its message once here and once more from Guardar. That
                              ' is why each refusal appears twice in the expected list.
                              m.ValidateChildren()
                              m.btGuardar.PerformClick()
                              ' Read right after the refused save: no row with that name may
                              ' exist.
                              sinCodigo = Fila("SELECT * FROM TURNOS WHERE nombre = @p0", nombre)
                              m.tbCodigo.Text = codigo : m.tbNombre.Text = ""
                              m.ValidateChildren()
                              m.btGuardar.PerformClick()
                              sinNombre = Turno(codigo)
                              m.tbNombre.Text = nombre
                              ' With both boxes filled the save goes through, giving the single
                              ' added notice.
                              m.btGuardar.PerformClick()
                          End Sub)
        Dim cod = LANG.GetTextoLang("sMsgCodOblig"), nom = LANG.GetTextoLang("sMsgNomOblig")
        Assert.Equal({cod, cod, nom, nom, LANG.GetTextoLang("sMsgRegAdd")}, Pantalla.Mensajes.Skip(1))
        Assert.Null(sinCodigo) : Assert.Null(sinNombre) : Assert.Equal(nombre, Turno(codigo)("nombre"))
        Cerrar(main)
    End Sub

    ' The holiday box turns the periods and the hours off.
    <Fact>
    Public Sub AHolidayShiftHasNoPeriods()
        Dim main As frmMain = AbrirTurnos()
        Dim codigo = "H" & Now.ToString("mmssfff"), visto = ""
        Pantalla.Ejecutar(Sub() main.fTurnos.tsbNuevo.PerformClick(),
                          Sub(f)
                              dialogos.Add(f)
                              Dim m = DirectCast(f, frmTurnosMod)
                              m.tbCodigo.Text = codigo : m.tbNombre.Text = "Vacaciones " & codigo
                              m.chkVacaciones.Checked = True
                              ' Ticking the holiday box sets periods to 0, disables the entry hour
                              ' and zeroes the hours ("0 False 0 0").
                              visto = m.nudNTramos.Value & " " & m.nudT1HoraEHora.Enabled & " " & m.nudT1HoraEHora.Text & " " & m.nudHorasHora.Text
                              m.btGuardar.PerformClick()
                          End Sub)
        Assert.Equal("0 False 0 0", visto)
        Dim t = Turno(codigo)
        Assert.True(CBool(t("EsVacaciones"))) : Assert.Equal(0, CInt(t("nTramos"))) : Assert.Equal("0:0", t("horas"))
        Cerrar(main)
    End Sub

    ' Turnos.puedoBorrarTurno: a built-in shift or one with assigned days stays; the demo account deletes nothing; any other goes after "Yes".
    <Fact>
    Public Sub OnlyAnUnusedShiftOfOurOwnIsDeleted()
        Dim main As frmMain = AbrirTurnos()
        Dim usado = "U" & Now.ToString("mmssfff"), libre = "L" & Now.ToString("mmssfff")
        CrearTurno(libre)
        ' A CALENDARIO_TURNO row with 3 assigned days marks the second shift as used.
        Ejecutar("INSERT INTO CALENDARIO_TURNO (idTurno, nivel, id, nDiasAsignados) VALUES (@p0, 0, 1, 3)", CrearTurno(usado))
        ' Filters the grid by the shift's name, then deletes the selected row.
        Dim borrar = Sub(nombre As String)
                         Pantalla.Ejecutar(Sub()
                                               main.fTurnos.tbFiltro.Text = nombre
                                               main.fTurnos.tsbBorrar.PerformClick()
                                           End Sub)
                     End Sub
        ' "Laborable" is a shift already present; it and the used shift are both refused.
        borrar("Laborable")
        borrar("Turno " & usado)
        Assert.Equal({LANG.GetTextoLang("sMsgNoBorrarTurno"), LANG.GetTextoLang("sMsgNoBorrarTurno")}, Pantalla.Mensajes.Skip(1))
        ' Under the DEMO account nothing is deleted, not even the unused shift.
        ConfigApp.CodCliente = "DEMO"
        borrar("Turno " & libre)
        Assert.StartsWith("Para borrar turnos debe crear un usuario.", Pantalla.UltimoMensaje())
        Assert.NotNull(Turno(libre))
        ConfigApp.CodCliente = "EMPRESA1"
        borrar("Turno " & libre)
        ' The last message is the confirmation question, which the Yes set in the constructor
        ' answers.
        Assert.Equal("Borrar Turno " & libre & "?", Pantalla.UltimoMensaje())
        Assert.Null(Turno(libre))
        Assert.NotNull(Turno(usado)) : Assert.NotNull(Turno("L"))
        ' The grid is empty because the filter still holds the deleted shift's name.
        Assert.Equal(0, main.fTurnos.dgvTurnos.Rows.Count)
        Cerrar(main)
    End Sub

    Private Function AbrirTurnos() As frmMain
        ' A new main window per test, disposed again in Cerrar.
        Dim main As New frmMain
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub()
                              main.Show()
                              main.tsbTurnos.PerformClick()
                          End Sub)
        Return main
    End Function

    ' The editors the program shows and never disposes go first: left to Mono's finalizer, they lay out their message boxes' dead owner.
    Private Sub Cerrar(main As frmMain)
        For Each f In dialogos : f.Dispose() : Next
        main.Dispose()
    End Sub

    Private Function CrearTurno(codigo As String) As Integer
        Ejecutar("INSERT INTO TURNOS (codigo, nombre, color, nTramos, horas) VALUES (@p0, @p1, '1|2|3', 0, '0:0')", codigo, "Turno " & codigo)
        ' Reads the id back by code, because the insert above returns nothing.
        Return CInt(Turno(codigo)("idTurno"))
    End Function

    Private Sub Ejecutar(sql As String, ParamArray valores As Object())
        Using cn As New SqlConnection(ConfigBD.StringConexionBD), cmd As New SqlCommand(sql, cn)
            For i = 0 To valores.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, valores(i)) : Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function Turno(codigo As String) As DataRow
        ' Gives Nothing when no shift has the code, which the Null checks rely on.
        Return Fila("SELECT * FROM TURNOS WHERE codigo = @p0", codigo)
    End Function
End Class
