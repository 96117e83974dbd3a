''' <summary>
''' A configuration form with three tabs: general preferences, administration accounts and outgoing
''' mail settings. On the General tab, each control's change handler writes its value straight into
''' a shared setting. The Apply button stores the chosen language for the session user, reloads the
''' form's texts and sets bIdioma so the caller can tell the language changed. The accounts tab
''' fills a grid from Admin and opens frmAdministracionMod to add, edit or delete the account whose
''' id is held in sPK. The mail tab points the shared record helpers at ConfigMAIL row id 1 to load
''' and save it, and its test button saves before sending a message to the typed recipient.
''' </summary>
Public Class frmConfiguracion

    ''' <summary>
    ''' User id of the grid row last entered, set by dgvAdmin_RowEnter. The modify and delete
    ''' buttons act on this id, and it is Nothing until a row has been entered.
    ''' </summary>
    Private sPK As String

    ''' <summary>
    ''' True only while btVerificar_Click runs Guardar, so saving before a test send shows no
    ''' confirmation box.
    ''' </summary>
    Dim gTest As Boolean
    Public bIdioma As Boolean 'Para saber si ha cambiado el idioma en el formulario de configuración
    ''' <summary>
    ''' Positional column indexes into the table returned by Admin.CargarGridAdmin, so that table
    ''' must keep its columns in this order.
    ''' </summary>
    Private Enum gridAdmin As Integer
        userId = 0
        password = 1
        privilege = 2
        especial = 3
    End Enum
    ''' <summary>
    ''' Item order of cmbIdioma; cargarIdiomaInicial and btAplicar_Click map these indexes to and
    ''' from the codes CAT, EN and ES.
    ''' </summary>
    Private Enum idiomas As Integer
        catalan = 0
        ingles = 1
        español = 2
    End Enum

    ''' <summary>
    ''' Control texts come from the language dictionary before the tab titles and caption are set,
    ''' and bIdioma starts False on each load.
    ''' </summary>
    Private Sub frmConfiguracion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        seccionAyuda = seccionesAyuda.configuracion
        Me.Text = LANG.GetTextoLang("titConfiguracion")
        bIdioma = False
        cargarIdiomaTabPages()

        seccionAyuda = seccionesAyuda.configuracion
        If EsDemo Then
            MessageBox.Show("Algunas opciones de configuración estan deshabilitadas en la Demo", APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub cargarIdiomaTabPages()
        tbpCuentasAdmin.Text = LANG.GetTextoLang("tbpCuentasAdmin")
        tbpCorreo.Text = LANG.GetTextoLang("tbpCorreo")
        tbpGeneral.Text = LANG.GetTextoLang("tbpGeneral")
    End Sub

    Private Sub tbpGeneral_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbpGeneral.Enter
        loadGeneral()
    End Sub
    ''' <summary>
    ''' Runs each time the General tab is entered, so the controls show the current shared settings.
    ''' Assigning Value and Checked raises the change handlers below, which write the same values
    ''' back.
    ''' </summary>
    Private Sub loadGeneral()
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        subSeccionAyuda = subSeccionesAyuda.configuracion_general
        cargarIdiomaInicial()
        nudAñoDefault.Value = AñoDefault
        chkAbrirCalendario.Checked = AbrirCalendarioAuto
        chkAbrirMaximada.Checked = AbrirAppMaximizada
        chkOmitirAvisoNuevaVersion.Checked = OmitirMensajeNuevaVersionAlIniciar

        ' The range is set after the value. If the stored year is below the current one, raising
        ' Minimum lifts Value to the current year, and ValueChanged then saves that year into
        ' AñoDefault.
        nudAñoDefault.Minimum = Now.Year
        nudAñoDefault.Maximum = Now.Year + 100
        nudAñoDefault.Enabled = Not (EsDemo)

    End Sub
    ''' <summary>
    ''' A language code other than ES, EN or CAT leaves the combo selection as it was.
    ''' </summary>
    Private Sub cargarIdiomaInicial()
        Select Case LANG.LangApp
            Case "ES"
                cmbIdioma.SelectedIndex = idiomas.español
            Case "EN"
                cmbIdioma.SelectedIndex = idiomas.ingles
            Case "CAT"
                cmbIdioma.SelectedIndex = idiomas.catalan
        End Select
    End Sub

    ''' <summary>
    ''' Maps the combo index back to a language code, then updates the session user's language row
    ''' if it exists or inserts one, before switching LANG.LangApp and relabelling this form.
    ''' </summary>
    Private Sub btAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAplicar.Click
        Dim sIdioma As String
        Select Case Me.cmbIdioma.SelectedIndex
            Case idiomas.catalan
                sIdioma = "CAT"
            Case idiomas.ingles
                sIdioma = "EN"
            Case idiomas.español
                sIdioma = "ES"
        End Select

        If Idioma.existeUsuario(Main.usuarioSesion) Then
            Idioma.actualizaRegistro(Main.usuarioSesion, sIdioma)
        Else
            Idioma.insertarRegistro(Main.usuarioSesion, sIdioma)
        End If
        Dim SQL As String
        myADO.RunSQL(SQL)

        ' Set before recargarFormActual, which reads its texts through LANG.
        LANG.LangApp = sIdioma
        Me.recargarFormActual()
        ' Only this form's texts are reloaded here, so the flag lets the caller refresh anything
        ' else.
        bIdioma = True
    End Sub

    Private Sub recargarFormActual()
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        cargarIdiomaTabPages()
        Me.Text = LANG.GetTextoLang("titConfiguracion")
        tbpCuentasAdmin.Refresh()
        tbpCorreo.Refresh()
        tbpGeneral.Refresh()
    End Sub

    ''' <summary>
    ''' These handlers change the shared settings at once; the General tab has no separate save
    ''' step.
    ''' </summary>
    Private Sub nudAñoDefault_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudAñoDefault.ValueChanged
        AñoDefault = nudAñoDefault.Value
    End Sub
    Private Sub chkAbrirCalendario_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAbrirCalendario.CheckedChanged
        AbrirCalendarioAuto = chkAbrirCalendario.Checked
    End Sub
    Private Sub chkOmitirAvisoNuevaVersion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOmitirAvisoNuevaVersion.CheckedChanged
        OmitirMensajeNuevaVersionAlIniciar = chkOmitirAvisoNuevaVersion.Checked
    End Sub

    Private Sub chkAbrirMaximada_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAbrirMaximada.CheckedChanged
        AbrirAppMaximizada = chkAbrirMaximada.Checked
    End Sub

#Region "CUENTAS DE ADMINISTRACIÓN"
    ' Loaded on a tab change: Mono raises the page's Enter on focus moves inside it, which reloaded the grid under the user's row choice.
    Private Sub tbpCuentasAdmin_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcConfig.SelectedIndexChanged
        If tbcConfig.SelectedTab Is tbpCuentasAdmin Then loadCuentasAdmin()

    End Sub

    ''' <summary>
    ''' The add, modify and delete buttons are disabled for operators and for demo sessions, and
    ''' either condition alone is enough. Nothing here enables them again.
    ''' </summary>
    Private Sub loadCuentasAdmin()
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        subSeccionAyuda = subSeccionesAyuda.configuracion_administracion
        If Rol = Aplicacion.roles.operador Then
            btAnyadir.Enabled = False
            btModificar.Enabled = False
            btBorrar.Enabled = False
        End If
        If EsDemo Then
            btAnyadir.Enabled = False
            btModificar.Enabled = False
            btBorrar.Enabled = False
        End If
        cargarGridAdmin()
        estiloGridAdmin()
    End Sub
    Private Sub cargarGridAdmin()
        Dim dt As DataTable
        dt = Admin.CargarGridAdmin()
        dgvAdmin.DataSource = dt
        ' Rebinding regenerates the columns, so their headers and hidden columns are set again.
        estiloGridAdmin()
    End Sub
    ''' <summary>
    ''' Indexes columns by position, so the table needs at least four columns. The password and
    ''' especial columns are hidden but still hold values, and btBorrar_Click reads especial.
    ''' </summary>
    Private Sub estiloGridAdmin()
        dgvAdmin.Columns(gridAdmin.userId).HeaderText = LANG.GetTextoLang("gvcIdAdmin")
        dgvAdmin.Columns(gridAdmin.password).Visible = False
        dgvAdmin.Columns(gridAdmin.privilege).HeaderText = LANG.GetTextoLang("gvcNivelAdmin")
        dgvAdmin.Columns(gridAdmin.especial).Visible = False
    End Sub
    ''' <summary>
    ''' The grid is reloaded whatever the dialog's result, so an added account appears at once.
    ''' </summary>
    Private Sub btAnyadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnyadir.Click
        Dim addAdmin As New frmAdministracionMod(BDInterfazLink.Modo.Insercion)
        addAdmin.ShowDialog()
        cargarGridAdmin()
    End Sub

    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        Dim addAdmin As New frmAdministracionMod(BDInterfazLink.Modo.Edicion, sPK)
        addAdmin.ShowDialog()
        cargarGridAdmin()
    End Sub

    ''' <summary>
    ''' Scans the grid for the row whose user id equals sPK and refuses the delete when that row's
    ''' hidden especial cell holds ADMIN. After confirmation, it removes both the account record and
    ''' that user's language row.
    ''' </summary>
    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click
        Dim delAdmin As New frmAdministracionMod(BDInterfazLink.Modo.Edicion, sPK)
        For Each dr As DataGridViewRow In dgvAdmin.Rows
            If dr.Cells(gridAdmin.userId).Value = sPK Then
                ' A DBNull especial cell counts as an ordinary account; the test comes first
                ' because comparing DBNull with a string would throw.
                If Not (TypeOf (dr.Cells(gridAdmin.especial).Value) Is DBNull) Then
                    If dr.Cells(gridAdmin.especial).Value = "ADMIN" Then
                        Dim sMsg As String = "sMsgNoBorrarAdmin" 'No puede borrar al administrador principal
                        MessageBox.Show(LANG.GetTextoLang(sMsg), APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            End If
        Next
        Dim sMensaje As String = "sMsgBorrar" 'Seguro que desea borrar al administrador
        If MessageBox.Show(LANG.GetTextoLang(sMensaje) & " " & sPK & "?", APPName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            delAdmin.BorrarRegistroPorPK(sPK, Nothing)
            Idioma.eliminarRegistro(sPK)
        End If
        ' Reloaded even when the user cancels.
        cargarGridAdmin()

    End Sub

    Private Sub dgvAdmin_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAdmin.RowEnter
        Dim dgv As DataGridView = sender
        sPK = dgv.Rows(e.RowIndex).Cells(gridAdmin.userId).Value.ToString
    End Sub

    Private Sub dgvAdmin_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAdmin.CellDoubleClick
        If EsDemo Then
            Exit Sub
        End If
    End Sub
#End Region

    Private Sub frmConfiguracion_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Dim frmAyuda As New frmAyuda ' Instantiate your Help Form
        frmAyuda.Show() 'Display your Help Form
    End Sub

    ''' <summary>
    ''' AyudaConF1 gets each key first, with OnHelpRequested as its callback. When it returns False,
    ''' the key goes on to the base handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Return AyudaConF1(Me, keyData, AddressOf OnHelpRequested) OrElse MyBase.ProcessCmdKey(msg, keyData)
    End Function

