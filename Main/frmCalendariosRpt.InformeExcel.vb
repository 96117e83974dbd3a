Partial Public Class frmCalendariosRpt

    '*****************************************************************
    '*****************************************************************
    Private Sub crearInformeExcel()

        'Check nada más empezar
        If filtradoCorrecto() = False Then Exit Sub

        ' These settings are declared once for the whole run; the loops clear sCadLab before
        ' each lookup, so a calendar without usable settings is skipped, not built from the last one.
        Dim nDiasVac As Integer
        Dim nDiasVacDisfrutadas As Double
        Dim nDiasVacPendientes As Double
        Dim nHorasConv As Integer
        Dim nHorasConvAsignadas As Integer
        Dim nombreEmpl As String

        ' The instance is kept in a field so it can stay alive after this method when one report
        ' is left open.
        Excel = New Microsoft.Office.Interop.Excel.ApplicationClass
        ' With alerts off, SaveAs overwrites an existing report of the same year and name without
        ' prompting.
        Excel.DisplayAlerts = False

        ' The template is opened once and reused for every calendar. Each SaveAs makes the
        ' workbook point at the new file, so later iterations keep editing and saving that same
        ' workbook under new names.
        Dim Libro As Microsoft.Office.Interop.Excel.Workbook = Excel.Workbooks.Open(Aplicacion.CarpetaEjecutable & "\Plantillas\PlantillaCalendarioEmpleado.xls")

        Dim dtAux As DataTable
        Dim dtTurnos As DataTable
        Dim idDept As Integer
        Dim idUser As Integer
        Dim totalMails As Integer = 0
        Dim listaDepartamentos As List(Of String) = New List(Of String)

        Dim rowUser As DataGridViewRow
        Dim dtConfCorreo As DataTable
        Dim dtCorreoEmpl As DataTable
        Dim dtPlantilla As DataTable
        Dim asunto As String
        Dim mensaje As String
        Dim rutaAdjunto As String
        Dim sCadLab As String
        ' Names whose report was not written in this run: they are neither mailed nor opened below.
        Dim listaSinInforme As List(Of String) = New List(Of String)

        ' The counter starts at 1, so the status shows the number of the calendar being built over
        ' the total.
        Dim CalendarioCounter As Integer = 1

        ''''''''''''''''''''''''''''''''   CALENDARIO AÑO COMPLETO
        If chkCalendarioGeneral.Checked = True Then

            stbEstado.Items.Item(0).Text = LANG.GetTextoLang("sMsgCreandoRpt") + " 1/1 ..."

            If Calendarios.ExisteCalendarioAño(Convert.ToInt32(nudAnyo.Text)) = False Then
                MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                dtAux = Calendarios.cargarCalendarioGeneralPorPK(Convert.ToInt32(nudAnyo.Text)) 'IF FALLO DEVUELVE 1 SOLO CAMP ID_YEAR=0

                ' A DBNull CadLab column means the year row holds no usable settings. The fields
                ' then keep whatever they held before.
                If Not (TypeOf dtAux.Rows(0)(1) Is DBNull) Then
                    sCadLab = dtAux.Rows(0)(1)
                    nDiasVac = dtAux.Rows(0)(2)
                    nDiasVacDisfrutadas = dtAux.Rows(0)(3)
                    nDiasVacPendientes = dtAux.Rows(0)(4)
                    nHorasConv = dtAux.Rows(0)(5)
                    nHorasConvAsignadas = dtAux.Rows(0)(6)
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If 'ANYO COMPLETO CAL DISPONIBLE

            Me.Cursor = Cursors.WaitCursor

            nombreEmpl = "GENERAL"
            crearCalendarioEmpleado(Libro, nombreEmpl, sCadLab, nDiasVac, nDiasVacDisfrutadas, nDiasVacPendientes, nHorasConv, nHorasConvAsignadas)

            If chkIncluirTurnos.Checked = True Then
                crearHorarioTurnos(Libro, nombreEmpl)
            Else
                If Excel.Sheets.Count > 2 Then
                    Excel.Sheets(3).Delete()
                End If
            End If

            CalendarioCounter = CalendarioCounter + 1
            'Con 10 o menos turnos, borramos la segunda hoja
            dtTurnos = Turnos.CargarTodoTurnos
            ' The second sheet is dropped when there are 10 turns or fewer. The count comes from
            ' all turns, not from the calendar's own settings.
            If dtTurnos.Rows.Count <= 10 Then
                If Excel.Sheets.Count > 1 Then
                    Excel.Sheets(2).Delete()
                End If
            End If
            Excel.Sheets(1).Select()

            Try
                ' A failing save is shown, and the report is then neither mailed nor opened.
                Libro.SaveAs(Aplicacion.CarpetaEjecutable & "/InformesExcel/" & nudAnyo.Text & " - " & tools.reemplazaCaracteresNoValidos(nombreEmpl, ""))
            Catch ex As Exception
                MessageBox.Show(ex.Message, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                listaSinInforme.Add(nombreEmpl)
            End Try
            ''''''''''''''''''''''''''''''''   CALENDARIO DEPARTAMENTAL
        ElseIf chkCalendarioDepartamento.Checked = True Then

            If cmbDepartamento.SelectedValue = "-1" Then
                Dim row As DataRow

                ' A selected value of "-1" means every department. The ids are stored as strings
                ' and converted to Integer by the For Each on idDept.
                For Each row In Departamentos.CargarNombreDepartamentos.Rows
                    listaDepartamentos.Add(row("nDepartmentIdn"))
                Next
            Else
                listaDepartamentos.Add(cmbDepartamento.SelectedValue)
            End If

            For Each idDept In listaDepartamentos 'AQUI LOS IDENTITIE DE LOS DEPARTAMENTOS SELECCIONADOS

                'Filtro según ID DEPARTAMENTO
                stbEstado.Items.Item(0).Text = LANG.GetTextoLang("sMsgCreandoRpt") & " " & CalendarioCounter.ToString & "/" & listaDepartamentos.Count.ToString & " ..."
                sCadLab = Nothing

                'Cargando datos para el BUCLE de cada USUARIO
                '1.calendario2.diasVac3.disfrutadas4.pendientes5.horasConv6.asignadas
                If Calendarios.ExisteCalendarioDept(Convert.ToInt32(nudAnyo.Text), idDept) = False Then
                    If Calendarios.ExisteCalendarioAño(Convert.ToInt32(nudAnyo.Text)) = False Then
                        MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        dtAux = Calendarios.cargarCalendarioGeneralPorPK(Convert.ToInt32(nudAnyo.Text)) 'IF FALLO DEVUELVE 1 SOLO CAMP ID_YEAR=0
                        If Not (TypeOf dtAux.Rows(0)(1) Is DBNull) Then
                            sCadLab = dtAux.Rows(0)(1)
                            nDiasVac = dtAux.Rows(0)(2)
                            nDiasVacDisfrutadas = dtAux.Rows(0)(3)
                            nDiasVacPendientes = dtAux.Rows(0)(4)
                            nHorasConv = dtAux.Rows(0)(5)
                            nHorasConvAsignadas = dtAux.Rows(0)(6)
                        Else
                            MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If

                Else
                    dtAux = Calendarios.cargarCalendarioDeptPorPK(Convert.ToInt32(nudAnyo.Text), idDept)
                    ' Department and user calendar tables carry the settings one column further on
                    ' than the year table: day string (CadLab) at 2, then vacation days, days taken,
                    ' days pending, agreement hours and assigned hours at 3 to 7.
                    If Not (TypeOf dtAux.Rows(0)(2) Is DBNull) Then
                        sCadLab = dtAux.Rows(0)(2)
                        nDiasVac = dtAux.Rows(0)(3)
                        nDiasVacDisfrutadas = dtAux.Rows(0)(4)
                        nDiasVacPendientes = dtAux.Rows(0)(5)
                        nHorasConv = dtAux.Rows(0)(6)
                        nHorasConvAsignadas = dtAux.Rows(0)(7)
                    Else
                        MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                End If 'ANYO COMPLETO CAL DISPONIBLE


                Me.Cursor = Cursors.WaitCursor
                nombreEmpl = Departamentos.ObtenerNombrePorPK(idDept)
                ' Without usable settings the warning above was shown: no report for this one.
                If sCadLab Is Nothing Then listaSinInforme.Add(nombreEmpl) : Continue For

                crearCalendarioEmpleado(Libro, nombreEmpl, sCadLab, nDiasVac, nDiasVacDisfrutadas, nDiasVacPendientes, nHorasConv, nHorasConvAsignadas)

                If chkIncluirTurnos.Checked = True Then
                    crearHorarioTurnos(Libro, nombreEmpl)
                Else
                    If Excel.Sheets.Count > 2 Then
                        ' Sheet 3 is deleted before sheet 2 is checked, so index 3 still points at
                        ' the template's third sheet. Deleting sheet 2 first would shift the turn
                        ' schedule sheet into position 2.
                        Excel.Sheets(3).Delete()
                    End If
                End If

                CalendarioCounter = CalendarioCounter + 1
                'Con 10 o menos turnos, borramos la segunda hoja
                dtTurnos = Turnos.CargarTodoTurnos
                If dtTurnos.Rows.Count <= 10 Then
                    If Excel.Sheets.Count > If(chkIncluirTurnos.Checked, 2, 1) Then ' from the 2nd calendar on, sheet 2 is the kept timetable
                        Excel.Sheets(2).Delete()
                    End If
                End If
                Excel.Sheets(1).Select()

                Try
                    Libro.SaveAs(Aplicacion.CarpetaEjecutable & "/InformesExcel/" & nudAnyo.Text & " - " & tools.reemplazaCaracteresNoValidos(nombreEmpl, ""))
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    listaSinInforme.Add(nombreEmpl)
                End Try

            Next

        Else
            ''''''''''''''''''''''''''''''''   CALENDARIO DE EMPLEADO
            '1.Check MARCADO todos, uno o ninguno, según lo filtrado por departamento
            For Each rowUser In dgvUsuarios.Rows
                'Filtro según idUser
                stbEstado.Items.Item(0).Text = LANG.GetTextoLang("sMsgCreandoRpt") & " " & CalendarioCounter.ToString & "/" & dgvUsuarios.Rows.Count.ToString & " ..."
                Me.Refresh()
                'Sacamos el nombre para la plantilla
                nombreEmpl = rowUser.Cells(1).Value
                idUser = rowUser.Cells(0).Value
                sCadLab = Nothing

                'Cargando datos para el BUCLE de cada USUARIO
                '1.calendario2.diasVac3.disfrutadas4.pendientes5.horasConv6.asignadas
                If Calendarios.ExisteCalendarioUser(Convert.ToInt32(nudAnyo.Text), idUser) = False Then
                    'Si Calendarios.ExistecalendarioUser.FALSE miro si existe departamental
                    If Usuarios.TieneDepartamentoAsociado(idUser) = True Then
                        dtAux = Usuarios.CargarNombreUsuarioPorPK(idUser)
                        ' Column 1 of the user row is the department id. This is read only after
                        ' TieneDepartamentoAsociado returned True.
                        idDept = dtAux.Rows(0)(1) ' CON ESTO SOLO ENTRO SI EL DEPARTAMENTO ES ASIGNADO
                        'Si NO existe el calendario USER y SI TIENE DEPTO: MIRAMOS SI EXISTE EL DEPTO
                        If Calendarios.ExisteCalendarioDept(Convert.ToInt32(nudAnyo.Text), idDept) = False Then
                            'Si Calendarios.ExistecalendarioDept.FALSE miro si existe ANUAL
                            If Calendarios.ExisteCalendarioAño(Convert.ToInt32(nudAnyo.Text)) = False Then
                                MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Else
                                dtAux = Calendarios.cargarCalendarioGeneralPorPK(Convert.ToInt32(nudAnyo.Text)) 'IF FALLO DEVUELVE 1 SOLO CAMP ID_YEAR=0
                                If Not (TypeOf dtAux.Rows(0)(1) Is DBNull) Then
                                    sCadLab = dtAux.Rows(0)(1)
                                    nDiasVac = dtAux.Rows(0)(2)
                                    nDiasVacDisfrutadas = dtAux.Rows(0)(3)
                                    nDiasVacPendientes = dtAux.Rows(0)(4)
                                    nHorasConv = dtAux.Rows(0)(5)
                                    nHorasConvAsignadas = dtAux.Rows(0)(6)
                                Else
                                    MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                            End If
                        Else 'Existe el dept
                            dtAux = Calendarios.cargarCalendarioDeptPorPK(Convert.ToInt32(nudAnyo.Text), idDept)
                            If Not (TypeOf dtAux.Rows(0)(2) Is DBNull) Then
                                sCadLab = dtAux.Rows(0)(2)
                                nDiasVac = dtAux.Rows(0)(3)
                                nDiasVacDisfrutadas = dtAux.Rows(0)(4)
                                nDiasVacPendientes = dtAux.Rows(0)(5)
                                nHorasConv = dtAux.Rows(0)(6)
                                nHorasConvAsignadas = dtAux.Rows(0)(7)
                            Else
                                MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        End If
                    Else 'NO TIENE DEPT!! Miramos el ANUAL
                        ' A user without a department goes straight to the year calendar, without
                        ' the ExisteCalendarioAño check used in the other branches.
                        dtAux = Calendarios.cargarCalendarioGeneralPorPK(Convert.ToInt32(nudAnyo.Text)) 'IF FALLO DEVUELVE 1 SOLO CAMP ID_YEAR=0
                        If Not (TypeOf dtAux.Rows(0)(1) Is DBNull) Then
                            sCadLab = dtAux.Rows(0)(1)
                            nDiasVac = dtAux.Rows(0)(2)
                            nDiasVacDisfrutadas = dtAux.Rows(0)(3)
                            nDiasVacPendientes = dtAux.Rows(0)(4)
                            nHorasConv = dtAux.Rows(0)(5)
                            nHorasConvAsignadas = dtAux.Rows(0)(6)
                        Else
                            MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If

                Else 'EXISTE CALENDARIO-USER
                    dtAux = Calendarios.cargarCalendarioUserPorPK(Convert.ToInt32(nudAnyo.Text), idUser)
                    If Not (TypeOf dtAux.Rows(0)(2) Is DBNull) Then
                        sCadLab = dtAux.Rows(0)(2)
                        nDiasVac = dtAux.Rows(0)(3)
                        nDiasVacDisfrutadas = dtAux.Rows(0)(4)
                        nDiasVacPendientes = dtAux.Rows(0)(5)
                        nHorasConv = dtAux.Rows(0)(6)
                        nHorasConvAsignadas = dtAux.Rows(0)(7)
                    Else
                        MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If 'ANYO COMPLETO CAL DISPONIBLE

                ' Without usable settings the warning above was shown: no report for this one.
                If sCadLab Is Nothing Then listaSinInforme.Add(nombreEmpl) : Continue For

                Me.Cursor = Cursors.WaitCursor

                crearCalendarioEmpleado(Libro, nombreEmpl, sCadLab, nDiasVac, nDiasVacDisfrutadas, nDiasVacPendientes, nHorasConv, nHorasConvAsignadas)

                If chkIncluirTurnos.Checked = True Then
                    crearHorarioTurnos(Libro, nombreEmpl)
                Else
                    If Excel.Sheets.Count > 2 Then
                        Excel.Sheets(3).Delete()
                    End If
                End If

                CalendarioCounter = CalendarioCounter + 1
                'Con 10 o menos turnos, borramos la segunda hoja
                dtTurnos = Turnos.CargarTodoTurnos
                If dtTurnos.Rows.Count <= 10 Then
                    If Excel.Sheets.Count > If(chkIncluirTurnos.Checked, 2, 1) Then ' from the 2nd calendar on, sheet 2 is the kept timetable
                        Excel.Sheets(2).Delete()
                    End If
                End If
                Excel.Sheets(1).Select()


                Try
                    Libro.SaveAs(Aplicacion.CarpetaEjecutable & "/InformesExcel/" & nudAnyo.Text & " - " & tools.reemplazaCaracteresNoValidos(nombreEmpl, ""))
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    listaSinInforme.Add(nombreEmpl)
                End Try

            Next

        End If

        ' The workbook is closed after the last save and before mailing, so the last report is no
        ' longer held open by this Excel instance while it is attached.
        Libro.Close()

        'Usamos la info delos mails guardada en BBDD
        dtConfCorreo = mail.cargarConfigCorreo

        'Enviamos por mail el informe a cada usuario del grid
        For Each rowUser In dgvUsuarios.Rows

            ' In general mode the mail box is unchecked and disabled, so no mails are sent for the
            ' grid rows.
            If chkEnviarMail.Checked = True AndAlso Not listaSinInforme.Contains(rowUser.Cells(1).Value) Then

                'Miramos el nombre y el id del SELECTED_ROW
                nombreEmpl = rowUser.Cells(1).Value
                idUser = rowUser.Cells(0).Value

                'Miramos el mail del empleado en BBDD
                dtCorreoEmpl = Usuarios.cargarMailUsuarioPorPK(idUser)

                ' A user with an empty address is skipped without a message and is not counted in
                ' totalMails.
                If Not dtCorreoEmpl.Rows(0)(0) = "" Then
                    'Preparamos el mail
                    dtPlantilla = MailTemplate.cargarMailTemplate
                    'Sustituimos calves en plantilla
                    asunto = dtPlantilla.Rows(0)(1).ToString.Replace("[año]", nudAnyo.Text)
                    asunto = asunto.Replace("[empleado]", nombreEmpl)
                    mensaje = dtPlantilla.Rows(0)(2).ToString.Replace("[año]", nudAnyo.Text)
                    mensaje = mensaje.Replace("[empleado]", nombreEmpl)
                    ' The attachment path repeats the SaveAs pattern "year - name" with ".xls"
                    ' added. For example, 2024 and "Ana" give "2024 - Ana.xls".
                    rutaAdjunto = Aplicacion.CarpetaEjecutable & "/InformesExcel/" & nudAnyo.Text & " - " & tools.reemplazaCaracteresNoValidos(nombreEmpl, "") & ".xls"

                    ' Column 3 of the first mail configuration row is passed as the first argument
                    ' to EnviarMail.
                    If mail.EnviarMail(dtConfCorreo.Rows(0)(3), dtCorreoEmpl.Rows(0)(0), asunto, mensaje, rutaAdjunto, False) Then
                        totalMails = totalMails + 1
                    Else
                        MessageBox.Show(mail.sMessage, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
        Next

        Me.Cursor = Cursors.Default

        'REDACTAMOS EL MENSAJE FINAL
        If chkEnviarMail.Checked = True Then
            ' With several rows the status shows sent/total, for example 3/5. With a single row it
            ' shows either 1/1 or that the employee has no mail.
            If dgvUsuarios.Rows.Count > 1 Then
                stbEstado.Items.Item(0).Text = LANG.GetTextoLang("sMsgMailsEnviados") & " " & totalMails.ToString & "/" & dgvUsuarios.Rows.Count.ToString
            Else
                If totalMails = 1 Then
                    stbEstado.Items.Item(0).Text = LANG.GetTextoLang("sMsgMailsEnviados") & " " & totalMails.ToString & "/" & dgvUsuarios.Rows.Count.ToString
                Else
                    ' nombreEmpl still holds the name of the last grid row handled.
                    stbEstado.Items.Item(0).Text = nombreEmpl & " " & LANG.GetTextoLang("sMsgNoMailAsignado")
                End If
            End If
        Else
            stbEstado.Items.Item(0).Text = LANG.GetTextoLang("sMsgRptCreado")
        End If

        'REDIRECCIONAMIENTO A LA CARPETA O AL INFORME
        '1 PERSONA seleccionada? ABRIMOS el REPORT, si no abrimos el FOLDER
        If dgvUsuarios.Rows.Count = 1 And Not listaSinInforme.Contains(nombreEmpl) Then
            ' Characters not allowed in file names are stripped before the report path is built.
            nombreEmpl = tools.reemplazaCaracteresNoValidos(nombreEmpl, "")
            Excel.Workbooks.Open(Aplicacion.CarpetaEjecutable & "\InformesExcel\" & nudAnyo.Text & " - " & nombreEmpl & ".xls")
            Excel.Visible = True
        Else
            AbrirConSistema(Aplicacion.CarpetaEjecutable & "\InformesExcel")
            Excel.Workbooks.Close()
            ' Excel is quit, the reference dropped and a collection forced so the COM wrapper is
            ' released and the Excel process can end.
            Excel.Quit()
            Excel = Nothing
            GC.Collect()
        End If

    End Sub

#Region "Filtrado users con DGV por ID_USER"

    Private Sub cmbDepartamento_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepartamento.SelectionChangeCommitted
        Dim cmbTipoDepartment As ComboBox

        cmbTipoDepartment = sender
        ' The department id chosen in the combo reloads the user grid.
        cargarGridUsuarios(Convert.ToInt32(cmbTipoDepartment.SelectedValue))

    End Sub

#End Region

#Region "Validaciones care pollilla"

    Private Sub nudAnyo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudAnyo.Validating
        'VALIDAMOS CAMPO VACIO
        If nudAnyo.Text = "" = True Or nudAnyo.Text Is Nothing Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoVacio"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        End If
    End Sub

    Private Sub chkCalendarioGeneral_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCalendarioGeneral.CheckedChanged, chkCalendarioDepartamento.CheckedChanged
        'Activamos o desactivamos los combos si marcamos la casilla
        cmbDepartamento.Enabled = Not chkCalendarioGeneral.Checked
        chkCalendarioDepartamento.Enabled = Not chkCalendarioGeneral.Checked
        tbUsuario.Enabled = Not chkCalendarioGeneral.Checked
        dgvUsuarios.Enabled = Not chkCalendarioGeneral.Checked
        ' Mail can be enabled only when neither the general nor the department calendar is
        ' selected.
        chkEnviarMail.Enabled = Not chkCalendarioGeneral.Checked And Not chkCalendarioDepartamento.Checked
        ' Clearing the check stops a stale mail choice from applying to the general or department
        ' calendar, which write no employee files to attach.
        If Not chkEnviarMail.Enabled Then chkEnviarMail.Checked = False
    End Sub

#End Region

End Class
