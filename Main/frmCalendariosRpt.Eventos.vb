' Event handlers for the calendar report form: open the Excel reports folder, open a mail-template
' dialog chosen by the current role, search users, and export the Excel report. Typing in
' tbUsuario and clicking a grid row both feed buscar. ConfigApp.ImpresionesCalendarioVeces is the
' export counter that the export handler both checks and raises.
Imports IxbeRen
Imports IxbeRen.cCalendarios
Imports IxbeRen.Plantillas

Partial Public Class frmCalendariosRpt

    Private Sub tsbAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAbrir.Click
        ' The folder sits beside the executable, where the Excel reports are expected.
        AbrirConSistema(Aplicacion.CarpetaEjecutable & "\InformesExcel")
    End Sub
    Private Sub tsbPlantilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPlantilla.Click
        Dim frmConfigMailTemplateCal As frmConfigMailTemplate
        ' Role 3 (employee) gets the mail template read-only (Calendarios); every other role edits it (Vacaciones).
        Select Case Aplicacion.Rol
            Case Aplicacion.roles.empleado
                frmConfigMailTemplateCal = New frmConfigMailTemplate(TipoInforme.Calendarios)
            Case Else
                frmConfigMailTemplateCal = New frmConfigMailTemplate(TipoInforme.Vacaciones)
        End Select
        frmConfigMailTemplateCal.ShowDialog()
    End Sub
    Private Sub tbUsuario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbUsuario.TextChanged
        buscar(tbUsuario.Text)
    End Sub
    Private Sub dgvUsuarios_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvUsuarios.CellClick
        ' Clicks on the column header give RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' Setting Text raises TextChanged when the value differs, and that handler also calls
        ' buscar, so the search can run twice for one click.
        tbUsuario.Text = dgv.Rows(e.RowIndex).Cells(1).Value.ToString()
        buscar(tbUsuario.Text)
    End Sub
    Private Sub btCrearInforme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCrearInforme.Click
        ' The cap applies only when PlanContratado is 0 and the counter equals the max exactly.
        ' For example, with a max of 5, the sixth click is blocked after five counted exports.
        If frmMain.PlanContratado = 0 And ConfigApp.ImpresionesCalendarioVeces = ConfigApp.ImpresionesCalendarioMax Then
            Dim info As String = "Cómo usuario en periodo de pruebas, ha superado el número máximo de exportaciones." & vbCrLf
            info &= "Si adquiere alguno de nuestros planes podrá exportar sin ninguna limitación."

            MessageBox.Show(info, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Try
                crearInformeExcel()
                ' The counter rises only after crearInformeExcel returns without an exception, so
                ' failed exports are not counted. It rises on every plan.
                ConfigApp.ImpresionesCalendarioVeces += 1
            Catch ex As Exception
                Dim info As String = "No se ha podido crear el informe de Excel. Asegurese de que tiene instalado Microsoft Excel 2007 o superior."
                info &= vbCrLf & vbCrLf & "A continuación se le abrirá un enlace para intentar solucionar esta incidencia"
                MessageBox.Show(info, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                AbrirConSistema("http://www.soporte-aplicacion.example/FAQ.aspx#ComplementoExcel")
            End Try
        End If

    End Sub

End Class
