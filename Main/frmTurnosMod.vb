' Edits, views or creates one row of the TURNOS table, keyed by idTurno, and shows its hours, time
' ranges and colour in NumericUpDown controls and a colour swatch. The constructors fix the mode
' (and, when given, the key) before Load runs. In edit and view modes, Load calls ShowRegistroBD
' and then parses text boxes holding "h:m" and "R|G|B" strings into those controls, so that call
' must come first. In insert mode, Load writes defaults instead. Saving runs the other way:
' guardaTramos and guardaNumericUD write the controls back into the text boxes, and validaForm
' checks the required fields.
Partial Public Class frmTurnosMod

#Region " Declaraciones Windows "
    '----------------------------------------------------------------------------
    Public Sub New(ByVal modo As Integer)
        MyBase.New()
        InitializeComponent() 'Requerido por el Diseñador de Windows Forms
        ' Ini only stores the mode and the table and key names, but Load reads modoForm, so the
        ' mode must be set here, before the form is shown.
        Ini(modo)
    End Sub
    '----------------------------------------------------------------------------
    Public Sub New(ByVal modo As Integer, ByVal sValorPK As String)
        MyBase.New()
        InitializeComponent() 'Requerido por el Diseñador de Windows Forms
        Ini(modo)
        ' Only edit and view modes read a record in Load, so this overload serves those modes,
        ' while the one-argument constructor suits insertion.
        Me.valorPK = sValorPK
    End Sub
    '----------------------------------------------------------------------------
    Private Sub Ini(modo As Integer)
        TABLA = "TURNOS"
        clavePK = "idTurno"
        modoForm = modo
    End Sub
#End Region

#Region " Variables Globales "
#End Region

