''' <summary>
''' Dialog that asks for a password and closes with OK only when the typed text matches the password
''' given to the constructor. A mismatch shows an error and keeps the dialog open for another
''' attempt. The constructor only stores the title and message; the Load handler applies them and
''' puts focus in the input box.
''' </summary>
Public Class frmInputPassword
    Private _title As String
    Private _message As String
    Private _password As String

    Public Sub New(ByVal title As String, ByVal message As String, ByVal password As String)
        Call InitializeComponent()
        _title = title
        _message = message
        _password = password
    End Sub

    Private Sub frmInputPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = _title
        lbMensaje.Text = _message
        tbInput.Select()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The dialog stays open on a wrong entry, so the user can retry until OK matches or Cancel
        ' is pressed.
        If tbInput.Text <> _password Then
            MessageBox.Show("Contraseña incorrecta", _title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel gives the caller a result distinct from OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
