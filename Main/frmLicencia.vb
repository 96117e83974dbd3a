''' <summary>
''' Shows the licence key and lets the user enter a 25-digit counter-key across five boxes, then
''' checks it against the key. On load, the controls and title are localized through LANG and the
''' key is written into tbClave in hyphenated groups. Validation checks the format first, then
''' passes parts of the third box and of the key to mdlEncrypt.validaContraclave. Success sets
''' contraclaveValida and closes the form with DialogResult OK. When the form is created with
''' finDiasPrueba True, closing without a valid counter-key asks for confirmation first.
''' </summary>
Public Class frmLicencia
    Dim finDemo As Boolean
    Dim contraclaveValida As Boolean

    Public Sub New(Optional ByVal finDiasPrueba As Boolean = False)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        finDemo = finDiasPrueba
    End Sub

    Private Sub frmLicencia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        Me.Text = LANG.GetTextoLang("frmLicencia")

        obtenerClave()
        contraclaveValida = False
    End Sub

    Private Sub obtenerClave()
        Dim claveProv As String
        ' Splits the 25 characters into five groups of five joined by hyphens, giving 29
        ' characters; the validation click depends on this layout.
        tbClave.Text = claveProv.Substring(0, 5) & "-" & claveProv.Substring(5, 5) & "-"
        
        With tbClave
            .Text = .Text & claveProv.Substring(10, 5) & "-" & claveProv.Substring(15, 5) & "-" & _
                  claveProv.Substring(20, 5)

        End With
    End Sub

    Private Sub btValidarContraclave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btValidarContraclave.Click
        Dim contraclaveProv As String
        Dim msg As String
        contraclaveProv = tbContraclave1.Text & tbContraclave2.Text & tbContraclave3.Text & tbContraclave4.Text & _
                          tbContraclave5.Text
        ' Only the joined length is checked, so the digits may be spread unevenly across the five
        ' boxes.
        If (contraclaveProv = "" Or contraclaveProv.Length <> 25 Or Not IsNumeric(contraclaveProv)) Then
            msg = "sMsgContraclaveFormInv"
            MessageBox.Show(LANG.GetTextoLang(msg), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' In the hyphenated key, indexes 12 and 13 are the second and third characters of the
        ' third group, because "AAAAA-BBBBB-" takes indexes 0 to 11.
        If (mdlEncrypt.validaContraclave(tbContraclave3.Text.Substring(0, 3), tbClave.Text.Substring(12, 2))) Then
            msg = "sMsgContraclaveValida"
            MessageBox.Show(LANG.GetTextoLang(msg), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Set before Close so the closing handler skips the end-of-demo prompt.
            contraclaveValida = True

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Else
            msg = "sMsgContraclaveInvalida"
            MessageBox.Show(LANG.GetTextoLang(msg), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

    Private Sub frmLicencia_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim msg As String
        If (finDemo And Not contraclaveValida) Then
            msg = "sMsgFinDemo"
            If (MessageBox.Show(LANG.GetTextoLang(msg), Aplicacion.APPName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else : e.Cancel = True
            End If
        End If
    End Sub

End Class