#Region " Funciones Load Form "
    Private Sub frmTurnosMod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In demo configuration, insertion is refused outright, editing is lowered to view-only,
        ' and viewing goes ahead unchanged.
        If ConfigApp.EsDemo Then
            Dim sMensaje As String
            sMensaje = "No puede crear ni modificar turnos en la base de datos pública. Para poder gestionar"
            sMensaje &= " turnos debe tener una base de datos privada." & vbNewLine & vbNewLine & "Para más información"
            sMensaje &= " sobre como obtener una base de datos privada visite nuestra web en www.turnos-ejemplo.example"
            MessageBox.Show(sMensaje, APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Select Case modoForm
                Case BDInterfazLink.Modo.Insercion
                    Me.Close()
                    ' Exit Sub stops the rest of Load from filling controls on a form that is
                    ' already closing.
                    Exit Sub
                Case BDInterfazLink.Modo.Edicion
                    ' Changing the mode here makes the Select below take the read-only Consulta
                    ' branch, which also disables Guardar.
                    modoForm = BDInterfazLink.Modo.Consulta
                Case Else
            End Select
        End If

        Dim sKeyTituloVentana As String = Nothing
        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion
                BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing), Nothing)
                sKeyTituloVentana = "sMsgTitTurnoEd"

                'Controles solo accesibles segun
                Me.tbCodigo.Enabled = Not Turnos.esTurnoEspecial(CInt(Me.tbPK.Text))
                Me.chkVacaciones.Enabled = Me.tbCodigo.Enabled

            Case BDInterfazLink.Modo.Consulta
                BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing), Nothing)
                BDInterfazLink.ControlesReadOnly(Me, True, Nothing)
                Me.nudNTramos.Enabled = False
                Me.nudHorasHora.Enabled = False
                Me.nudHorasMin.Enabled = False
                Me.chkVacaciones.Enabled = False
                Me.btGuardar.Enabled = False
                Me.btColor.Enabled = False
                sKeyTituloVentana = "sMsgTitTurnoVis"

            Case BDInterfazLink.Modo.Insercion
                sKeyTituloVentana = "sMsgTitTurnoNew"
            Case Else
        End Select

        ' The order matters: the load helpers parse the text boxes filled above, and
        ' asociarManejadores runs last so that each NumericUpDown's Tag holds its final loaded
        ' text, not a designer value.
        Call cargarLabels()
        Call cargaNumericUD()
        Call cargaTramos()
        Call cargaColor()
        Call habilitaTramos()
        Call asociarManejadores()

        ' The flags are cleared only after every loading step has set control values, so the form
        ' starts out unmodified and unsaved.
        gModificado = False
        gGuardado = False

        Me.Text = LANG.GetTextoLang(sKeyTituloVentana)
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)

    End Sub
    '----------------------------------------------------------------------------
    Private Sub cargarLabels()
        Dim sYs As String
        Dim sEntres As String
        Dim sKeyMsg As String
        ' Two localized words are fetched once and shared by eight labels, four for each time
        ' range.
        sKeyMsg = "sMsgY" : sYs = LANG.GetTextoLang(sKeyMsg)
        sKeyMsg = "sMsgEntre" : sEntres = LANG.GetTextoLang(sKeyMsg)

        lbEntre1T1.Text = sEntres
        lbEntre1T2.Text = sEntres
        lbEntre2T1.Text = sEntres
        lbEntre2T2.Text = sEntres
        lbY1T1.Text = sYs
        lbY1T2.Text = sYs
        lbY2T1.Text = sYs
        lbY2T2.Text = sYs
    End Sub
    '----------------------------------------------------------------------------
    Private Sub asociarManejadores()
        ' Only top-level controls and the direct children of the group box named gbTramos are
        ' scanned. A NumericUpDown nested anywhere else gets no Leave handler and no Tag.
        For Each ctl As System.Windows.Forms.Control In Me.Controls
            If TypeOf (ctl) Is GroupBox And ctl.Name = "gbTramos" Then
                Dim gb As GroupBox = DirectCast(ctl, GroupBox)
                For Each ctl2 As System.Windows.Forms.Control In gb.Controls
                    If TypeOf (ctl2) Is NumericUpDown Then
                        Dim nud As NumericUpDown = DirectCast(ctl2, NumericUpDown)
                        ' Tag keeps the text the control has when loading finishes, before the
                        ' user changes anything.
                        nud.Tag = nud.Text
                        AddHandler nud.Leave, AddressOf nud_Leave
                    End If
                Next
            End If
            If TypeOf (ctl) Is NumericUpDown Then
                Dim nud As NumericUpDown = DirectCast(ctl, NumericUpDown)
                nud.Tag = nud.Text
                AddHandler nud.Leave, AddressOf nud_Leave
            End If
        Next
    End Sub
    '----------------------------------------------------------------------------
    Private Sub cargaColor(Optional ByVal bMantenerColor As Boolean = False)

        ' tbColor holds "R|G|B". The third part goes to FromArgb as blue. A missing part raises
        ' IndexOutOfRangeException, and a non-integer part raises FormatException.
        Dim R As Integer
        Dim V As Integer
        Dim A As Integer
        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion, BDInterfazLink.Modo.Consulta
                R = Integer.Parse(Me.tbColor.Text.Split("|"c)(0))
                V = Integer.Parse(Me.tbColor.Text.Split("|"c)(1))
                A = Integer.Parse(Me.tbColor.Text.Split("|"c)(2))
            Case BDInterfazLink.Modo.Insercion
                ' With bMantenerColor True, a new shift keeps the colour already in tbColor
                ' instead of resetting it to the default.
                If bMantenerColor Then
                    R = Integer.Parse(Me.tbColor.Text.Split("|"c)(0))
                    V = Integer.Parse(Me.tbColor.Text.Split("|"c)(1))
                    A = Integer.Parse(Me.tbColor.Text.Split("|"c)(2))
                Else
                    R = 200
                    V = 200
                    A = 255
                    Me.tbColor.Text = R.ToString & "|" & V.ToString & "|" & A.ToString
                End If
            Case Else
        End Select
        ' FromArgb throws if any component is outside 0–255. For a mode matching no case, R, V and
        ' A stay 0, so the swatch turns black.
        Me.tbRGB.BackColor = System.Drawing.Color.FromArgb(R, V, A)
    End Sub
    '----------------------------------------------------------------------------
    Private Sub cargaNumericUD()
        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion, BDInterfazLink.Modo.Consulta
                cargaHoras()
                ' An empty tbTramos leaves the designer value in place. CDec fails on non-numeric
                ' text, and a value outside the control's Minimum–Maximum raises
                ' ArgumentOutOfRangeException.
                If Me.tbTramos.Text <> "" Then Me.nudNTramos.Value = CDec(Me.tbTramos.Text)

            Case BDInterfazLink.Modo.Insercion
                'Value por defecto
                nudHorasHora.Text = "8"
                nudHorasMin.Text = "0"
                ' "8:0" is not zero-padded, which is the same shape guardaNumericUD writes, so the
                ' hidden field matches what saving would produce.
                Me.tbHoras.Text = "8:0"

                nudNTramos.Value = 2
                ' tbTramos is set alongside the control so that the record stays consistent even
                ' if the user saves without touching the count.
                Me.tbTramos.Text = "2"

            Case Else
        End Select
    End Sub
    '----------------------------------------------------------------------------
    Private Sub cargaHoras()
        If tbHoras.Text <> "" Then
            ' For example, "7:30" gives 7 and 30. Text without ":" makes index 1 throw
            ' IndexOutOfRangeException.
            nudHorasHora.Text = tbHoras.Text.Split(":"c)(0)
            nudHorasMin.Text = tbHoras.Text.Split(":"c)(1)
        End If
    End Sub
    '----------------------------------------------------------------------------
    Private Sub cargaTramos()
        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion, BDInterfazLink.Modo.Consulta
                cargaTramo1()
                cargaTramo2()
            Case BDInterfazLink.Modo.Insercion
                ' Defaults: range 1 has entry 8:00 (horquilla 9:00) and exit 13:30 (horquilla
                ' 14:30); range 2 has entry 15:00 (16:00) and exit 18:00 (19:00). Each horquilla
                ' is one hour after its hora.
                nudT1HoraEHora.Text = "8"
                nudT1HoraEMin.Text = "0"

                nudT1HorqEHora.Text = "9"
                nudT1HorqEMin.Text = "0"

                nudT1HoraSHora.Text = "13"
                nudT1HoraSMin.Text = "30"

                nudT1HorqSHora.Text = "14"
                nudT1HorqSMin.Text = "30"

                nudT2HoraEHora.Text = "15"
                nudT2HoraEMin.Text = "0"

                nudT2HorqEHora.Text = "16"
                nudT2HorqEMin.Text = "0"

                nudT2HoraSHora.Text = "18"
                nudT2HoraSMin.Text = "0"

                nudT2HorqSHora.Text = "19"
                nudT2HorqSMin.Text = "0"
            Case Else
        End Select

    End Sub
    '----------------------------------------------------------------------------
    Private Sub cargaTramo1()
        ' Each of the four fields is handled on its own, so an empty text box leaves its two
        ' NumericUpDowns unchanged. The same "h:m" split rule applies as in cargaHoras.
        If Me.tbTramo1HoraE.Text <> "" Then
            Me.nudT1HoraEHora.Text = Me.tbTramo1HoraE.Text.Split(":"c)(0)
            Me.nudT1HoraEMin.Text = Me.tbTramo1HoraE.Text.Split(":"c)(1)
        End If

        If Me.tbTramo1HorquillaE.Text <> "" Then
            Me.nudT1HorqEHora.Text = Me.tbTramo1HorquillaE.Text.Split(":"c)(0)
            Me.nudT1HorqEMin.Text = Me.tbTramo1HorquillaE.Text.Split(":"c)(1)
        End If

        If Me.tbTramo1HoraS.Text <> "" Then
            Me.nudT1HoraSHora.Text = Me.tbTramo1HoraS.Text.Split(":"c)(0)
            Me.nudT1HoraSMin.Text = Me.tbTramo1HoraS.Text.Split(":"c)(1)
        End If

        If Me.tbTramo1HorquillaS.Text <> "" Then
            Me.nudT1HorqSHora.Text = Me.tbTramo1HorquillaS.Text.Split(":"c)(0)
            Me.nudT1HorqSMin.Text = Me.tbTramo1HorquillaS.Text.Split(":"c)(1)
        End If
    End Sub
    '----------------------------------------------------------------------------
    Private Sub cargaTramo2()
        ' Same per-field pattern as cargaTramo1, applied to the second range's four text boxes.
        If Me.tbTramo2HoraE.Text <> "" Then
            Me.nudT2HoraEHora.Text = Me.tbTramo2HoraE.Text.Split(":"c)(0)
            Me.nudT2HoraEMin.Text = Me.tbTramo2HoraE.Text.Split(":"c)(1)
        End If

        If Me.tbTramo2HorquillaE.Text <> "" Then
            Me.nudT2HorqEHora.Text = Me.tbTramo2HorquillaE.Text.Split(":"c)(0)
            Me.nudT2HorqEMin.Text = Me.tbTramo2HorquillaE.Text.Split(":"c)(1)
        End If

        If Me.tbTramo2HoraS.Text <> "" Then
            Me.nudT2HoraSHora.Text = Me.tbTramo2HoraS.Text.Split(":"c)(0)
            Me.nudT2HoraSMin.Text = Me.tbTramo2HoraS.Text.Split(":"c)(1)
        End If

        If Me.tbTramo2HorquillaS.Text <> "" Then
            Me.nudT2HorqSHora.Text = Me.tbTramo2HorquillaS.Text.Split(":"c)(0)
            Me.nudT2HorqSMin.Text = Me.tbTramo2HorquillaS.Text.Split(":"c)(1)
        End If
    End Sub
