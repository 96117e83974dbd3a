Imports Main

' Job 16: the main window's "Web Calendar": without a user token the demo dialog, with one the account's web app
' through xdg-open.
Public Class WebCalendarTests
    <Fact>
    Public Sub WebCalendarShowsTheDemoDialogWithoutATokenAndOpensTheAppWithOne()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "DEMO" : ConfigApp.NumeroEjecuciones = 3
        Aplicacion.Rol = Aplicacion.roles.administrador
        ' Keeps the original accounts text so the Finally block restores it even if a click
        ' throws; the WEBCAL account with token t1 goes in just before the closing settings tag.
        Dim cuentas = File.ReadAllText(TestEnv.Cuentas()), dialogos As New List(Of Form), main As New frmMain
        File.WriteAllText(TestEnv.Cuentas(), cuentas.Replace("</settings>", "<account code=""WEBCAL"" url=""http://127.0.0.1:8085/app/WEBCAL"" token=""t1"" /></settings>"))
        Try
            Pantalla.Ejecutar(Sub() main.Show())
            TestEnv.Abiertos()
            ' Client DEMO has no account entry, so the click should bring up the demo dialog; the
            ' handler records it and presses Aceptar so the click can return.
            Pantalla.Ejecutar(Sub() main.tsbWebCalendar.PerformClick(),
                              Sub(f)
                                  dialogos.Add(f)
                                  CType(f, frmDemoCloudApp).btAceptar.PerformClick()
                              End Sub)
            ConfigApp.CodCliente = "WEBCAL"
            ' With WEBCAL, which has a token, any form shown here is also added to dialogos, so
            ' the Single check below fails if a second dialog appears.
            Pantalla.Ejecutar(Sub() main.tsbWebCalendar.PerformClick(), AddressOf dialogos.Add)
        Finally
            File.WriteAllText(TestEnv.Cuentas(), cuentas)
        End Try
        Assert.IsType(Of frmDemoCloudApp)(dialogos.Single())
        ' The one opened address must be the WEBCAL account url.
        Assert.Equal({"http://127.0.0.1:8085/app/WEBCAL"}, TestEnv.Abiertos(1))
        dialogos(0).Dispose()
        main.Dispose()
    End Sub
End Class
