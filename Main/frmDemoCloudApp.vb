''' <summary>
''' Shown instead of the web calendar when the web service gives no user token for the account.
''' </summary>
Public Class frmDemoCloudApp

    Private Sub btAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAceptar.Click
        Me.Close()
    End Sub

End Class
