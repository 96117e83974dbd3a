''' <summary>
''' About dialog: on load it sets control texts from the shared language dictionary, then fills the
''' title and text fields from the assembly metadata in My.Application.Info. Its event handlers
''' either close the form or pass a fixed web address to AbrirConSistema.
''' </summary>
Public Class frmAcercaDe

#Region " Manejo de datos "

#Region " Formularios Load "

    Private Sub frmAcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Control texts are loaded first, so the assignments below overwrite any loaded text for
        ' the title and these fields.
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        Dim tituloAplicacion As String
        ' When the Title attribute is empty, the title uses the assembly name with everything
        ' after its last dot removed.
        If My.Application.Info.Title <> "" Then
            tituloAplicacion = My.Application.Info.Title
        Else
            tituloAplicacion = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Acerca de {0}", tituloAplicacion)
        Me.tbNombreProducto.Text = My.Application.Info.ProductName
        Me.tbVersion.Text = String.Format("Versión {0}", My.Application.Info.Version.ToString)
        Me.tbCopyright.Text = My.Application.Info.Copyright
        Me.tbNombreCompañia.Text = My.Application.Info.CompanyName
        ' The developer list is fixed text, one name per line, and is not read from assembly
        ' metadata.
        Me.tbDesarrolladores.Text = "Ana Pérez López" + vbNewLine + "Luis Martín Gómez" + vbNewLine + "Marta Ruiz Navarro"
    End Sub

#End Region

#End Region

#Region " Manejo de eventos "

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    Private Sub lklbSoporteRemoto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        AbrirConSistema("http://www.soporte-remoto.example/ISL_Light_Client.exe")
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AbrirConSistema("http://www.soporte-remoto.example/ISL_Light_Client.exe")
    End Sub


    Private Sub PictureBox2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub lnkVacacional_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVacacional.LinkClicked
        AbrirConSistema("http://www.club-reservas.example")
    End Sub

#End Region

End Class
