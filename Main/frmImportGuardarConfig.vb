''' <summary>
''' Asks for the name under which an import configuration for the table passed to the constructor is
''' saved, and hands the result back through the public sNombre and iCodFinal once the form closes.
''' OK sets iCodFinal to 1 and stores the name only if it is non-empty and, when the name already
''' exists, the user agrees to replace it. Cancel sets iCodFinal to 0.
''' </summary>
Public Class frmImportGuardarConfig

    Private sTabla
    Public sNombre
    Public iCodFinal

    Public Sub New(ByVal tabla As String, ByVal nombre As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        sTabla = tabla
        sNombre = nombre
        tbNombre.Text = sNombre

    End Sub

    Private Sub frmImportGuardarConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'textos
        Me.Text = LANG.GetTextoLang("titImportGuardarConfig")
        Me.lbNombre.Text = LANG.GetTextoLang("lbNombre")

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' A frmImport with empty arguments is built only to reach existeNombreConfig, before
        ' validation runs.
        Dim frm As New frmImport("", "")

        If validaForm() Then
            'Comprobamos que si existe el nombre
            If frm.existeNombreConfig(sTabla, tbNombre.Text) Then
                'Existe, pregunta si quiere reemplazarlo
                If MessageBox.Show(LANG.GetTextoLang("sMsgReemplazarArchivo"), APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    ' Answering No leaves the dialog open with sNombre and iCodFinal untouched, so
                    ' another name can be typed.
                    Exit Sub
                End If
            End If
            sNombre = tbNombre.Text
            iCodFinal = 1 'Aceptado
            Me.Close()
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        iCodFinal = 0 'Cancelado
        Me.Close()

    End Sub

    Private Function validaForm() As Boolean

        ' Only an exactly empty text is rejected, so a name of spaces such as " " passes.
        If tbNombre.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoNombreOblig"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
            Return True
        End If

    End Function

End Class
