Option Strict On
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Imports Gestion = ctlIng.Gestion
Imports System.Management


''' <summary>
''' Login window that first makes sure a database connection exists, then checks the user's
''' credentials and opens the main form. On load, the execution mode decides how the connection is
''' set up. Cloud mode fetches SQL credentials from the TeltaVik service into ConfigBD. Local mode
''' falls back to the database settings dialog when the stored connection fails. testConexion is the
''' shared check: it sets the status text and enables btnLogin. A successful login fills
''' Aplicacion's session values before frmMain is shown, and F9 to F11 behind a password dialog
''' change the database settings or the execution mode.
''' </summary>
Public Class frmLogin

    ''' <summary>
    ''' The title keeps only the first two dot-separated parts of APPVersion, so "2.5.3" gives "Name
    ''' - 2.5". A version with no dot makes Split(...)(1) throw.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '**************************************
        'Pongo título al programa
        '************************************

        Me.Text = Aplicacion.APPName + " - " + Aplicacion.APPVersion.Split("."c)(0) + "." + Aplicacion.APPVersion.Split("."c)(1)

        If ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local Then
            Me.Text = Me.Text + " (Local)"
        End If

        'Selecciono un tipo de Ejecución
        Select Case ConfigApp.ModoEjecucion
            Case ConfigApp.ModosEjecucion.Cloud
                Dim srvc As New Main.TeltaVik.TeltaVik
                Try
                    Dim SQLcredenciales As TeltaVik.SQLCredentials = srvc.GetDBCredentials(ConfigApp.CodCliente, ConfigApp.PasswordCliente)
                    ' An empty Server in the returned credentials is treated as "no account
                    ' linked", so the cloud settings dialog opens instead of a connection attempt.
                    If SQLcredenciales.Server = "" Then
                        Me.tbEstado.Text = "Conecte su usuario"
                        ' Calling the click handler directly runs the same Cloud branch as the
                        ' button: the settings dialog, then a connection test.
                        Me.btAjuste_Click(Me, Nothing)
                    Else

                        'Añado los parámetros
                        ConfigBD.Autenticacion = ConfigBD.tipoAutenticacion.SQL
                        ' The received values replace the stored connection settings, with SQL
                        ' authentication, before the test below.
                        ConfigBD.RutaBD = SQLcredenciales.Server
                        ConfigBD.NombreBD = SQLcredenciales.Database
                        ConfigBD.Usuario = SQLcredenciales.User
                        ConfigBD.Password = SQLcredenciales.Password
                        If Not testConexion() Then
                            ' A failed test becomes an exception so that the Catch below shows a
                            ' single error message and closes the form.
                            Throw New Exception(myADO.sMsgErrorConex)
                        End If
                        'Si es la Demo, repongo las credenciales.
                        If ConfigApp.EsDemo Then
                            ' In demo mode the fields are prefilled with the default account and
                            ' focus moves to the password box, so Enter logs in at once.
                            Dim frm As New frmConfigCloud
                            frm.ShowDialog()
                            Me.tbIdUsuario.Text = "admin"
                            Me.tbPassword.Text = "admin"
                            Me.tbPassword.Select()
                        End If
                    End If

                Catch ex As Exception
                    Dim strMsg As String = "No se ha podido conectar con el servidor de base de datos."
                    strMsg += " Si el problema persiste pongase en contacto con nosotros."
                    strMsg += vbCrLf + vbCrLf + "Detalle del error: " + ex.Message
                    MessageBox.Show(strMsg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                End Try
            Case ConfigApp.ModosEjecucion.Local
                ' If the stored settings don't connect, the settings dialog is shown; OK retests
                ' and any other result exits the application.
                If Not testConexion Then
                    Dim frm As New frmConfigBD(False)
                    frm.ShowDialog()
                    'Si lleva bien la configuración de la base de datos,me conecto
                    If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                        testConexion()
                    Else
                        Application.Exit()
                    End If
                End If

        End Select


        'Muestro el Usuario por Defecto
        If ConfigApp.NumeroEjecuciones <= 2 Then
            ' The default account is announced while the NumeroEjecuciones counter is 2 or less.
            MessageBox.Show("Usuario por defecto de la aplicación" + vbCrLf + _
                                     "Usuario: admin" + vbCrLf + _
                                     "Contraseña: admin" + vbCrLf + vbCrLf + _
                                     "Le aconsejamos que la modifique.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ConfigApp.PrimeraEjecucion = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the connection through myADO, reports the result in tbEstado and enables btnLogin only
    ''' when it succeeds. Load and the settings button both rely on it.
    ''' </summary>
    Private Function testConexion() As Boolean
        Dim bRet As Boolean = myADO.AbrirConexion()
        If bRet Then
            ' Shows only the first four characters of the client code, so "ABCD1234" gives
            ' "Conectado a ABCD..". A code shorter than four characters makes Substring throw.
            tbEstado.Text = "Conectado a " + ConfigApp.CodCliente.Substring(0, 4) + ".."

        Else
            tbEstado.Text = "No conectado. Conéctese a su empresa."
        End If
        btnLogin.Enabled = bRet
        Return bRet
    End Function

    Private Sub btAjuste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjuste.Click

        Select Case ConfigApp.ModoEjecucion
            Case ConfigApp.ModosEjecucion.Cloud
                Dim frm As New frmConfigCloud()
                frm.ShowDialog()
                ' Status and "Entrar" follow a real test, also after Cancel (then of the settings kept).
                testConexion()

            Case ConfigApp.ModosEjecucion.Local
                ' In Local mode the test runs only after OK; on Cancel the status and btnLogin
                ' keep their previous state.
                Dim frm As New frmConfigBD(False)
                frm.ShowDialog()
                'Si lleva bien la configuración de la base de datos, me conecto
                If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                    testConexion()
                End If
        End Select

    End Sub


    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Application.Exit()
    End Sub

    Private Sub btLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        AbrirApp()
    End Sub
    
    Private Sub tbPassword_KeyUp(sender As Object, e As KeyEventArgs) Handles tbPassword.KeyUp
        ' Enter in the password box logs in the same way as the button.
        If e.KeyValue = Keys.Enter Then
            AbrirApp()
        End If
    End Sub

    ''' <summary>
    ''' frmMain is created before the check but shown only on success.
    ''' </summary>
    Private Sub AbrirApp()

        Dim frm As New frmMain()
        Dim strMsg As String = "sMsgLogin"

        ' The language texts are loaded first so the failure message can be looked up by its key.
        LANG.CargarIdioma()


        ' The typed password is hashed with Admin.getMD5 before comparison, so only the hash is
        ' compared.
        If Admin.ComprobarLoginPass(tbIdUsuario.Text, Admin.getMD5(tbPassword.Text)) Then
            Aplicacion.Rol = Admin.CargarRol(tbIdUsuario.Text)
            Aplicacion.IdUsuario = Admin.CargarIdUsuario(tbIdUsuario.Text)
            ' Only users who are neither administrador nor operador get a department; for those
            ' two roles IdDepartamento keeps its previous value.
            If Aplicacion.Rol <> Aplicacion.roles.administrador And Aplicacion.Rol <> Aplicacion.roles.operador Then
                Aplicacion.IdDepartamento = CInt(Departamentos.CargarIdDepartamentoDeUsuario(CStr(Aplicacion.IdUsuario)))
            End If
            Aplicacion.usuarioSesion = tbIdUsuario.Text

            ' The user's own language replaces the one loaded at the start, before frmMain
            ' appears.
            LANG.LangApp = Idioma.cargarIdiomaUsuario(tbIdUsuario.Text)
            frm.Show()
            Me.Close()

        Else
            MessageBox.Show(LANG.GetTextoLang(strMsg), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A failed login also opens a support page through AbrirConSistema.
            AbrirConSistema("http://www.soporte-app.example/ConfigurarBD.aspx")
        End If

    End Sub

    Private Sub frmLogin_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Any key other than F9, F10 or F11 is ignored, and those three act only after the
        ' password dialog returns OK.
        If e.KeyCode <> Keys.F9 And e.KeyCode <> Keys.F10 And e.KeyCode <> Keys.F11 Then
            Return
        End If

        'Parámetros necesario para conectar
        Dim frmInput As New frmInputPassword(Aplicacion.APPName, "Introduzca la contraseña maestra:", "CLAVE_MAESTRA")
        frmInput.ShowDialog()
        If frmInput.DialogResult <> Windows.Forms.DialogResult.OK Then
            Return
        End If


        If e.KeyCode = Keys.F9 Then
            Dim frm As New frmConfigBD(False)
            frm.ShowDialog()
        ElseIf e.KeyCode = Keys.F10 Then
            ' Changing the mode is followed by a restart so that Load runs again and takes the
            ' branch for the new mode.
            ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Cloud
            MessageBox.Show("Modo de ejecución Cloud. El programa se reiniciará ahora.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Application.Restart()
        ElseIf e.KeyCode = Keys.F11 Then
            ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
            ' Switching to Local also clears the stored connection settings and marks a first run.
            ConfigApp.PrimeraEjecucion = True
            ConfigBD.RutaBD = ""
            ConfigBD.NombreBD = ""
            ConfigBD.Usuario = ""
            ConfigBD.Password = ""

            MessageBox.Show("Modo de ejecución Local. El programa se reiniciará ahora.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Application.Restart()
        End If

    End Sub

    ' FormClosing, not FormClosed: Mono's Application.Exit (Cerrar, Restart) raises only FormClosing.
    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close path of this form shown here: Close after a login, Exit from Cancel
        ' or Load, and the Restart calls above.
        Config.SaveConfig()
    End Sub

End Class
