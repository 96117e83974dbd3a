''' <summary>
''' Edits the mail settings record in the ConfigMAIL table, keyed by id = 1, through the shared
''' BDInterfazLink helpers. Load fills the controls according to the mode, and Guardar validates the
''' fields and then updates the record. The test button saves silently and then sends a test mail.
''' gModificado and gGuardado track unsaved edits so that Cancel can offer to save them.
''' </summary>
Public Class frmConfigMail

    ''' <summary>
    ''' True only while btTest_Click is saving and sending, so Guardar skips its confirmation box.
    ''' </summary>
    Dim gTest As Boolean

    Sub New(ByVal modo As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        valorPK = 1
        ' Key column, key value and table are set here, before Load calls cargarDatos.
        clavePK = "id"
        TABLA = "ConfigMAIL"
        modoForm = modo

    End Sub

    Private Sub frmConfigMail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Cargar el idioma del formulario
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        Me.Text = LANG.GetTextoLang("frmConfigMail")

        cargarDatos()
        ' The flags are cleared after loading, so any TextChanged raised while the controls are
        ' filled does not count as a user edit.
        gModificado = False
        gGuardado = False
        gTest = False
    End Sub

    Private Sub cargarDatos()
        ' Any mode other than Edicion or Consulta leaves the controls empty.
        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion
                BDInterfazLink.ShowRegistroBD(Me, ObtenerRegistroPorPK(Nothing), Nothing)
            Case BDInterfazLink.Modo.Consulta
                BDInterfazLink.ShowRegistroBD(Me, ObtenerRegistroPorPK(Nothing), Nothing)
                BDInterfazLink.ControlesReadOnly(Me, True, Nothing)
                btGuardar.Enabled = False
        End Select
    End Sub

    Private Sub Guardar()
        If Me.validaForm Then
            ' Only Edicion writes to the database, yet any mode that passes validation marks the
            ' form as saved.
            Select Case modoForm
                Case BDInterfazLink.Modo.Edicion
                    ActualizarRegistroPorPK(Nothing)
                    If Not gTest Then MessageBox.Show(LANG.GetTextoLang("sMsgRegAct"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select
            gGuardado = True
        End If
    End Sub

    Private Function validaForm() As Boolean
        If tbServidor.Text = "" Or tbUsuario.Text = "" Or tbEmail.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoVacio"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' An empty password is accepted as long as both boxes match.
        If tbPassword.Text <> tbPassword2.Text Then
            MessageBox.Show(LANG.GetTextoLang("sMsgPassword"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Sub btTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTest.Click
        If Not Me.validaForm Then Exit Sub
        Dim emailTo As String = InputBox(LANG.GetTextoLang("sMsgEnviarMailA"), Aplicacion.APPName)
        If emailTo = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgMailInvalido"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim subject As String = LANG.GetTextoLang("sMsgSubject")
            Dim mensaje As String = LANG.GetTextoLang("sMsgBody")
            ' The record is saved first, with the confirmation suppressed. The test mail uses
            ' tbEmail as the sender.
            gTest = True
            Guardar()
            If mail.EnviarMail(tbEmail.Text, emailTo, subject, mensaje, "", False) Then
                MessageBox.Show(LANG.GetTextoLang("sMsgEnvioMailOk"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(mail.sMessage, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            gTest = False
        End If
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Dim dgr As DialogResult
        ' The prompt appears only for unsaved edits. The form closes either way, even if
        ' validation inside Guardar fails.
        If gModificado And Not gGuardado Then
            dgr = MessageBox.Show(LANG.GetTextoLang("sMsgCambios"), Aplicacion.APPName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If dgr = DialogResult.OK Then Guardar()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all five text boxes.
    ''' </summary>
    Private Sub tbServidor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbServidor.TextChanged, tbUsuario.TextChanged, tbEmail.TextChanged, tbPassword.TextChanged, tbPassword2.TextChanged
        gModificado = True
        ' An edit after a save is unsaved again.
        gGuardado = False
    End Sub
End Class
