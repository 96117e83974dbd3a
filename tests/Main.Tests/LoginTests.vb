Imports Main

' Jobs 3 to 7: the login screen's database set-up, Cloud account, mode switch and "Entrar", and the
' main window it opens.
Public Class LoginTests
    ''' <summary>
    ''' Runs before each test: connects the web service and database, and sets Local mode with
    ''' client code DEMO.
    ''' </summary>
    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "DEMO" : ConfigApp.NumeroEjecuciones = 3
    End Sub

    <Fact>
    Public Sub AdminLogsInAndTheMainWindowOpensWithTheExpiryWarning()
        Dim login As New frmLogin
        ' Main windows already open are noted, so the one the login creates can be found by
        ' difference.
        Dim antes = Application.OpenForms.OfType(Of frmMain)().ToList()
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub()
                              login.Show()
                              login.tbIdUsuario.Text = "admin"
                              login.tbPassword.Text = "admin"
                              ' The login runs inside Pantalla.Ejecutar, so the expiry warning and
                              ' any other message box are answered and recorded.
                              login.btnLogin.PerformClick()
                          End Sub)
        ' Single also proves that only one main window was opened.
        Dim main As frmMain = Application.OpenForms.OfType(Of frmMain)().Except(antes).Single()
        Assert.Equal(Aplicacion.roles.administrador, CType(Aplicacion.Rol, Aplicacion.roles))
        Assert.Equal("admin", Aplicacion.usuarioSesion)
        Assert.Contains("admin", main.Text)
        Assert.EndsWith("(Local)", main.Text)
        ' The warning is matched up to the minus sign, so the count it gives is expected to be
        ' negative here.
        Assert.Contains(Pantalla.Mensajes, Function(m) m.StartsWith("La licencia de la aplicación caducará en -"))
        Assert.NotNull(main.fUsuarios)
        Assert.True(main.fUsuarios.Visible)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub AWrongPasswordGivesAMessageAndNoMainWindow()
        Dim login As New frmLogin
        Dim antes = Application.OpenForms.OfType(Of frmMain)().ToList()
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub()
                              login.Show()
                              login.tbIdUsuario.Text = "admin"
                              ' The password differs from the right one only in case and is
                              ' refused.
                              login.tbPassword.Text = "Admin"
                              login.btnLogin.PerformClick()
                          End Sub)
        Assert.Equal(LANG.GetTextoLang("sMsgLogin"), Pantalla.UltimoMensaje())
        Assert.Empty(Application.OpenForms.OfType(Of frmMain)().Except(antes))
        ' The login screen stays up for another try; nothing closed it, so it is disposed here.
        Assert.True(login.Visible)
        login.Dispose()
    End Sub
    ' Job 3: without a working connection the Local login opens frmConfigBD; "Test" reports KO then OK,
    ' OK enables Entrar, and the settings are saved encrypted when the login screen closes.
    <Fact>
    Public Sub LocalLoginWithoutConnectionOpensTheDatabaseDialog()
        ' An unreachable route (port 1 on loopback) makes Show open the database dialog at once.
        ConfigBD.RutaBD = "127.0.0.1,1" : ConfigBD.Password = ""
        Dim login As New frmLogin
        Dim estados As New List(Of String)
        Pantalla.Ejecutar(Sub() login.Show(),
                          Sub(f)
                              Dim bd = CType(f, frmConfigBD)
                              ' The server comes from an environment variable when set, else
                              ' loopback.
                              bd.cmbServidores.Text = If(Environment.GetEnvironmentVariable("TELTAVIK_SQL"), "127.0.0.1")
                              ' A wrong password is tried before the right one, so both label
                              ' states are captured.
                              bd.tbUsuario.Text = "sa" : bd.tbPassword.Text = "mal"
                              bd.btnTest.PerformClick()
                              estados.Add(bd.lbConexion.Text & "|" & bd.btnOK.Enabled)
                              bd.tbPassword.Text = "TeltaVik.1433"
                              bd.btnTest.PerformClick()
                              estados.Add(bd.lbConexion.Text & "|" & bd.btnOK.Enabled)
                              bd.btnOK.PerformClick()
                          End Sub)
        Assert.Equal({"Error en conexión al servidor|False", "Conexión al servidor correcta|True"}, estados)
        Assert.True(login.btnLogin.Enabled)
        ' Confirming the dialog also fills in the database name.
        Assert.Equal("TeltaVik", ConfigBD.NombreBD)
        login.Close()
        ' The password is cleared before LoadConfig, so the value asserted next can only come from
        ' the settings written when the login closed.
        ConfigBD.Password = ""
        Config.LoadConfig()
        Assert.Equal("TeltaVik.1433", ConfigBD.Password)
        Assert.Equal(ConfigApp.ModosEjecucion.Local, ConfigApp.ModoEjecucion)
    End Sub

    ' Job 3: "Ajuste", a failed test with other values, then Cancel: the working settings stay, and are
    ' the ones saved when the login screen closes.
    <Fact>
    Public Sub AFailedTestThenCancelKeepsTheWorkingSettings()
        Dim login As New frmLogin
        Dim estado As String = ""
        Pantalla.Ejecutar(Sub()
                              login.Show()
                              ' Ajuste opens the same database dialog on demand.
                              login.btnAjuste.PerformClick()
                          End Sub,
                          Sub(f)
                              Dim bd = CType(f, frmConfigBD)
                              bd.cmbServidores.Text = "127.0.0.1,1" : bd.tbPassword.Text = "mal"
                              bd.btnTest.PerformClick()
                              estado = bd.lbConexion.Text
                              bd.btnCancelar.PerformClick()
                          End Sub)
        Assert.Equal("Error en conexión al servidor", estado)
        ' Cancel leaves the earlier working settings in place, so Entrar stays enabled.
        Assert.True(login.btnLogin.Enabled)
        login.Close()
        ' Clearing route and password, then reloading, shows the saved settings are the working
        ' ones: the connection opens with them.
        ConfigBD.RutaBD = "" : ConfigBD.Password = ""
        Config.LoadConfig()
        Assert.Equal("TeltaVik.1433", ConfigBD.Password)
        Assert.True(myADO.AbrirConexion())
        myADO.CerrarConexion()
    End Sub

    ' Job 4: in Cloud mode the stored client code gets its credentials from the web service; an unknown
    ' one opens the client dialog, where a wrong code gives a message and keeps it open.
    <Fact>
    Public Sub CloudLoginAsksTheWebServiceAndTheClientDialogStoresTheAccount()
        ' In Cloud mode, a stored client code with no route makes Show ask the web service; the
        ' unknown code then opens the client dialog.
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Cloud
        ConfigApp.CodCliente = "VIEJO" : ConfigApp.PasswordCliente = "x" : ConfigBD.RutaBD = ""
        Dim login As New frmLogin
        Dim abiertoTrasError As Boolean
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub() login.Show(),
                          Sub(f)
                              Dim c = CType(f, frmConfigCloud)
                              c.rbPrivado.Checked = True
                              ' An unknown code comes first (message, dialog still visible), then
                              ' a known one.
                              c.tbCodCliente.Text = "NADIE" : c.tbPassword.Text = "DEMO"
                              c.btnConectar.PerformClick()
                              abiertoTrasError = c.Visible
                              c.tbCodCliente.Text = "DEMO"
                              c.btnConectar.PerformClick()
                          End Sub)
        Assert.Contains("Código de cliente o contraseña incorrectos", Pantalla.Mensajes)
        Assert.True(abiertoTrasError)
        ' The web service's answer sets the client code, the database name and a loopback route,
        ' and the status line reports the connection.
        Assert.Equal("DEMO", ConfigApp.CodCliente)
        Assert.Equal("TeltaVik", ConfigBD.NombreBD)
        Assert.StartsWith("127.0.0.1", ConfigBD.RutaBD)
        Assert.Equal("Conectado a DEMO..", login.tbEstado.Text)
        Assert.True(myADO.AbrirConexion())
        myADO.CerrarConexion()
        login.Dispose()
    End Sub

    ' Job 5: the mode switch keys ask for the master password; a wrong one changes nothing.
    <Fact>
    Public Sub ModeSwitchNeedsTheMasterPassword()
        Dim login As New frmLogin
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub()
                              login.Show()
                              ' OnKeyDown is protected, so F10 is delivered by reflection; the
                              ' handler below treats the prompt it opens as the password dialog.
                              GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(login, {New KeyEventArgs(Keys.F10)})
                          End Sub,
                          Sub(f)
                              Dim p = CType(f, frmInputPassword)
                              p.tbInput.Text = "clave"
                              ' A wrong password gives a message; Cancel then closes the prompt.
                              p.OK_Button.PerformClick()
                              p.Cancel_Button.PerformClick()
                          End Sub)
        Assert.Contains("Contraseña incorrecta", Pantalla.Mensajes)
        Assert.Equal(ConfigApp.ModosEjecucion.Local, ConfigApp.ModoEjecucion)
        login.Dispose()
    End Sub
End Class
