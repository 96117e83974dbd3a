' Edits the single mail template row of table MailPlantillaCalendario through the BDInterfazLink
' helpers, in edit or read-only mode. Load fills the controls from the row, and Save writes them
' back. Two flags link the handlers: text edits set gModificado, and Guardar sets gGuardado.
' Cancel and form closing ask about saving only when the first flag is set and the second is not.
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ctlIng
Imports ctlIng.clsDB
Imports ctlIng.ctlIngDB

Imports CryptFile.DataCrypt.Cryptography

Public Class frmConfigMailTemplate

    Sub New(ByVal modo As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        valorPK = 1
        ' The key field and key value set here fix the form to the row with id 1.
        clavePK = "id"
        TABLA = "MailPlantillaCalendario"
        Me.modoForm = modo
    End Sub

    Private Sub frmConfigMailTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Controls
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)

        'Títulos y mensajes
        Me.Text = LANG.GetTextoLang("frmConfigMailTemplate")

        ' Flags are reset after the controls are filled, so that if filling raises TextChanged,
        ' only later user edits count as changes.
        cargarDatosControles()
        gModificado = False
        gGuardado = False
    End Sub

    Private Sub cargarDatosControles()
        ' In any mode other than these two, the controls stay empty.
        Select Case Me.modoForm
            Case BDInterfazLink.Modo.Edicion
                BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing), Nothing)
            Case BDInterfazLink.Modo.Consulta
                BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing), Nothing)
                BDInterfazLink.ControlesReadOnly(Me, True, Nothing)
                btGuardar.Enabled = False
        End Select
    End Sub

    Private Sub Guardar()
        ' Only edit mode writes to the database, but gGuardado is set in every mode, which stops
        ' any later prompt.
        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion
                'UPDATE
                ActualizarRegistroPorPK(Nothing)
                'Información al usuario de registro modificado
                MessageBox.Show(LANG.GetTextoLang("sMsgRegAct"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select

        gGuardado = True
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
        ' Because gGuardado is now True, the FormClosing handler raised by Close does not prompt
        ' again.
        Me.Close()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        If gModificado And Not gGuardado Then
            Dim respuesta As DialogResult = MessageBox.Show(LANG.GetTextoLang("sMsgCambios"), Aplicacion.APPName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            ' Either answer closes the form; Cancel in this dialog discards the edits rather than
            ' keeping the form open.
            If respuesta = Windows.Forms.DialogResult.OK Then Guardar()
            ' Answered here, so FormClosing does not ask a second time.
            gModificado = False
        End If
        Me.Close()
    End Sub

    Private Sub tbAsunto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAsunto.TextChanged, _
                                                                                                  tbCuerpo.TextChanged, _
                                                                                                  tbPie.TextChanged
        gModificado = True
    End Sub

    ''' <summary>
    ''' e.Cancel is never set, so this handler can save before the form closes but never keeps it
    ''' open.
    ''' </summary>
    Private Sub frmConfigMailTemplate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If gModificado And Not gGuardado Then
            Dim respuesta As DialogResult = MessageBox.Show(LANG.GetTextoLang("sMsgCambios"), Aplicacion.APPName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If respuesta = Windows.Forms.DialogResult.OK Then Guardar()
        End If
    End Sub

End Class
