Imports Main

Public Class ConfigTests
    ' Job 2 (and 3's "read back at the next start"): what SaveConfig writes, LoadConfig reads back.
    <Fact>
    Public Sub SaveConfigThenLoadConfigGivesTheSettingsBack()
        ' Local mode, whose database settings the save must keep.
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.LANG = "CAT" : ConfigApp.AñoDefault = 2031 : ConfigApp.PrimeraEjecucion = False
        ConfigApp.AbrirAppMaximizada = True : ConfigApp.CodCliente = "EMPRESA1" : ConfigApp.PasswordCliente = "sécret"
        ConfigApp.ImpresionesCalendarioVeces = 3 : ConfigApp.NumeroEjecuciones = 7
        ConfigApp.FechaNuevaVersion = New Date(2026, 3, 4)
        ConfigBD.Autenticacion = ConfigBD.tipoAutenticacion.Windows
        ' The password uses characters that XML escapes, to check it survives the round trip.
        ConfigBD.RutaBD = "127.0.0.1" : ConfigBD.Usuario = "sa" : ConfigBD.Password = "p<&>ñ"
        Config.SaveConfig()
        ' The server address cannot be read in the saved file.
        Assert.DoesNotContain("127.0.0.1", File.ReadAllText(ConfigFile()))

        ' These values are blanked and the mode is switched to Cloud, so each value asserted below
        ' can only come from the file.
        ConfigApp.LANG = "" : ConfigApp.AñoDefault = 0 : ConfigBD.RutaBD = "" : ConfigBD.Password = ""
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Cloud
        Config.LoadConfig()
        Assert.Equal(ConfigApp.ModosEjecucion.Local, ConfigApp.ModoEjecucion)
        Assert.Equal("CAT", ConfigApp.LANG)
        Assert.Equal(2031, ConfigApp.AñoDefault)
        Assert.False(ConfigApp.PrimeraEjecucion)
        Assert.True(ConfigApp.AbrirAppMaximizada)
        Assert.Equal("sécret", ConfigApp.PasswordCliente)
        Assert.Equal(3, ConfigApp.ImpresionesCalendarioVeces)
        Assert.Equal(7, ConfigApp.NumeroEjecuciones)
        Assert.Equal(New Date(2026, 3, 4), ConfigApp.FechaNuevaVersion)
        Assert.Equal(ConfigBD.tipoAutenticacion.Windows, ConfigBD.Autenticacion)
        Assert.Equal("127.0.0.1", ConfigBD.RutaBD)
        Assert.Equal("p<&>ñ", ConfigBD.Password)
        ' The test never sets the database name, so loading must set it.
        Assert.Equal("TeltaVik", ConfigBD.NombreBD)
    End Sub

    ' A missing or unreadable file gives a first run: Cloud mode with the demo account; in Cloud
    ' mode the database settings are not saved.
    <Fact>
    Public Sub MissingOrUnreadableFileGivesTheFirstRunDefaults()
        ' Text the decryption cannot read stands for a damaged file.
        File.WriteAllText(ConfigFile(), "not encrypted")
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local : ConfigApp.CodCliente = "X"
        Config.LoadConfig()
        Assert.True(ConfigApp.PrimeraEjecucion)
        Assert.Equal(ConfigApp.ModosEjecucion.Cloud, ConfigApp.ModoEjecucion)
        Assert.Equal("DEMO", ConfigApp.CodCliente)
        Assert.Equal("DEMO", ConfigApp.PasswordCliente)
        Assert.True(ConfigApp.EsDemo)
        Assert.Equal("ES", ConfigApp.LANG)
        ' The default year is the current one.
        Assert.Equal(Date.Today.Year, ConfigApp.AñoDefault)
        Assert.Equal(0, ConfigApp.ImpresionesCalendarioVeces)
        Assert.True(ConfigApp.ImpresionesCalendarioMax > 0)

        ConfigBD.RutaBD = "10.0.0.9"
        ' This save happens in Cloud mode and the file is then deleted, so the load finds nothing
        ' and falls back to first-run defaults with an empty server.
        Config.SaveConfig()
        File.Delete(ConfigFile())
        Config.LoadConfig()
        Assert.Equal("", ConfigBD.RutaBD)
        Assert.True(ConfigApp.PrimeraEjecucion)
    End Sub

    Private Function ConfigFile() As String
        ' The settings file sits beside the executable.
        Return Aplicacion.CarpetaEjecutable & "\TeltaVik.config"
    End Function
End Class
