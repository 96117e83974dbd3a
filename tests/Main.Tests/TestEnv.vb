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

    ''' <summary>
    ''' What the xdg-open stand-in was asked to open since the last call: waits until there are at least
    ''' n entries (5 s at the most), then a little longer, so that a repeat shows too.
    ''' </summary>
    Public Function Abiertos(Optional n As Integer = 0) As String()
        Dim log = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        Dim leer = Function() If(File.Exists(log), File.ReadAllLines(log), New String() {})
        For i = 1 To 100
            If leer().Length >= n Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Threading.Thread.Sleep(300)
        Dim lineas = leer()
        File.WriteAllText(log, "")
        Return lineas
    End Function

    ''' <summary>First row of a query (or Nothing), values passed as @p0, @p1...; also runs a statement.</summary>
    Public Function Fila(sql As String, ParamArray valores As Object()) As DataRow
        Using cn As New SqlClient.SqlConnection(ConfigBD.StringConexionBD), cmd As New SqlClient.SqlCommand(sql, cn)
            For i = 0 To valores.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, valores(i)) : Next
            Dim dt As New DataTable
            cn.Open()
            dt.Load(cmd.ExecuteReader())
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
        End Using
    End Function

    ''' <summary>A left click on a grid cell, as the mouse gives it (the grid's CellMouseDown).</summary>
    Public Sub Pulsar(grid As DataGridView, columna As Integer, fila As Integer)
        GetType(DataGridView).GetMethod("OnCellMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid,
            {New DataGridViewCellMouseEventArgs(columna, fila, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
    End Sub

    ''' <summary>The stand-in's accounts file, which the web service re-reads on every call.</summary>
    Public Function Cuentas() As String
        Return IO.Path.Combine(If(Carpeta, "/tmp/teltavik-stubs"), "accounts.xml")
    End Function
End Module
