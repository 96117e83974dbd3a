Imports System.Data.SqlClient
Imports Main

' Job 15: the main window's "Configuración" (frmConfiguracion) with its admin account editor (frmAdministracionMod).
Public Class ConfigurationTests
    ''' <summary>
    ''' Keeps every editor form the handlers see, so Cerrar can dispose them.
    ''' </summary>
    Private ReadOnly dialogos As New List(Of Form)
    ''' <summary>
    ''' Each test instance gets its own main window, and conf is that window's configuration form.
    ''' </summary>
    Private ReadOnly main As New frmMain
    Private conf As frmConfiguracion

    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "EMPRESA1" : ConfigApp.NumeroEjecuciones = 3
        Aplicacion.Rol = Aplicacion.roles.administrador : Aplicacion.IdUsuario = 0 : Aplicacion.usuarioSesion = "admin"
        Pantalla.Respuesta = DialogResult.Yes
        ' Messages are cleared before and after opening, so only the ones raised by the test
        ' itself are compared.
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub()
                              main.Show()
                              main.tsbConfiguracion.PerformClick()
                          End Sub)
        ' The configuration form that the toolbar button opened is reused by every step.
        conf = main.fConfiguracion
        Pantalla.Mensajes.Clear()
    End Sub

    <Fact>
    Public Sub GeneralSettingsAdminAccountsAndMailAreKeptFromTheConfiguracionButton()
        ' Two years ahead, so the value differs from the current year written back later.
        Dim año = Now.Year + 2
        Pantalla.Ejecutar(Sub()
                              conf.tbcConfig.SelectedTab = conf.tbpGeneral
                              conf.nudAñoDefault.Value = año
                              conf.chkAbrirCalendario.Checked = True : conf.chkAbrirMaximada.Checked = True : conf.chkOmitirAvisoNuevaVersion.Checked = True
                          End Sub)
        ' The test saves, blanks the four settings in memory, then loads, so leido holds only what
        ' the file gave back.
        Config.SaveConfig()
        ConfigApp.AñoDefault = 0 : ConfigApp.AbrirCalendarioAuto = False : ConfigApp.AbrirAppMaximizada = False : ConfigApp.OmitirMensajeNuevaVersionAlIniciar = False
        Config.LoadConfig()
        Dim leido = {ConfigApp.AñoDefault, ConfigApp.AbrirCalendarioAuto, ConfigApp.AbrirAppMaximizada, ConfigApp.OmitirMensajeNuevaVersionAlIniciar}
        ' The defaults are written back and saved before the assert, so a failure does not leave
        ' these settings in the file.
        Pantalla.Ejecutar(Sub()
                              conf.nudAñoDefault.Value = Now.Year
                              conf.chkAbrirCalendario.Checked = False : conf.chkAbrirMaximada.Checked = False : conf.chkOmitirAvisoNuevaVersion.Checked = False
                          End Sub)
        Config.SaveConfig()
        Assert.Equal(New Object() {año, True, True, True}, leido)

        ' A login unique to this run, made from minutes, seconds and milliseconds.
        Dim id = "gestor" & Now.ToString("mmssfff")
        ' Combo index 1 is stored as privilege 2, and a new account also gets an ES language row.
        Cuenta(Sub() Pulsar(conf.btAnyadir), id, 1, "clave1")
        Assert.Equal({"2", Admin.getMD5("clave1"), "ES"}, Datos(id))
        Assert.Contains(conf.dgvAdmin.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(0).Value) = id)
        ' The list keeps its layout after the reload: password hash hidden, headers set.
        Assert.False(conf.dgvAdmin.Columns(1).Visible) : Assert.Equal(LANG.GetTextoLang("gvcIdAdmin"), conf.dgvAdmin.Columns(0).HeaderText)
        Elegir(id)
        Dim visto = ""
        ' Modify mode opens with the key shown read-only and the current role ("Gestor"). Choosing
        ' index 0 then stores privilege 1 and the new password's MD5.
        Cuenta(Sub() Pulsar(conf.btModificar), id, 0, "clave2", Sub(m) visto = m.tbPK.Text & " " & m.tbPK.ReadOnly & " " & m.cmbNivelAdmin.Text)
        Assert.Equal(id & " True Gestor", visto)
        Assert.Equal({"1", Admin.getMD5("clave2"), "ES"}, Datos(id))
        ' The changed password now logs in when given as its MD5 hash.
        Assert.True(Admin.ComprobarLoginPass(id, Admin.getMD5("clave2")))

        ' The .example domain gets no real mail, and the unique name finds this message among the
        ' mailbox files.
        Dim destino = "prueba" & Now.ToString("mmssfff") & "@ejemplo.example"
        Pantalla.Ejecutar(Sub()
                              conf.tbcConfig.SelectedTab = conf.tbpCorreo
                              ' Escribir focuses each box before typing, as a user does.
                              Escribir(conf.tbServidor, "127.0.0.1") : Escribir(conf.tbUsuario, "envios") : Escribir(conf.tbEmail, "turnos@ejemplo.example")
                              Escribir(conf.tbPassword, "pw") : Escribir(conf.tbPassword2, "pw")
                              Pulsar(conf.btGuardar)
                              Escribir(conf.tbDestinatario, destino)
                              Pulsar(conf.btVerificar)
                          End Sub)
        Dim correo = Fila("SELECT servidor, usuario, email, password FROM ConfigMAIL WHERE id = 1")
        Assert.Equal({"127.0.0.1", "envios", "turnos@ejemplo.example", "pw"}, correo.ItemArray)
        ' The messages come in this order: account added, account changed, mail settings saved,
        ' test mail sent.
        Assert.Equal({"sMsgRegAdd", "sMsgRegAct", "sMsgRegAct", "sMsgEnvioMailOk"}.Select(Function(k) LANG.GetTextoLang(k)), Pantalla.Mensajes)
        ' The message file is looked for in mailbox/new beside the path TestEnv.Cuentas gives, and
        ' Single needs exactly one file naming this recipient.
        Dim recibido = Directory.GetFiles(Path.Combine(Path.GetDirectoryName(TestEnv.Cuentas()), "mailbox", "new")).Select(AddressOf File.ReadAllText).Single(Function(t) t.Contains(destino))
        Assert.Contains("Subject: " & LANG.GetTextoLang("sMsgSubject"), recibido)
        Assert.Contains("From: turnos@ejemplo.example", recibido)
        Cerrar()
    End Sub

    ' The main admin (especial 'ADMIN') stays; another account goes after "OK", with its language row.
    <Fact>
    Public Sub OnlyTheMainAdminCannotBeDeleted()
        Dim id = "borrar" & Now.ToString("mmssfff")
        Pantalla.Ejecutar(Sub() conf.tbcConfig.SelectedTab = conf.tbpCuentasAdmin)
        ' The account is created with index 0, which stores privilege 1, and password "clave".
        Cuenta(Sub() Pulsar(conf.btAnyadir), id, 0, "clave")
        ' The same login again: the table refuses it, and the editor says so instead of "Registro añadido".
        Cuenta(Sub() Pulsar(conf.btAnyadir), id, 1, "otra")
        ' The refusal is the second message, and it is removed so the whole list can be compared
        ' below.
        Assert.NotEqual(LANG.GetTextoLang("sMsgRegAdd"), Pantalla.Mensajes(1)) : Pantalla.Mensajes.RemoveAt(1)
        ' The first account is unchanged: neither the role nor the password of the second try was
        ' kept.
        Assert.Equal({"1", Admin.getMD5("clave"), "ES"}, Datos(id))
        Elegir("admin")
        ' Deleting the main admin only shows sMsgNoBorrarAdmin, without asking for confirmation.
        Pantalla.Ejecutar(Sub() Pulsar(conf.btBorrar))
        Elegir(id)
        ' Deleting the other account asks for confirmation, which Pantalla.Respuesta answers with
        ' Yes.
        Pantalla.Ejecutar(Sub() Pulsar(conf.btBorrar))
        Assert.Equal({LANG.GetTextoLang("sMsgRegAdd"), LANG.GetTextoLang("sMsgNoBorrarAdmin"), LANG.GetTextoLang("sMsgBorrar") & " " & id & "?"}, Pantalla.Mensajes)
        Assert.NotNull(Datos("admin"))
        ' The login and its language row are both gone, and the reloaded grid no longer lists the
        ' account.
        Assert.Null(Fila("SELECT 1 FROM TB_OPERATOR WHERE sUserID = @p0", id))
        Assert.Null(Fila("SELECT 1 FROM TB_USER_LANG WHERE usuario = @p0", id))
        Assert.DoesNotContain(conf.dgvAdmin.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(0).Value) = id)
        Cerrar()
    End Sub

    ' frmAdministracionMod.validaForm: a new account needs its key, a password typed the same twice and the role of an admin or a manager.
    <Fact>
    Public Sub ANewAccountWithoutKeyMatchingPasswordsOrAnAdminRoleIsRefused()
        Dim id = "nuevo" & Now.ToString("mmssfff")
        Pantalla.Ejecutar(Sub()
                              conf.tbcConfig.SelectedTab = conf.tbpCuentasAdmin
                              Pulsar(conf.btAnyadir)
                          End Sub,
                          Sub(f)
                              dialogos.Add(f)
                              Dim m = DirectCast(f, frmAdministracionMod)
                              ' First OK: the passwords match but the key is empty, which gives
                              ' sMsgCampoVacio.
                              m.tbPassword.Text = "a" : m.tbPassword2.Text = "a"
                              m.btOK.PerformClick()
                              ' Second OK: there is a key now, but the passwords differ, which
                              ' gives sMsgPassword.
                              m.tbPK.Text = id : m.tbPassword2.Text = "b"
                              m.btOK.PerformClick()
                              ' Third OK: index 2 is a role the editor refuses to add.
                              m.tbPassword2.Text = "a" : m.cmbNivelAdmin.SelectedIndex = 2
                              m.btOK.PerformClick()
                              ' Fourth OK: the role is allowed again but the passwords are empty,
                              ' which gives sMsgCampoVacio once more.
                              m.cmbNivelAdmin.SelectedIndex = 0 : m.tbPassword.Text = "" : m.tbPassword2.Text = ""
                              m.btOK.PerformClick()
                              m.btCancelar.PerformClick()
                          End Sub)
        Assert.Equal({LANG.GetTextoLang("sMsgCampoVacio"), LANG.GetTextoLang("sMsgPassword")}, Pantalla.Mensajes.Take(2))
        Assert.StartsWith("Solo puede añadir usuarios administradores o gestores.", Pantalla.Mensajes(2))
        Assert.Equal(LANG.GetTextoLang("sMsgCampoVacio"), Pantalla.Mensajes(3))
        ' Exactly four messages appear, so no OK got as far as a "Registro añadido".
        Assert.Equal(4, Pantalla.Mensajes.Count)
        Assert.Null(Datos(id))
        Cerrar()
    End Sub

    ' Adds or changes (cancelling if another account opens) an account through frmAdministracionMod as the accounts tab opens it.
    Private Sub Cuenta(abrir As Action, id As String, nivel As Integer, clave As String, Optional ver As Action(Of frmAdministracionMod) = Nothing)
        Pantalla.Ejecutar(Sub()
                              conf.tbcConfig.SelectedTab = conf.tbpCuentasAdmin
                              abrir()
                          End Sub,
                          Sub(f)
                              dialogos.Add(f)
                              Dim m = DirectCast(f, frmAdministracionMod)
                              If ver IsNot Nothing Then ver(m)
                              ' When modoForm is 2 the editor is adding, so the key is typed;
                              ' otherwise the editor must already show id.
                              If m.modoForm = 2 Then m.tbPK.Text = id
                              ' If another account is open, the editor is cancelled and the
                              ' handler stops.
                              If m.tbPK.Text <> id Then m.btCancelar.PerformClick() : Return
                              ' nivel is the role combo's index, and the stored privilege is one
                              ' more (0 gives 1, 1 gives 2).
                              m.cmbNivelAdmin.SelectedIndex = nivel
                              m.tbPassword.Text = clave : m.tbPassword2.Text = clave
                              m.btOK.PerformClick()
                              ' An editor still open after OK has refused the data, and Cancel
                              ' closes it.
                              If m.Visible Then m.btCancelar.PerformClick()
                          End Sub)
    End Sub

    ' Enters the grid row of an account, which is how the tab learns the account to change or delete.
    Private Sub Elegir(id As String)
        ' Single throws if the login is missing from the grid or shown twice.
        Dim fila = conf.dgvAdmin.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = id)
        Pantalla.Ejecutar(Sub()
                              ' The grid gets the focus first, then the current cell, so it enters
                              ' the row as a user's click does.
                              conf.dgvAdmin.Focus()
                              conf.dgvAdmin.CurrentCell = fila.Cells(0)
                          End Sub)
    End Sub

    ' A click or a typed box takes the focus first, as the user's does.
    Private Sub Pulsar(b As Button)
        b.Focus() : b.PerformClick()
    End Sub

    Private Sub Escribir(tb As TextBox, texto As String)
        tb.Focus() : tb.Text = texto
    End Sub

    Private Function Datos(id As String) As String()
        ' LEFT JOIN keeps an account without a language row, and its codLang becomes "".
        Dim r = Fila("SELECT O.nPrivilegeIdn, O.sPassword, L.codLang FROM TB_OPERATOR O LEFT JOIN TB_USER_LANG L ON L.usuario = O.sUserID WHERE O.sUserID = @p0", id)
        ' Returns Nothing when the login has no operator row, or else the privilege, hash and
        ' language as text.
        Return If(r Is Nothing, Nothing, r.ItemArray.Select(Function(v) Convert.ToString(v)).ToArray())
    End Function

    ' The editors the program shows and never disposes go first: left to Mono's finalizer, they lay out their message boxes' dead owner.
    Private Sub Cerrar()
        ' The dialogs are disposed first, then the main window.
        For Each f In dialogos : f.Dispose() : Next
        main.Dispose()
    End Sub
End Class
