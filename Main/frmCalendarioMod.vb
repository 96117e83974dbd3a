Imports System.Data.SqlClient

''' <summary>
''' Calendario anual (general, de departamento o de empleado): un día por celda, coloreado con su turno.
''' CadLab guarda 12 meses x 42 huecos (semanas de lunes a domingo) con el idTurno en 3 cifras y '000' fuera del mes.
''' </summary>
Public Class frmCalendarioMod

    ''' <summary>
    ''' modoForm holds these values as an Integer.
    ''' </summary>
    Public Enum ModalidadPantalla
        consulta = 0
        edicion = 1
        nuevo = 2
    End Enum

    ''' <summary>
    ''' The mode can change after construction: it is forced to consulta for some roles, and swapped
    ''' between nuevo and edicion depending on whether the calendar exists.
    ''' </summary>
    Private modoForm As Integer
    Private PK As Integer
    Private anyo As Integer
    Private nivel As Integer
    Private bExiste, bCargando, bModificado, bGuardado As Boolean
    ''' <summary>
    ''' 504 slots. The index is (mes - 1) * 42 + week * 7 + weekday, with Monday as 0. A 0 marks a
    ''' slot outside the month, and such slots cannot be painted.
    ''' </summary>
    Private aCad(12 * 42 - 1) As Integer
    Private dtTurnos As DataTable
    ''' <summary>
    ''' Keyed by idTurno and filled in cargarTurnos. recalcular reads diccHoras for every row of
    ''' dtTurnos, so each row needs an entry.
    ''' </summary>
    Private diccColores As New Dictionary(Of Integer, Color)
    Private diccHoras As New Dictionary(Of Integer, Double)
    Private lstVacaciones As List(Of Integer)
    Private dDisfrutadas, dHorasAsignadas As Double
    ''' <summary>
    ''' Indexed directly by nivel, so the order must follow eNivelOrg's values for GENERAL, DEPT and
    ''' USER.
    ''' </summary>
    Private ReadOnly sTablas() As String = {"CALENDARIO_GENERAL", "CALENDARIO_DEPT", "CALENDARIO_USUARIOS"}

    ''' <summary>
    ''' Only the mode is set; PK, anyo and nivel keep their default of 0.
    ''' </summary>
    Public Sub New(ByVal modo As Integer)
        InitializeComponent()
        modoForm = modo
    End Sub

    ''' <summary>PK1: -1 (GENERAL), el id del departamento (DEPT) o del empleado (USER).</summary>
    Public Sub New(ByVal modo As Integer, ByVal PK1 As Integer, ByVal anyo As Integer, ByVal nivel As Integer)
        InitializeComponent()
        modoForm = modo
        PK = PK1
        Me.anyo = anyo
        Me.nivel = nivel
    End Sub

    Private Sub frmCalendarioMod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' While this is set, controles_Cambiados ignores the value changes caused by filling the
        ' boxes, so loading does not mark the form as modified.
        bCargando = True
        ' These roles can only view, whatever mode was passed.
        If Aplicacion.Rol = Aplicacion.roles.empleado Or Aplicacion.Rol = Aplicacion.roles.jefeDept Then modoForm = ModalidadPantalla.consulta
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        cargarTextos()
        ' The order matters. cargarCalendario sets bExiste and aCad; cargarTurnos uses bExiste;
        ' crearMeses needs aCad and the colours; recalcular needs dtTurnos and diccHoras.
        cargarCalendario()
        cargarTurnos()
        crearMeses()
        recalcular()
        If modoForm = ModalidadPantalla.consulta Then
            nudDiasVac.Enabled = False
            nudHorasConv.Enabled = False
            tbComentario.ReadOnly = True
            btGuardar.Enabled = False
        End If
        bCargando = False
    End Sub

    Private Sub cargarTextos()
        Dim sNombre As String = "General"
        If nivel = eNivelOrg.DEPT Then sNombre = Departamentos.ObtenerNombrePorPK(PK)
        ' The first column of the returned row is sUserName.
        If nivel = eNivelOrg.USER Then sNombre = Usuarios.CargarNombreUsuarioPorPK(PK).Rows(0)(0)
        Me.Text = LANG.GetTextoLang("sMsgCalendario") & " " & anyo & " - " & sNombre
        gbVacaciones.Text = LANG.GetTextoLang("sMsgVacaciones")
        lbDiasVac.Text = LANG.GetTextoLang("sMsgAsignadas")
        lbDisfrutadas.Text = LANG.GetTextoLang("sMsgDisfrutadas")
        lbPendientes.Text = LANG.GetTextoLang("sMsgPendientes")
        gbHoras.Text = LANG.GetTextoLang("sMsgHorasTotales")
        lbHorasConv.Text = LANG.GetTextoLang("sMsgConvenio")
        lbHorasAsignadas.Text = LANG.GetTextoLang("sMsgAsignadas")
        lbComentario.Text = LANG.GetTextoLang("sMsgComentario")
    End Sub

    ''' <summary>
    ''' Un calendario que no existe se abre como nuevo: el de empleado copia el de su departamento o el general
    ''' (días de vacaciones y horas con la prorrata de sus fechas), el de departamento el general, y sin ninguno
    ''' los días laborables llevan el turno 'L' y los fines de semana 'FS'.
    ''' </summary>
    Private Sub cargarCalendario()
        Dim dt As DataTable = calendarioPorPK(nivel, PK)
        ' These defaults apply when no calendar is found at any level. fProrrata stays 1 unless a
        ' new user calendar is built.
        Dim nDiasVac As Double = 30, nHorasConv As Double = 1700, fProrrata As Double = 1
        bExiste = dt.Rows.Count > 0
        If bExiste Then
            ' An existing calendar opened as new becomes an edit, and a missing one opened for
            ' edit becomes new. A consulta mode is kept either way.
            If modoForm = ModalidadPantalla.nuevo Then modoForm = ModalidadPantalla.edicion
            tbComentario.Text = tools.NZ(dt.Rows(0)("Comentario"))
        Else
            If modoForm = ModalidadPantalla.edicion Then modoForm = ModalidadPantalla.nuevo
            If nivel = eNivelOrg.USER Then
                fProrrata = Calendarios.CalcularProrrata(anyo, PK)
                ' Val turns the "" returned for an unknown user into department 0.
                dt = calendarioPorPK(eNivelOrg.DEPT, Val(Usuarios.ObtenerDepartamentoUsuario(PK)))
            End If
            ' For DEPT, dt is still the empty result for the department itself, so the general
            ' calendar is loaded. And evaluates both sides.
            If dt.Rows.Count = 0 And nivel <> eNivelOrg.GENERAL Then dt = calendarioPorPK(eNivelOrg.GENERAL, -1)
        End If
        If dt.Rows.Count > 0 Then
            nDiasVac = dt.Rows(0)("nDiasVac")
            nHorasConv = dt.Rows(0)("nHorasConv")
        End If
        ' Ceiling rounds up, so 30 days at prorrata 0.51 gives Ceiling(15.3) = 16.
        nudDiasVac.Value = Math.Ceiling(nDiasVac * fProrrata)
        nudHorasConv.Value = Math.Ceiling(nHorasConv * fProrrata)

        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("CadLab")) Then
            Dim sCad As String = dt.Rows(0)("CadLab")
            For i As Integer = 0 To aCad.Length - 1
                ' Slot i reads characters i*3 to i*3+2, so CadLab must hold at least 1512
                ' characters for Substring not to throw.
                aCad(i) = CInt(sCad.Substring(i * 3, 3))
            Next
        Else
            Dim idLaboral As Integer = Turnos.GetIdTurnoLaboral(), idFinSemana As Integer = Turnos.GetIdTurnoFinSemana()
            For mes As Integer = 1 To 12
                For dia As Integer = 1 To Date.DaysInMonth(anyo, mes)
                    Dim d As DayOfWeek = New Date(anyo, mes, dia).DayOfWeek
                    ' The slot is the month base, plus the empty slots before day 1, plus day - 1.
                    ' With desfase 2, day 1 lands in row 0, column 2, which is the Wednesday
                    ' column.
                    aCad((mes - 1) * 42 + desfase(mes) + dia - 1) = If(d = DayOfWeek.Saturday Or d = DayOfWeek.Sunday, idFinSemana, idLaboral)
                Next
            Next
        End If
    End Sub

    Private Sub cargarTurnos()
        If bExiste Then
            ' For an existing calendar, shifts are filtered by year and level. The department or
            ' user id is passed in its own argument, and the other argument is 0.
            dtTurnos = Turnos.CargarGridTurnosCalendario(anyo, nivel, If(nivel = eNivelOrg.DEPT, PK, 0), If(nivel = eNivelOrg.USER, PK, 0))
        Else
            dtTurnos = Turnos.CargarGridTurnosCalendarioModoNuevo()
        End If
        lstVacaciones = Turnos.GetIdTurnoVacaciones()
        For Each fila As DataRow In dtTurnos.Rows
            ' The colour is stored as "R|G|B". Appending ":0" to the hours makes h(1) exist even
            ' without minutes: "7:30" becomes 7 + 30/60 = 7.5, and "8" becomes "8:0", which is 8.
            Dim c() As String = tools.NZ(fila("color")).ToString.Split("|"c)
            Dim h() As String = (tools.NZ(fila("horas")) & ":0").Split(":"c)
            diccColores(fila("idTurno")) = Color.FromArgb(Val(c(0)), Val(c(1)), Val(c(2)))
            diccHoras(fila("idTurno")) = Val(h(0)) + Val(h(1)) / 60
        Next

        dgvTurnos.DataSource = dtTurnos
        ' The hidden columns are still used: asignarTurno and the formatting handler read idTurno.
        For Each sCol As String In {"idTurno", "color", "especial", "ordre", "horas"}
            dgvTurnos.Columns(sCol).Visible = False
        Next
        dgvTurnos.Columns("colorAux").HeaderText = "" : dgvTurnos.Columns("colorAux").Width = 22
        dgvTurnos.Columns("colorAux").DisplayIndex = 0
        dgvTurnos.Columns("codigo").HeaderText = LANG.GetTextoLang("sMsgTurno") : dgvTurnos.Columns("codigo").Width = 40
        dgvTurnos.Columns("nombre").HeaderText = LANG.GetTextoLang("gvcNombre") : dgvTurnos.Columns("nombre").Width = 100
        dgvTurnos.Columns("dias").HeaderText = LANG.GetTextoLang("gvcDias") : dgvTurnos.Columns("dias").Width = 38
        dgvTurnos.Columns("HorasAsignadas").HeaderText = LANG.GetTextoLang("sMsgHoras") : dgvTurnos.Columns("HorasAsignadas").Width = 46
        dgvTurnos.Columns("HorasAsignadas").DefaultCellStyle.Format = "0.##"
        dgvTurnos.EnableHeadersVisualStyles = False
        dgvTurnos.ColumnHeadersDefaultCellStyle.BackColor = Constantes.colorCabeceraGrid
        dgvTurnos.DefaultCellStyle.Font = Constantes.regularTurnosMod
    End Sub

    Private Sub crearMeses()
        Dim sMeses() As String = {"sMsgEnero", "sMsgFebrero", "sMsgMarzo", "sMsgAbril", "sMsgMayo", "sMsgJunio", "sMsgJulio", "sMsgAgosto", "sMsgSeptiembre", "sMsgOctubre", "sMsgNoviembre", "sMsgDiciembre"}
        Dim sDias() As String = {"sMsgLu", "sMsgMa", "sMsgMier", "sMsgJue", "sMsgVie", "sMsgSa", "sMsgDo"}
        For mes As Integer = 1 To 12
            Dim gb As New GroupBox With {.Name = "gbMes" & mes, .Text = LANG.GetTextoLang(sMeses(mes - 1)), .Size = New Size(190, 150), .Margin = New Padding(3)}
            Dim dgv As New DataGridView With {.Name = "dgvMes" & mes, .Tag = mes, .Location = New Point(3, 16), .Size = New Size(184, 130),
                .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False, .AllowUserToResizeColumns = False,
                .ReadOnly = True, .RowHeadersVisible = False, .ScrollBars = ScrollBars.None, .MultiSelect = False,
                .BackgroundColor = Color.White, .EnableHeadersVisualStyles = False,
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing, .ColumnHeadersHeight = 18}
            dgv.DefaultCellStyle.Font = Constantes.regularTurnosMod
            dgv.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv.DefaultCellStyle.SelectionBackColor = Color.White
            dgv.DefaultCellStyle.SelectionForeColor = Color.Black
            dgv.ColumnHeadersDefaultCellStyle.BackColor = Constantes.colorCabeceraGrid
            dgv.RowTemplate.Height = 18
            dgv.ColumnCount = 7
            For d As Integer = 0 To 6
                dgv.Columns(d).HeaderText = LANG.GetTextoLang(sDias(d))
                dgv.Columns(d).Width = 26
                dgv.Columns(d).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            dgv.RowCount = 6
            For i As Integer = 0 To 41
                If aCad((mes - 1) * 42 + i) <> 0 Then
                    ' The day number is slot - desfase + 1, so with desfase 2, slot 2 shows day 1.
                    dgv.Rows(i \ 7).Cells(i Mod 7).Value = i - desfase(mes) + 1
                    colorearCelda(dgv.Rows(i \ 7).Cells(i Mod 7), aCad((mes - 1) * 42 + i))
                End If
            Next
            ' The month number is in Tag so the shared handlers can find the grid's block in aCad.
            AddHandler dgv.CellMouseDown, AddressOf dgvMes_CellMouseDown
            AddHandler dgv.CellMouseEnter, AddressOf dgvMes_CellMouseEnter
            gb.Controls.Add(dgv)
            flpMeses.Controls.Add(gb)
        Next
    End Sub

    ''' <summary>Huecos antes del día 1 del mes, con la semana empezando en lunes.</summary>
    Private Function desfase(ByVal mes As Integer) As Integer
        ' DayOfWeek runs from Sunday = 0 to Saturday = 6. Adding 6 and taking Mod 7 makes Monday
        ' 0, so a month starting on Sunday gets (0 + 6) Mod 7 = 6 empty slots.
        Return (CInt(New Date(anyo, mes, 1).DayOfWeek) + 6) Mod 7
    End Function

    Private Sub colorearCelda(ByVal celda As DataGridViewCell, ByVal idTurno As Integer)
        Dim c As Color = If(diccColores.ContainsKey(idTurno), diccColores(idTurno), Color.White)
        celda.Style.BackColor = c
        celda.Style.SelectionBackColor = c
        ' The cell is invalidated so the new colour paints at once.
        celda.DataGridView.InvalidateCell(celda)
    End Sub

    Private Sub dgvMes_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        If e.Button = MouseButtons.Left Then asignarTurno(sender, e.RowIndex, e.ColumnIndex)
    End Sub

    ''' <summary>Arrastrar con el botón pulsado pinta también los días por los que pasa.</summary>
    Private Sub dgvMes_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' This event carries no button state, so the current mouse buttons are read from Control.
        If Control.MouseButtons = MouseButtons.Left Then asignarTurno(sender, e.RowIndex, e.ColumnIndex)
    End Sub

    Private Sub asignarTurno(ByVal dgv As DataGridView, ByVal fila As Integer, ByVal col As Integer)
        Dim i As Integer = (CInt(dgv.Tag) - 1) * 42 + fila * 7 + col
        ' OrElse short-circuits, so aCad(i) is read only once fila and col are known to be
        ' non-negative; header cells give -1 and stop earlier. A 0 slot lies outside the month and
        ' stays 0.
        If modoForm = ModalidadPantalla.consulta OrElse fila < 0 OrElse col < 0 OrElse dgvTurnos.CurrentRow Is Nothing OrElse aCad(i) = 0 Then Exit Sub
        aCad(i) = CInt(dgvTurnos.CurrentRow.Cells("idTurno").Value)
        colorearCelda(dgv.Rows(fila).Cells(col), aCad(i))
        bModificado = True
        recalcular()
    End Sub

    ''' <summary>Días y horas por turno; los turnos de vacaciones cuentan un día y el 'VM' medio.</summary>
    Private Sub recalcular()
        Dim dias As New Dictionary(Of Integer, Integer)
        For Each id As Integer In aCad
            ' Counts the slots per idTurno across all twelve months.
            If id <> 0 Then dias(id) = If(dias.ContainsKey(id), dias(id), 0) + 1
        Next
        dDisfrutadas = 0
        dHorasAsignadas = 0
        For Each fila As DataRow In dtTurnos.Rows
            Dim id As Integer = fila("idTurno")
            Dim n As Integer = If(dias.ContainsKey(id), dias(id), 0)
            fila("dias") = n
            ' 20 days of a 7.5-hour shift give 150 hours.
            fila("HorasAsignadas") = n * diccHoras(id)
            dHorasAsignadas += n * diccHoras(id)
            ' VM counts half: 3 VM days add 1.5. Other vacation shifts add one per day.
            If tools.NZ(fila("especial")) = "VM" Then
                dDisfrutadas += n / 2
            ElseIf lstVacaciones.Contains(id) Then
                dDisfrutadas += n
            End If
        Next
        dHorasAsignadas = Math.Round(dHorasAsignadas, 2)
        tbDisfrutadas.Text = dDisfrutadas.ToString("0.##")
        ' Pending days can go negative when more are enjoyed than assigned.
        tbPendientes.Text = (CDbl(nudDiasVac.Value) - dDisfrutadas).ToString("0.##")
        tbHorasAsignadas.Text = dHorasAsignadas.ToString("0.##")
    End Sub

    Private Sub dgvTurnos_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvTurnos.CellFormatting
        If e.RowIndex < 0 OrElse dgvTurnos.Columns(e.ColumnIndex).Name <> "colorAux" Then Exit Sub
        Dim id As Integer = dgvTurnos.Rows(e.RowIndex).Cells("idTurno").Value
        If diccColores.ContainsKey(id) Then e.CellStyle.BackColor = diccColores(id) : e.CellStyle.SelectionBackColor = diccColores(id)
    End Sub

    Private Sub controles_Cambiados(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDiasVac.ValueChanged, nudHorasConv.ValueChanged, tbComentario.TextChanged
        ' Ignored while loading.
        If bCargando Then Exit Sub
        bModificado = True
        recalcular()
    End Sub

    Private Function guardar() As Boolean
        Dim sCad As New System.Text.StringBuilder
        For Each id As Integer In aCad
            ' Each id is padded to three digits, matching how cargarCalendario reads CadLab back.
            sCad.Append(id.ToString("000"))
        Next
        Try
            Using cn As New SqlConnection(ConfigBD.StringConexionBD)
                cn.Open()
                ' -1 means there is no row yet. A bare row with the year and owner is inserted,
                ' then its id is read back for the UPDATE.
                Dim id As Integer = idCalendario(anyo, nivel, PK)
                If id = -1 Then
                    If nivel = eNivelOrg.GENERAL Then
                        ejecutarSQL(cn, "INSERT INTO CALENDARIO_GENERAL (Anyo) VALUES (@p0)", anyo)
                    Else
                        ejecutarSQL(cn, "INSERT INTO " & sTablas(nivel) & " (" & If(nivel = eNivelOrg.DEPT, "codDept", "codUsu") & ", Anyo) VALUES (@p0, @p1)", PK, anyo)
                    End If
                    id = idCalendario(anyo, nivel, PK)
                End If
                ejecutarSQL(cn, "UPDATE " & sTablas(nivel) & " SET CadLab = @p0, nDiasVac = @p1, nDiasVacDisfrutadas = @p2, nDiasVacPendientes = @p3," &
                            " nHorasConv = @p4, nHorasConvAsignadas = @p5, Comentario = @p6 WHERE id = @p7",
                            sCad.ToString, CInt(nudDiasVac.Value), dDisfrutadas, CDbl(nudDiasVac.Value) - dDisfrutadas,
                            CInt(nudHorasConv.Value), dHorasAsignadas, tbComentario.Text, id)
                ' Shift counts are replaced wholesale: every row for this calendar is deleted,
                ' then one row is inserted per shift with at least one day.
                ejecutarSQL(cn, "DELETE FROM CALENDARIO_TURNO WHERE nivel = @p0 AND id = @p1", nivel, id)
                For Each fila As DataRow In dtTurnos.Rows
                    If fila("dias") > 0 Then
                        ejecutarSQL(cn, "INSERT INTO CALENDARIO_TURNO (idTurno, nivel, id, nDiasAsignados) VALUES (@p0, @p1, @p2, @p3)", CInt(fila("idTurno")), nivel, id, CInt(fila("dias")))
                    End If
                Next
            End Using
            ' bGuardado stops FormClosing from asking to save again.
            bGuardado = True
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    ''' <summary>Borra el calendario del año y nivel (con sus filas de CALENDARIO_TURNO).</summary>
    Public Sub borrarRegistro(ByVal anyo As Integer, ByVal idDept As Integer, ByVal idUser As Integer, ByVal nivel As Integer)
        ' The dept id is used for DEPT and the user id otherwise. For GENERAL, idCalendario
        ' ignores the id.
        Dim id As Integer = idCalendario(anyo, nivel, If(nivel = eNivelOrg.DEPT, idDept, idUser))
        If id = -1 Then Exit Sub
        Using cn As New SqlConnection(ConfigBD.StringConexionBD)
            cn.Open()
            ' The child rows in CALENDARIO_TURNO are deleted before the calendar row.
            ejecutarSQL(cn, "DELETE FROM CALENDARIO_TURNO WHERE nivel = @p0 AND id = @p1", nivel, id)
            ejecutarSQL(cn, "DELETE FROM " & sTablas(nivel) & " WHERE id = @p0", id)
        End Using
    End Sub

    Private Sub ejecutarSQL(ByVal cn As SqlConnection, ByVal sSQL As String, ByVal ParamArray valores() As Object)
        Dim cmd As New SqlCommand(sSQL, cn)
        For i As Integer = 0 To valores.Length - 1
            ' Parameters are named @p0, @p1 and so on by position, matching the placeholders in
            ' sSQL.
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        cmd.ExecuteNonQuery()
    End Sub

    Private Function idCalendario(ByVal anyo As Integer, ByVal nivel As Integer, ByVal PK As Integer) As Integer
        Select Case nivel
            Case eNivelOrg.GENERAL : Return Calendarios.getIdCalendarioGeneral(anyo)
            Case eNivelOrg.DEPT : Return Calendarios.getIdCalendarioDept(PK, anyo)
            Case Else : Return Calendarios.getIdCalendarioUser(PK, anyo)
        End Select
    End Function

    Private Function calendarioPorPK(ByVal nivel As Integer, ByVal PK As Integer) As DataTable
        Select Case nivel
            Case eNivelOrg.GENERAL : Return Calendarios.cargarCalendarioGeneralPorPK(anyo)
            Case eNivelOrg.DEPT : Return Calendarios.cargarCalendarioDeptPorPK(anyo, PK)
            Case Else : Return Calendarios.cargarCalendarioUserPorPK(anyo, PK)
        End Select
    End Function

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        If guardar() Then
            ' The message depends on whether the calendar existed when the form loaded.
            MessageBox.Show(LANG.GetTextoLang(If(bExiste, "sMsgRegAct", "sMsgRegAdd")), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' On a form shown modally this closes it, and because bGuardado is set, FormClosing
            ' does not prompt.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmCalendarioMod_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only for an editable form with unsaved changes. Yes saves, and a
        ' failed save cancels the close; No closes without saving.
        If bModificado And Not bGuardado And modoForm <> ModalidadPantalla.consulta Then
            If MessageBox.Show(LANG.GetTextoLang("sMsgCambios"), Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If guardar() Then Me.DialogResult = DialogResult.OK Else e.Cancel = True
            End If
        End If
    End Sub

End Class