#End Region

#Region " Funciones REGISTRO BD "
    '----------------------------------------------------------------------------
    Private Function validaForm() As Boolean
        'Se controlan los campos obligatorios
        If Me.tbNombre.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgNomOblig"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Only the first missing field is reported, name before code. Text made only of spaces
        ' counts as filled.
        If Me.tbCodigo.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCodOblig"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function
    '----------------------------------------------------------------------------
    Private Function guardaTramos() As Boolean

        ' The text is joined without padding: 13 and 30 give "13:30", and 8 and 0 give "8:0",
        ' which is the form cargaTramo1 and cargaTramo2 split. All eight fields are written
        ' whatever nudNTramos holds.
        tbTramo1HoraE.Text = nudT1HoraEHora.Text & ":" & nudT1HoraEMin.Text
        tbTramo1HorquillaE.Text = nudT1HorqEHora.Text & ":" & nudT1HorqEMin.Text
        tbTramo1HoraS.Text = nudT1HoraSHora.Text & ":" & nudT1HoraSMin.Text
        tbTramo1HorquillaS.Text = nudT1HorqSHora.Text & ":" & nudT1HorqSMin.Text
        tbTramo2HoraE.Text = nudT2HoraEHora.Text & ":" & nudT2HoraEMin.Text
        tbTramo2HorquillaE.Text = nudT2HorqEHora.Text & ":" & nudT2HorqEMin.Text
        tbTramo2HoraS.Text = nudT2HoraSHora.Text & ":" & nudT2HoraSMin.Text
        tbTramo2HorquillaS.Text = nudT2HorqSHora.Text & ":" & nudT2HorqSMin.Text

        ' This check runs after the text boxes are overwritten, so a False return still leaves
        ' them updated.
        If nudNTramos.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgErrorNudTramos"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Return True

    End Function
    '----------------------------------------------------------------------------
    Private Function guardaNumericUD() As Boolean
        ' Both parts must be non-empty. On failure tbHoras keeps its old value, and only the first
        ' empty part (hours, then minutes) is reported.
        If nudHorasHora.Text <> "" And Me.nudHorasMin.Text <> "" Then
            tbHoras.Text = nudHorasHora.Text & ":" & Me.nudHorasMin.Text
        Else
            If nudHorasHora.Text = "" Then
                MessageBox.Show(LANG.GetTextoLang("sMsgErrorNudHora"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf Me.nudHorasMin.Text = "" Then
                MessageBox.Show(LANG.GetTextoLang("sMsgErrorNudMin"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return False
        End If

        ' This line is reached only when the hours are valid, so a failed call leaves tbTramos
        ' unchanged. An empty count is not checked here; guardaTramos checks it.
        tbTramos.Text = nudNTramos.Text

        Return True

    End Function
#End Region

End Class
