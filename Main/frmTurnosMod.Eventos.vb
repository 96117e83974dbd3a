' Handles the events of a form that edits a shift record: its code, name, colour, holiday flag,
' total hours and up to two time segments (tramos), each with entry and exit times. Any change to
' the segment count, whether from the up-down or the holiday checkbox, goes through
' habilitaTramos. It first clears and disables every segment field, then enables and refills the
' ones the new count needs, using fixed defaults or the stored row. Edits set gModificado, and
' guardar sets gGuardado before it closes the form; the FormClosing handler reads both flags to
' decide whether to offer a save. nudNTramos.Tag holds the last count handled, so repeated events
' for the same value do nothing.
Partial Public Class frmTurnosMod

#Region "Método propios"
    ''' <summary>
    ''' For a count of 1 or 2, enables the matching segments (except in Consulta mode) and fills
    ''' them. New records get fixed defaults. Existing records keep stored values for segments they
    ''' already had, and newly added segments get defaults. Any other count, such as the 0 set by
    ''' the holiday checkbox, leaves everything as deshabilitarTodosTramos left it. Example: editing
    ''' a record stored with nTramos 1 and raising the count to 2 loads the total hours and segment
    ''' 1 from the row, and sets segment 2 to 15:00–18:00.
    ''' </summary>
    Private Sub habilitaTramos()
        'Habilita o deshabilita los tramos en función del número de ellos
        Dim nuevo As Boolean
        Dim dt As DataTable
        ' Consulta and Edicion modes work on an existing record, so its stored row is read. Any
        ' other mode counts as new, and dt is then left unset and must not be read.
        If ModoForm = BDInterfazLink.Modo.Edicion Or ModoForm = BDInterfazLink.Modo.Consulta Then
            ' Only row 0 of this table is read below, for its nTramos column, so the table is
            ' expected to hold this record's row.
            dt = ObtenerRegistroPorPK(Nothing)
            nuevo = False
        Else
            nuevo = True
        End If

        ' Clearing first is what zeroes and disables a segment dropped by a lower count; going
        ' from 2 to 1 leaves segment 2 at 0 and disabled.
        deshabilitarTodosTramos()

        Select Case nudNTramos.Value
            Case 1
                ' In Consulta mode the values are still filled in, but the fields stay disabled.
                If ModoForm <> BDInterfazLink.Modo.Consulta Then
                    habilitaTramo1()
                End If
                If nuevo Then
                    ' One-segment defaults: 8:00 total hours and 7:30 to 15:30, with the
                    ' HoraE/HoraS pair and the HorqE/HorqS pair given the same times.
                    nudHorasHora.Text = 8
                    nudHorasMin.Text = 0
                    nudT1HoraEHora.Text = 7
                    nudT1HoraEMin.Text = 30
                    nudT1HorqEHora.Text = 7
                    nudT1HorqEMin.Text = 30
                    nudT1HoraSHora.Text = 15
                    nudT1HoraSMin.Text = 30
                    nudT1HorqSHora.Text = 15
                    nudT1HorqSMin.Text = 30
                Else
                    ' A stored count of 0 means there are no stored times to keep, so the
                    ' new-record defaults apply. Any other stored count, including 2 when lowering
                    ' to 1, keeps the stored total hours and segment 1.
                    If dt.Rows(0).Item("nTramos") = 0 Then
                        'Si no tenia ningún tramop
                        nudHorasHora.Text = 8
                        nudHorasMin.Text = 0
                        nudT1HoraEHora.Text = 7
                        nudT1HoraEMin.Text = 30
                        nudT1HorqEHora.Text = 7
                        nudT1HorqEMin.Text = 30
                        nudT1HoraSHora.Text = 15
                        nudT1HoraSMin.Text = 30
                        nudT1HorqSHora.Text = 15
                        nudT1HorqSMin.Text = 30
                    Else
                        'Si que tenía tramos y lo cambiamos a 1
                        cargaHoras()
                        cargaTramo1()
                    End If
                End If
            Case 2
                If ModoForm <> BDInterfazLink.Modo.Consulta Then
                    habilitaTramo1()
                    habilitaTramo2()
                End If
                If nuevo Then
                    ' Two-segment defaults: 8:00 total hours, segment 1 from 8:00 to 14:00 and
                    ' segment 2 from 15:00 to 18:00, with each Hora pair matching its Horq pair.
                    nudHorasHora.Text = 8
                    nudHorasMin.Text = 0
                    nudT1HoraEHora.Text = 8
                    nudT1HoraEMin.Text = 0
                    nudT1HorqEHora.Text = 8
                    nudT1HorqEMin.Text = 0
                    nudT1HoraSHora.Text = 14
                    nudT1HoraSMin.Text = 0
                    nudT1HorqSHora.Text = 14
                    nudT1HorqSMin.Text = 0
                    nudT2HoraEHora.Text = 15
                    nudT2HoraEMin.Text = 0
                    nudT2HorqEHora.Text = 15
                    nudT2HorqEMin.Text = 0
                    nudT2HoraSHora.Text = 18
                    nudT2HoraSMin.Text = 0
                    nudT2HorqSHora.Text = 18
                    nudT2HorqSMin.Text = 0
                Else
                    ' The stored count decides how much is loaded. A stored value outside 0–2
                    ' matches no branch and leaves the fields as they were cleared.
                    If dt.Rows(0).Item("nTramos") = 0 Then
                        'Si no tenia ningún tramo
                        nudHorasHora.Text = 8
                        nudHorasMin.Text = 0
                        nudT1HoraEHora.Text = 8
                        nudT1HoraEMin.Text = 0
                        nudT1HorqEHora.Text = 8
                        nudT1HorqEMin.Text = 0
                        nudT1HoraSHora.Text = 14
                        nudT1HoraSMin.Text = 0
                        nudT1HorqSHora.Text = 14
                        nudT1HorqSMin.Text = 0
                        nudT2HoraEHora.Text = 15
                        nudT2HoraEMin.Text = 0
                        nudT2HorqEHora.Text = 15
                        nudT2HorqEMin.Text = 0
                        nudT2HoraSHora.Text = 18
                        nudT2HoraSMin.Text = 0
                        nudT2HorqSHora.Text = 18
                        nudT2HorqSMin.Text = 0
                    ElseIf dt.Rows(0).Item("nTramos") = 1 Then
                        'Si que tenía tramos y lo cambiamos a 2
                        cargaHoras()
                        cargaTramo1()
                        ' Segment 2 did not exist in the stored row, so it gets the same
                        ' 15:00–18:00 default as a new record, while segment 1 keeps its stored
                        ' times.
                        nudT2HoraEHora.Text = 15
                        nudT2HoraEMin.Text = 0
                        nudT2HorqEHora.Text = 15
                        nudT2HorqEMin.Text = 0
                        nudT2HoraSHora.Text = 18
                        nudT2HoraSMin.Text = 0
                        nudT2HorqSHora.Text = 18
                        nudT2HorqSMin.Text = 0
                    ElseIf dt.Rows(0).Item("nTramos") = 2 Then
                        'Si que tenía tramos y lo cambiamos a 2
                        cargaHoras()
                        cargaTramo1()
                        cargaTramo2()
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Resets the total hours and every entry and exit field of both segments to 0, and disables
    ''' both segment labels and their fields. The total-hours fields are zeroed, but their Enabled
    ''' state is not changed here.
    ''' </summary>
    Private Sub deshabilitarTodosTramos()
        nudHorasHora.Text = 0
        nudHorasMin.Text = 0
        lbTramo1.Enabled = False
        nudT1HoraEHora.Text = 0
        nudT1HoraEMin.Text = 0
        nudT1HorqEHora.Text = 0
        nudT1HorqEMin.Text = 0
        nudT1HoraSHora.Text = 0
        nudT1HoraSMin.Text = 0
        nudT1HorqSHora.Text = 0
        nudT1HorqSMin.Text = 0
        nudT1HoraEHora.Enabled = False
        nudT1HoraEMin.Enabled = False
        nudT1HorqEHora.Enabled = False
        nudT1HorqEMin.Enabled = False
        nudT1HoraSHora.Enabled = False
        nudT1HoraSMin.Enabled = False
        nudT1HorqSHora.Enabled = False
        nudT1HorqSMin.Enabled = False
        lbTramo2.Enabled = False
        nudT2HoraEHora.Text = 0
        nudT2HoraEMin.Text = 0
        nudT2HorqEHora.Text = 0
        nudT2HorqEMin.Text = 0
        nudT2HoraSHora.Text = 0
        nudT2HoraSMin.Text = 0
        nudT2HorqSHora.Text = 0
        nudT2HorqSMin.Text = 0
        nudT2HoraEHora.Enabled = False
        nudT2HoraEMin.Enabled = False
        nudT2HorqEHora.Enabled = False
        nudT2HorqEMin.Enabled = False
        nudT2HoraSHora.Enabled = False
        nudT2HoraSMin.Enabled = False
        nudT2HorqSHora.Enabled = False
        nudT2HorqSMin.Enabled = False
    End Sub
    ''' <summary>
    ''' Only turns fields on and leaves their values alone; habilitaTramos calls it after clearing
    ''' and before filling in values.
    ''' </summary>
    Private Sub habilitaTramo1()
        lbTramo1.Enabled = True
        nudT1HoraEHora.Enabled = True
        nudT1HoraEMin.Enabled = True
        nudT1HorqEHora.Enabled = True
        nudT1HorqEMin.Enabled = True
        nudT1HoraSHora.Enabled = True
        nudT1HoraSMin.Enabled = True
        nudT1HorqSHora.Enabled = True
        nudT1HorqSMin.Enabled = True
    End Sub
    Private Sub habilitaTramo2()
        lbTramo2.Enabled = True
        nudT2HoraEHora.Enabled = True
        nudT2HoraEMin.Enabled = True
        nudT2HorqEHora.Enabled = True
        nudT2HorqEMin.Enabled = True
        nudT2HoraSHora.Enabled = True
        nudT2HoraSMin.Enabled = True
        nudT2HorqSHora.Enabled = True
        nudT2HorqSMin.Enabled = True
    End Sub
    ''' <summary>
    ''' Checks Text rather than Value because a box the user has emptied shows empty text while
    ''' Value still holds a number. On empty text, focus goes back to the box and the localized
    ''' sMsgCampoVacio warning is shown.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim nud As NumericUpDown
        Dim cod As String = "sMsgCampoVacio"
        nud = CType(sender, NumericUpDown)
        If nud.Text = "" Then
            nud.Focus()
            MessageBox.Show(LANG.GetTextoLang(cod), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
#End Region

#Region "btGuardar_Click"
    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        guardar()
    End Sub

    ''' <summary>
    ''' Returns True only after all three checks pass and the form has been closed. FormClosing uses
    ''' a False result to keep the form open.
    ''' </summary>
    Private Function guardar() As Boolean
        Dim cod As String
        ' VB's And does not short-circuit, so validaForm, guardaTramos and guardaNumericUD all run
        ' even when an earlier one returns False.
        If validaForm() = True And guardaTramos() = True And guardaNumericUD() = True Then
            ' Hacemos la sql para insertar 
            Select Case ModoForm
                Case BDInterfazLink.Modo.Edicion
                    ActualizarRegistroPorPK(Nothing)
                    cod = "sMsgRegAct"
                    MessageBox.Show(LANG.GetTextoLang(cod), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case BDInterfazLink.Modo.Insercion
                    cod = "sMsgRegAdd"
                    InsertarRegistro(Nothing)
                    MessageBox.Show(LANG.GetTextoLang(cod), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select

            ' Set before Close so the FormClosing handler sees the record as saved and does not
            ' ask again. In Consulta mode nothing is written, but this still runs and closes the
            ' form.
            gGuardado = True
            Close()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Stores the chosen colour as its decimal components joined by "|"; for example, RGB 255,128,0
    ''' becomes "255|128|0". Cancelling the dialog leaves the text and gModificado unchanged.
    ''' </summary>
    Private Sub btColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btColor.Click
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            tbColor.Text = ColorDialog1.Color.R.ToString & "|" & ColorDialog1.Color.G.ToString & "|" & ColorDialog1.Color.B.ToString
            ' New records (Insercion mode) pass True and existing ones False.
            Select Case ModoForm
                Case BDInterfazLink.Modo.Consulta, BDInterfazLink.Modo.Edicion
                    cargaColor(False)
                Case BDInterfazLink.Modo.Insercion
                    cargaColor(True)
            End Select
            gModificado = True
        End If

    End Sub

    ''' <summary>
    ''' DeseleccionarTodos resets both labels first, so at most one segment label is bold: the one
    ''' whose field has focus.
    ''' </summary>
    Private Sub tramo1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudT1HoraEHora.Enter, nudT1HoraEMin.Enter, nudT1HorqEHora.Enter, nudT1HorqEMin.Enter, nudT1HoraSMin.Enter, nudT1HoraSHora.Enter, nudT1HorqSMin.Enter, nudT1HorqSHora.Enter
        DeseleccionarTodos()
        lbTramo1.Font = boldTurnosMod
    End Sub

    Private Sub tramo2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudT2HoraEHora.Enter, nudT2HoraEMin.Enter, nudT2HorqEHora.Enter, nudT2HorqEMin.Enter, nudT2HoraSMin.Enter, nudT2HoraSHora.Enter, nudT2HorqSMin.Enter, nudT2HorqSHora.Enter
        DeseleccionarTodos()
        lbTramo2.Font = boldTurnosMod
    End Sub

    Private Sub DeseleccionarTodos()
        lbTramo1.Font = regularTurnosMod
        lbTramo2.Font = regularTurnosMod
    End Sub

    ''' <summary>
    ''' Wired to both Click and ValueChanged, so one change can raise it twice. Comparing against
    ''' Tag, the last count handled, turns the second call into a no-op. nud_ValueChanged also
    ''' handles nudNTramos.ValueChanged and sets gModificado.
    ''' </summary>
    Private Sub nudNTramos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNTramos.Click, nudNTramos.ValueChanged
        Dim nud As NumericUpDown
        nud = CType(sender, NumericUpDown)
        If nud.Value <> nud.Tag Then
            tbTramos.Text = nud.Value
            habilitaTramos()
            nud.Tag = nud.Value
            gModificado = True
        End If

    End Sub
