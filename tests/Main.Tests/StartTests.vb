Imports Main

' Job 2: the program's start. The splash (frmBootStrap) loads the encrypted config, asks the web service (Cloud mode)
' whether it is alive and for the client version, gives the new-version notice when the service's is newer, then
' opens the login screen.
Public Class StartTests
    <Fact>
    Public Sub TheSplashLoadsTheConfigGivesTheNewVersionNoticeAndOpensTheLogin()
        TestEnv.ConectarWS()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Cloud
        ConfigApp.CodCliente = "DEMO" : ConfigApp.PasswordCliente = "DEMO" : ConfigApp.NumeroEjecuciones = 3
        ConfigApp.OmitirMensajeNuevaVersionAlIniciar = False : ConfigApp.FechaNuevaVersion = Date.Today.AddDays(-30)
        ' The config is saved with Cloud mode, and then the mode is set to Local in memory. The
        ' Cloud seen at the end can therefore only come from the splash loading the saved file.
        Config.SaveConfig()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        Dim v = Version.Parse(Aplicacion.APPVersion), cuentas = File.ReadAllText(TestEnv.Cuentas())
        File.WriteAllText(TestEnv.Cuentas(), New Text.RegularExpressions.Regex("version=""[^""]*""").Replace(cuentas, $"version=""{v.Major}.{v.Minor + 1}.0.0""", 1))
        Dim antes = Application.OpenForms.OfType(Of frmLogin)().ToList(), login As frmLogin = Nothing
        Pantalla.Mensajes.Clear()
        ' The notice's question is answered No.
        Pantalla.Respuesta = DialogResult.No
        Try
            Pantalla.Ejecutar(Sub()
                                  Call New frmBootStrap().Show()
                                  Dim hasta = Now.AddSeconds(20)
                                  ' Pumps messages for up to 20 seconds until a login form appears
                                  ' that was not open before.
                                  Do While login Is Nothing AndAlso Now < hasta
                                      Application.DoEvents()
                                      Threading.Thread.Sleep(20)
                                      login = Application.OpenForms.OfType(Of frmLogin)().Except(antes).FirstOrDefault()
                                  Loop
                              End Sub,
                              Sub(f) CType(f, frmConfigCloud).btnConectar.PerformClick())
        Finally
            File.WriteAllText(TestEnv.Cuentas(), cuentas)
            Pantalla.Respuesta = DialogResult.Yes
        End Try
        Assert.Equal(ConfigApp.ModosEjecucion.Cloud, ConfigApp.ModoEjecucion)
        Assert.StartsWith("Existe una nueva versión", Pantalla.Mensajes.Single())
        ' Showing the notice moves the stored notice date to today.
        Assert.Equal(Date.Today, ConfigApp.FechaNuevaVersion)
        Assert.NotNull(login)
        Assert.Equal("Conectado a DEMO..", login.tbEstado.Text)
        login.Dispose()
    End Sub
End Class
