Imports Main

' Job 17: "Ayuda", and F1 in the main window, Configuration and the admin-account editor, open the help site through xdg-open.
Public Class HelpTests
    ''' <summary>
    ''' Every help entry point exercised below is expected to open this same address.
    ''' </summary>
    Const Ayuda As String = "http://www.help-portal.example/ayuda.aspx"

    <Fact>
    Public Sub AyudaAndF1OpenTheHelpSiteOnceEach()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "EMPRESA1" : ConfigApp.NumeroEjecuciones = 3
        ' The state is set inline here; the session is the administrator with id 0.
        Aplicacion.Rol = Aplicacion.roles.administrador : Aplicacion.IdUsuario = 0 : Aplicacion.usuarioSesion = "admin"
        Dim main As New frmMain, editor As Form = Nothing
        Pantalla.Ejecutar(Sub() main.Show())
        TestEnv.Abiertos()
        Pantalla.Ejecutar(Sub()
                              main.tsbAyuda.PerformClick()
                              F1(main.fUsuarios.dgvUsuarios)
                              main.tsbConfiguracion.PerformClick()
                              F1(main.fConfiguracion.nudAñoDefault)
                              ' The admin-accounts tab is selected before Añadir is pressed, and
                              ' Añadir opens the modal account editor handled below.
                              main.fConfiguracion.tbcConfig.SelectedTab = main.fConfiguracion.tbpCuentasAdmin
                              main.fConfiguracion.btAnyadir.PerformClick()
                          End Sub,
                          Sub(f)
                              editor = f
                              F1(DirectCast(f, frmAdministracionMod).tbPK)
                              DirectCast(f, frmAdministracionMod).btCancelar.PerformClick()
                          End Sub)
        ' Four openings: Ayuda, F1 on the employees grid, F1 in Configuration and F1 in the
        ' editor.
        Assert.Equal({Ayuda, Ayuda, Ayuda, Ayuda}, TestEnv.Abiertos(4))
        ' No in-program help window may be left visible.
        Assert.DoesNotContain(Application.OpenForms.OfType(Of frmAyuda)(), Function(a) a.Visible)
        ' The editor was shown modally and closed by Cancel, which only hides it, so it is
        ' disposed here.
        editor.Dispose()
        main.Dispose()
    End Sub

    ' A key press as the message loop hands it to the focused control.
    Private Sub F1(control As Control)
        ' &H100 is WM_KEYDOWN with the key code as wParam. PreProcessMessage runs the command-key
        ' handling the message loop would, and DoEvents lets anything it queued run.
        control.PreProcessMessage(Message.Create(control.Handle, &H100, New IntPtr(Keys.F1), IntPtr.Zero))
        Application.DoEvents()
    End Sub
End Class
