''' <summary>
''' Lets the user pick the demo account or their own client account, fetches remote database
''' credentials for it, and on success stores them in the application's settings before closing with
''' OK. Load chooses the radio button from ConfigApp, and the radio handler toggles whether the
''' boxes can be edited. Conectar fills the codCliente, password and DBCredentials fields that
''' btnConectar_Click then copies into ConfigApp and ConfigBD, so it must run first. On failure the
''' dialog stays open.
''' </summary>
Public Class frmConfigCloud
    Private codCliente As String
    Private password As String

    Private DBCredentials As TeltaVik.SQLCredentials

    ''' <summary>
    ''' In demo mode the stored client code and password are not copied into the boxes.
    ''' </summary>
    Private Sub frmConfigCloud_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ConfigApp.EsDemo Then
            rbPublico.Checked = True
        Else
            rbPrivado.Checked = True
            tbCodCliente.Text = ConfigApp.CodCliente
            tbPassword.Text = ConfigApp.PasswordCliente
        End If
    End Sub

    Private Sub lnkRegistro_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRegistro.LinkClicked
        AbrirConSistema("http://www.registro-clientes.example/Registro.aspx")
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so the boxes are editable only while the private
    ''' option is checked.
    ''' </summary>
    Private Sub rb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPublico.CheckedChanged, rbPrivado.CheckedChanged
        tbCodCliente.ReadOnly = Not rbPrivado.Checked
        tbPassword.ReadOnly = Not rbPrivado.Checked
    End Sub
    Private Sub btnConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConectar.Click
        ' When Conectar returns False after an exception, it has already shown its own message,
        ' and the else branch shows a second one.
        If Conectar() Then
            ConfigApp.CodCliente = codCliente
            ConfigApp.PasswordCliente = password

            'Configurar la conexion con la BD local
            ConfigBD.Autenticacion = ConfigBD.tipoAutenticacion.SQL

            'Configuracion de la conexion con la DB remota
            ConfigBD.RutaBD = DBCredentials.Server
            ' These values come from the Conectar call just made.
            ConfigBD.NombreBD = DBCredentials.Database
            ConfigBD.Usuario = DBCredentials.User
            ConfigBD.Password = DBCredentials.Password
        Else
            MessageBox.Show("Código de cliente o contraseña incorrectos", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Reached only after a successful connection, so the caller can use OK to know the
        ' settings were saved.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' The public option always sends "DEMO" as both the code and the password.
    ''' </summary>
    Private Function Conectar() As Boolean
        Dim cloud As New TeltaVik.TeltaVik

        'Obtener el codigo de cliente y password
        If rbPublico.Checked Then
            codCliente = "DEMO"
            password = "DEMO"
        Else
            codCliente = tbCodCliente.Text
            password = tbPassword.Text
        End If

        'Obtener las credenciales de acceso.
        Try
            DBCredentials = cloud.GetDBCredentials(codCliente, password)
            ' An empty Server is treated as rejected credentials rather than as an error, so no
            ' detail is shown.
            If DBCredentials.Server = "" Then
                'Codigo de cliente o password incorrectos
                Return False
            End If
        Catch ex As Exception
            Dim msg As String

            msg = "No se ha podido conectar con el servidor de base de datos."
            msg &= " Si el problema persiste pongase en contacto con nosotros."
            msg &= vbCrLf & vbCrLf & "Detalle del error: " & ex.Message

            MessageBox.Show(msg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Cancel leaves ConfigApp and ConfigBD unchanged.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