#End Region

#Region "Validate"


    ''' <summary>
    ''' The code box's own BDValidated flag decides the outcome. When it is False, focus returns to
    ''' the box and the localized sMsgCodOblig message is shown.
    ''' </summary>
    Private Sub tbCodigo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCodigo.Validated
        Dim cod As String = "sMsgCodOblig"
        If tbCodigo.BDValidated = False Then
            tbCodigo.Focus()
            MessageBox.Show(LANG.GetTextoLang(cod), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as tbCodigo_Validated, using the name box and the sMsgNomOblig message.
    ''' </summary>
    Private Sub tbNombre_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNombre.Validated
        Dim cod As String = "sMsgNomOblig"
        If tbNombre.BDValidated = False Then
            tbNombre.Focus()
            MessageBox.Show(LANG.GetTextoLang(cod), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub


#End Region

#Region "btCancelar_Click"
    ''' <summary>
    ''' The FormClosing handler still runs after this and can replace this DialogResult or offer to
    ''' save pending changes.
    ''' </summary>
    Private Sub btCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Form_Closing"
    ''' <summary>
    ''' For roles other than empleado, asks about saving only when something changed and has not yet
    ''' been saved. Answering Yes runs guardar, and a failed save cancels the close so the user can
    ''' correct the form. Answering No closes with DialogResult Cancel.
    ''' </summary>
    Private Sub frmTurnosMod_FormClosing(ByVal sender As Object, ByVal e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim dr As DialogResult
        Dim cod As String = "sMsgCambios"
        ' The empleado role closes without any unsaved-changes prompt.
        If Rol = Aplicacion.roles.empleado Then

        Else

            If gModificado = True And gGuardado = False Then
                dr = MessageBox.Show(LANG.GetTextoLang(cod), APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Select Case dr
                    Case Windows.Forms.DialogResult.Yes
                        If Not guardar() Then
                            e.Cancel = True
                        End If
                        Me.DialogResult = DialogResult.OK
                    Case Windows.Forms.DialogResult.No
                        Me.DialogResult = DialogResult.Cancel
                End Select
            Else
                ' Reached when nothing changed or the record was already saved. It sets OK
                ' regardless of what set DialogResult before the close, including btCancelar.
                Me.DialogResult = DialogResult.OK
            End If
        End If


    End Sub
#End Region

#Region "Modificado"
    ''' <summary>
    ''' Marks the form dirty for changes to the total-hours fields and the segment count, so closing
    ''' without saving triggers the prompt.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudHorasHora.ValueChanged, nudHorasMin.ValueChanged, nudNTramos.ValueChanged
        gModificado = True


    End Sub

    Private Sub tb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCodigo.TextChanged, tbNombre.TextChanged
        gModificado = True
    End Sub

    ''' <summary>
    ''' Checking the holiday box sets the count to 0, which leaves every segment cleared and
    ''' disabled. Unchecking it restores two segments. Setting Tag afterwards keeps it equal to the
    ''' count just handled, which is the value nudNTramos_Click compares against.
    ''' </summary>
    Private Sub chkVacaciones_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVacaciones.CheckedChanged
        If chkVacaciones.Checked Then
            nudNTramos.Value = 0
        Else
            nudNTramos.Value = 2
        End If
        tbTramos.Text = nudNTramos.Value
        habilitaTramos()
        nudNTramos.Tag = nudNTramos.Value
        gModificado = True
    End Sub
#End Region

    ''' <summary>
    ''' Shows a fixed Spanish explanation of the holiday checkbox: each calendar day assigned this
    ''' shift counts as a holiday day. Unlike the other messages, this text is not taken from LANG.
    ''' </summary>
    Private Sub pbDiasVac_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbDiasVac.Click
        Dim texto As String = "Si esta casilla está marcada, cada día asignado a este turno en el calendario, contará como un día de vacaciones." & vbCrLf
        texto &= "Para más información llamar a Altevio, Tel. 900 00 00 00"
        MessageBox.Show(texto, APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Opens the shift help page through AbrirConSistema.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        AbrirConSistema("http://www.ayuda-turnos.example//AyudaTurnos.aspx")
    End Sub


End Class
