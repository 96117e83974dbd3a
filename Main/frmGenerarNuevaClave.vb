''' <summary>
''' Asks for a key and reports the outcome through DialogResult: the accept button compares the text
''' with a fixed value, sets a flag and closes on a match, and the closing handler turns that flag
''' into OK or Cancel.
''' </summary>
Public Class frmGenerarNuevaClave
    ''' <summary>
    ''' Cleared on each load and read only while the form closes.
    ''' </summary>
    Dim bClaveCorrecta As Boolean

    Private Sub frmGenerarNuevaClave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Generar nueva clave"
        bClaveCorrecta = False
    End Sub

    Private Sub btAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAceptar.Click
        If tbClave.Text = "35009805" Then
            MessageBox.Show("Clave correcta", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            bClaveCorrecta = True
            Me.Close()
        Else
            MessageBox.Show("Clave incorrecta", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            bClaveCorrecta = False
        End If
    End Sub

    Private Sub frmGenerarNuevaClave_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by any other means leaves the flag False, so the caller gets Cancel.
        If bClaveCorrecta Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        End If
    End Sub
End Class