#Region "CONFIGURAR CORREO"

    ' Loaded on a tab change: Mono raises the page's Enter on focus moves inside it, which reloaded the record over the user's typing.
    Private Sub tbpCorreo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcConfig.SelectedIndexChanged
        If tbcConfig.SelectedTab Is tbpCorreo Then loadCorreo()
    End Sub
    ''' <summary>
    ''' Points the shared record helpers at ConfigMAIL row id 1 before cargarDatos reads it. Filling
    ''' the text boxes raises their TextChanged handlers, so the modified, saved and test flags are
    ''' cleared afterwards.
    ''' </summary>
    Private Sub loadCorreo()
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        subSeccionAyuda = subSeccionesAyuda.configuracion_correo
        valorPK = "1"
        clavePK = "id"
        TABLA = "ConfigMAIL"
        cargarDatos()

        gModificado = False
        gGuardado = False
        gTest = False
        ' Stays disabled until tbDestinatario_TextChanged sees a recipient.
        btVerificar.Enabled = False
    End Sub
    ''' <summary>
    ''' Both branches show the same record; operators also get the controls set read-only and the
    ''' save button disabled.
    ''' </summary>
    Private Sub cargarDatos() 'Carga los datos del cliente para modificar
        If Rol = Aplicacion.roles.operador Then
            BDInterfazLink.ShowRegistroBD(Me, ObtenerRegistroPorPK(tbpCorreo), tbpCorreo)
            BDInterfazLink.ControlesReadOnly(Me, True, Nothing)
            btGuardar.Enabled = False
        Else
            BDInterfazLink.ShowRegistroBD(Me, ObtenerRegistroPorPK(tbpCorreo), tbpCorreo)
        End If
    End Sub
    ''' <summary>
    ''' Server, user and sender address must be filled in, and the two password boxes must match.
    ''' Two empty password boxes pass. Only the first failing check's message is shown.
    ''' </summary>
    Private Function validaForm() As Boolean
        If tbServidor.Text = "" Or _
            tbUsuario.Text = "" Or _
            tbEmail.Text = "" Then
            Dim sMensaje As String = "sMsgCampoVacio"
            MessageBox.Show(LANG.GetTextoLang(sMensaje), Main.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            If tbPassword.Text <> tbPassword2.Text Then
                Dim sMensaje As String = "sMsgPassword"
                MessageBox.Show(LANG.GetTextoLang(sMensaje), Main.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Writes the mail tab's controls back to the record chosen in loadCorreo when validation
    ''' passes. The confirmation box is skipped while gTest is set.
    ''' </summary>
    Private Sub Guardar()
        Dim sMensaje As String
        If validaForm() Then
            ActualizarRegistroPorPK(tbpCorreo)
            If Not (gTest) Then
                sMensaje = "sMsgRegAct" 'Registro Actualizado
                MessageBox.Show(LANG.GetTextoLang(sMensaje), Main.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        gGuardado = True
    End Sub
    ''' <summary>
    ''' Saves first, so the test send uses the settings on screen. The message goes from the address
    ''' in tbEmail to the typed recipient, and on failure the text in mail.sMessage is shown.
    ''' </summary>
    Private Sub btVerificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerificar.Click
        If Not validaForm() Then
            Exit Sub
        End If
        Dim sMensaje As String
        Dim sAsunto As String
        Cursor = Cursors.WaitCursor
        Dim DESTINATARIO As String = tbDestinatario.Text
        If DESTINATARIO = "" Then
            sMensaje = "sMsgMailInvalido" 'Debe especificar un correo válido
            Cursor = Cursors.Default
            MessageBox.Show(LANG.GetTextoLang(sMensaje), Main.APPName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        sAsunto = LANG.GetTextoLang("sMsgSubject") 'Mensaje de test de la cuenta de correo
        sMensaje = LANG.GetTextoLang("sMsgBody") 'Si recibes este correo, es que tu configuración de envio de mail en la aplicación funciona correctamente.
        ' Set only around Guardar so that save stays silent, and cleared after either send
        ' outcome.
        gTest = True
        Guardar()
        If mail.EnviarMail(tbEmail.Text, DESTINATARIO, sAsunto, sMensaje, "", False) Then
            sMensaje = "sMsgEnvioMailOk" 'Correo electrónico enviado correctamente
            MessageBox.Show(LANG.GetTextoLang(sMensaje), Main.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor = Cursors.Default
        Else
            Cursor = Cursors.Default
            MessageBox.Show(mail.sMessage, Main.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        gTest = False
    End Sub
    ''' <summary>
    ''' Demo sessions get a warning and nothing is written.
    ''' </summary>
    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        If EsDemo Then
            Dim sMsg As String = "Para guardar la configuración de correo debe crear un usuario."
            sMsg &= "Si tiene cualquier duda puede realizar una consulta a través de la página web www.soporte-producto.example"
            MessageBox.Show(sMsg, APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Guardar()
    End Sub
    ''' <summary>
    ''' Any edit to the stored mail fields marks the record modified. tbDestinatario is left out
    ''' because it only feeds the test send.
    ''' </summary>
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbServidor.TextChanged, _
                                                                                                 tbUsuario.TextChanged, _
                                                                                                 tbEmail.TextChanged, _
                                                                                                 tbPassword.TextChanged, _
                                                                                                tbPassword2.TextChanged
        gModificado = True
    End Sub


    ''' <summary>
    ''' The test button is enabled only while the recipient box holds text.
    ''' </summary>
    Private Sub tbDestinatario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDestinatario.TextChanged
        If tbDestinatario.Text.Length > 0 Then
            btVerificar.Enabled = True
        Else
            btVerificar.Enabled = False
        End If
    End Sub


#End Region

End Class
