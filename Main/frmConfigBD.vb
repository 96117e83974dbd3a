' Lets the user pick or type an SQL Server address, database name, authentication mode and
' credentials, and stores them in the shared ConfigBD settings. On load the form fills its
' controls from ConfigBD, then a one-shot timer looks up the SQL Server instances on the network.
' Test copies the screen values into ConfigBD, opens a connection through myADO, and restores the
' earlier values if the connection fails. Any edit disables OK, so OK is reached only after a
' successful test of the current values, and never for the employee role.
Imports System.Data.Sql

Public Class frmConfigBD
    ''' <summary>
    ''' True takes every label and message from the LANG dictionary; False uses the fixed Spanish
    ''' texts in this class.
    ''' </summary>
    Private bIdioma As Boolean

    Public Sub New(Optional ByVal idioma As Boolean = True)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.bIdioma = idioma
    End Sub

    Private Sub frmConfigBD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The instance lookup is started from a timer so the form is drawn before the slow network
        ' search blocks the UI thread.
        TimerInstanciasSQL.Interval = 100
        TimerInstanciasSQL.Start()

        cargarCmbAutenticacion()

        If bIdioma Then
            BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
            Me.Text = LANG.GetTextoLang("sFrmConfigName")
        Else
            Me.Text = "CONFIGURACIÓN SERVIDOR BASE DE DATOS"
        End If
        If Aplicacion.Rol = Aplicacion.roles.empleado Then BDInterfazLink.ControlesReadOnly(Me, True, Nothing)

        Dim sRutaBD As String = ConfigBD.RutaBD
        ' Empty settings get defaults, which are also written back to ConfigBD so they persist
        ' even if the dialog is cancelled.
        If sRutaBD = "" Then sRutaBD = "127.0.0.1" : ConfigBD.RutaBD = sRutaBD
        Dim sNombreBD As String = ConfigBD.NombreBD
        If sNombreBD = "" Then sNombreBD = "TeltaVik" : ConfigBD.NombreBD = sNombreBD

        cmbServidores.Text = sRutaBD
        Me.tbNombreBD.Text = sNombreBD
        ' The index is set before the user and password fields because the SelectedIndexChanged
        ' handler blanks those two boxes.
        cmbAutenticacion.SelectedIndex = ConfigBD.Autenticacion
        tbUsuario.Text = ConfigBD.Usuario
        tbPassword.Text = ConfigBD.Password

        Aplicacion.seccionAyuda = seccionesAyuda.configuracion
        Aplicacion.subSeccionAyuda = subSeccionesAyuda.configuracion_conexion
    End Sub

    ''' <summary>
    ''' List order is significant: the chosen index is stored as ConfigBD.Autenticacion and compared
    ''' with ConfigBD.tipoAutenticacion.SQL, so position 0 must match the SQL value.
    ''' </summary>
    Private Sub cargarCmbAutenticacion()
        Dim autoLista As New List(Of String)
        autoLista.Add("Autenticación SQL")
        autoLista.Add("Autenticación Windows")

        cmbAutenticacion.DataSource = autoLista
    End Sub


    ''' <summary>
    ''' Checks only for empty strings, so a server or name of spaces passes; on failure it shows the
    ''' message and clears the connection status.
    ''' </summary>
    Private Function ValidarForm() As Boolean
        If cmbServidores.Text = "" Then
            Dim sMsgRutaBaseDatos As String
            If bIdioma Then
                sMsgRutaBaseDatos = LANG.GetTextoLang("sMsgRutaBaseDatos")
            Else
                sMsgRutaBaseDatos = "Debe indicar la ruta destino de la base de datos"
            End If
            MessageBox.Show(sMsgRutaBaseDatos, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.tbEstadoConexion.Clear()
            Return False
        End If
        If Me.tbNombreBD.Text = "" Then
            Dim sMsgNombreBaseDatos As String
            If bIdioma Then
                sMsgNombreBaseDatos = LANG.GetTextoLang("sMsgNombreBaseDatos")
            Else
                sMsgNombreBaseDatos = "Debe indicar el nombre de la base de datos"
            End If
            MessageBox.Show(sMsgNombreBaseDatos, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.tbEstadoConexion.Clear()
            Return False
        End If
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not ValidarForm() Then Exit Sub

        ' Autenticacion is not set here; it keeps the value the last successful test wrote, and
        ' changing the mode since then would have disabled OK.
        ConfigBD.BDConfig = True
        ConfigBD.RutaBD = cmbServidores.Text
        ConfigBD.NombreBD = Me.tbNombreBD.Text
        ConfigBD.Usuario = Me.tbUsuario.Text
        ConfigBD.Password = Me.tbPassword.Text

        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Setting DialogResult closes a modal form; ConfigBD is left as it was.
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTest.Click
        If Not ValidarForm() Then Exit Sub

        Me.tbEstadoConexion.Clear()
        Me.Cursor = Cursors.WaitCursor
        If bIdioma Then
            lbConexion.Text = LANG.GetTextoLang("sMsgTestConex")
        Else
            lbConexion.Text = "Comprobando conexión con el servidor ..."
        End If
        ' Refresh repaints the label and cursor now, since the connection attempt below holds the
        ' UI thread.
        Me.Refresh()

        ' The on-screen values are written to ConfigBD before connecting; a failed test puts the
        ' previous ones back, so Cancel keeps the settings that were there.
        Dim anterior() As Object = {ConfigBD.BDConfig, ConfigBD.Autenticacion, ConfigBD.RutaBD, ConfigBD.NombreBD, ConfigBD.Usuario, ConfigBD.Password}
        ConfigBD.BDConfig = True
        ConfigBD.Autenticacion = Me.cmbAutenticacion.SelectedIndex
        ConfigBD.RutaBD = Me.cmbServidores.Text
        ConfigBD.NombreBD = Me.tbNombreBD.Text
        ConfigBD.Usuario = Me.tbUsuario.Text
        ConfigBD.Password = Me.tbPassword.Text
        Dim bConexBD As Boolean = myADO.AbrirConexion()
        ' The error text is read right after the attempt so it matches this connection and can be
        ' shown if it failed.
        Dim sMsgError As String = myADO.sMsgErrorConex

        Me.Cursor = Cursors.Default
        If bConexBD Then
            If bIdioma Then
                lbConexion.Text = LANG.GetTextoLang("sMsgConexOK")
            Else
                lbConexion.Text = "Conexión al servidor correcta"
            End If
            Me.tbEstadoConexion.Text = "Conectado al servidor " & ConfigBD.RutaBD
            ' Employees get a successful test result but OK stays disabled, so they can never
            ' save.
            If Aplicacion.Rol <> Aplicacion.roles.empleado Then Me.btnOK.Enabled = True
        Else
            ConfigBD.BDConfig = anterior(0) : ConfigBD.Autenticacion = anterior(1) : ConfigBD.RutaBD = anterior(2)
            ConfigBD.NombreBD = anterior(3) : ConfigBD.Usuario = anterior(4) : ConfigBD.Password = anterior(5)
            If bIdioma Then
                lbConexion.Text = LANG.GetTextoLang("sMsgConexKO")
            Else
                lbConexion.Text = "Error en conexión al servidor"
            End If
            Me.tbEstadoConexion.Text = sMsgError
        End If
    End Sub

    Private Sub tbTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbServidores.TextChanged, tbNombreBD.TextChanged, tbPassword.TextChanged, tbUsuario.TextChanged
        ' Shared by all four inputs so any edit forces a new test before OK can be used.
        btnOK.Enabled = False
    End Sub

    Private Sub cmbAutenticacion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAutenticacion.SelectedIndexChanged
        tbUsuario.Text = ""
        tbPassword.Text = ""
        ' User and password only make sense for SQL authentication; with Windows authentication
        ' both are emptied and locked.
        tbUsuario.Enabled = Me.cmbAutenticacion.SelectedIndex = ConfigBD.tipoAutenticacion.SQL
        tbPassword.Enabled = Me.cmbAutenticacion.SelectedIndex = ConfigBD.tipoAutenticacion.SQL
        btnOK.Enabled = False
    End Sub

    Private Sub cargarInstanciasSQL()
        Dim index As Integer = -1
        Me.Cursor = Cursors.WaitCursor
        ' The combo is locked while GetDataSources runs, so the user cannot type into it during
        ' the search.
        cmbServidores.Enabled = False

        Dim serversInstances As SqlDataSourceEnumerator = SqlDataSourceEnumerator.Instance
        Dim svTable As DataTable = New DataTable()
        ' Mono has no SQL Server browser lookup; the list then stays empty and the server is typed.
        Try
            svTable = serversInstances.GetDataSources()
        Catch ex As NotImplementedException
        End Try
        cmbServidores.Items.Clear()

        ' For example ServerName "PC1" with InstanceName "SQLEXPRESS" gives "PC1\SQLEXPRESS", and
        ' an empty InstanceName gives "PC1".
        For Each row As DataRow In svTable.Rows
            ' A default instance has no instance name: the server name alone reaches it.
            cmbServidores.Items.Add(row("ServerName") & If(row("InstanceName").ToString() = "", "", "\" & row("InstanceName")))
        Next

        If index <> -1 And index < cmbServidores.Items.Count Then cmbServidores.SelectedIndex = index

        cmbServidores.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TimerInstanciasSQL_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerInstanciasSQL.Tick
        ' Stopping first makes the instance lookup run only once per load.
        TimerInstanciasSQL.Stop()
        cargarInstanciasSQL()
    End Sub

End Class
