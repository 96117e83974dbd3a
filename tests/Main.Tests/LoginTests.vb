Imports Main

' Jobs 6 and 7: the login screen's "Entrar" against TB_OPERATOR, and the main window it opens.
Public Class LoginTests
    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "DEMO" : ConfigApp.NumeroEjecuciones = 3
    End Sub

    <Fact>
    Public Sub AdminLogsInAndTheMainWindowOpensWithTheExpiryWarning()
        Dim login As New frmLogin
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub()
                              login.Show()
                              login.tbIdUsuario.Text = "admin"
                              login.tbPassword.Text = "admin"
                              login.btnLogin.PerformClick()
                          End Sub)
        Dim main As frmMain = Application.OpenForms.OfType(Of frmMain)().Single()
        Assert.Equal(Aplicacion.roles.administrador, CType(Aplicacion.Rol, Aplicacion.roles))
        Assert.Equal("admin", Aplicacion.usuarioSesion)
        Assert.Contains("admin", main.Text)
        Assert.EndsWith("(Local)", main.Text)
        Assert.Contains(Pantalla.Mensajes, Function(m) m.StartsWith("La licencia de la aplicación caducará en -"))
        Assert.NotNull(main.fUsuarios)
        Assert.True(main.fUsuarios.Visible)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub AWrongPasswordGivesAMessageAndNoMainWindow()
        Dim login As New frmLogin
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub()
                              login.Show()
                              login.tbIdUsuario.Text = "admin"
                              login.tbPassword.Text = "Admin"
                              login.btnLogin.PerformClick()
                          End Sub)
        Assert.Equal(LANG.GetTextoLang("sMsgLogin"), Pantalla.UltimoMensaje())
        Assert.Empty(Application.OpenForms.OfType(Of frmMain)())
        Assert.True(login.Visible)
        login.Dispose()
    End Sub
End Class
