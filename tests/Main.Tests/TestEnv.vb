Imports Main

''' <summary>
''' Points the program at the stand-ins that run-tests.sh starts (stubs/start.sh), as the login does.
''' </summary>
Friend Module TestEnv
    Public ReadOnly Carpeta As String = Environment.GetEnvironmentVariable("TELTAVIK_RUN")

    ''' <summary>
    ''' Under Mono the settings come from the entry program's config file (the test runner's), so the
    ''' web service address of Main's App.config is set here.
    ''' </summary>
    Public Sub ConectarWS()
        Main.My.MySettings.Default("IxbeRen_TeltaVik_TeltaVik") = If(Environment.GetEnvironmentVariable("TELTAVIK_WS"), "http://127.0.0.1:8085/WebService/Service.asmx")
    End Sub

    Public Sub ConectarBD()
        ConfigBD.Autenticacion = ConfigBD.tipoAutenticacion.SQL
        ConfigBD.RutaBD = If(Environment.GetEnvironmentVariable("TELTAVIK_SQL"), "127.0.0.1")
        ConfigBD.NombreBD = "TeltaVik"
        ConfigBD.Usuario = "sa"
        ConfigBD.Password = "TeltaVik.1433"
        If LANG.diccLANG.Count = 0 Then LANG.CargarIdioma()
        LANG.LangApp = "ES"
    End Sub

    ''' <summary>The stand-in's accounts file, which the web service re-reads on every call.</summary>
    Public Function Cuentas() As String
        Return IO.Path.Combine(If(Carpeta, "/tmp/teltavik-stubs"), "accounts.xml")
    End Function
End Module
