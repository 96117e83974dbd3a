' Builds an Excel shift chart for one month or a whole year, coloring one worksheet cell per
' working day with the RGB color of that day's shift. On load the form fills its language texts,
' the month and department pickers and a dictionary from shift id to color. The create button
' checks the export limit and then calls crearGrafico. crearGrafico validates the selection and
' opens a template. For each user it picks the year's calendar string from the user, their
' department or the general calendar, cuts it into three-character shift codes and paints them. It
' then adds a legend of shifts, saves the workbook and reopens it visibly.
Imports System.Globalization
Imports System.Threading

Public Class frmGraficoTurnos

#Region "Atributos"
    ''' <summary>
    ''' Edicion or Insercion. Only in Edicion are the stored year, department and user used to
    ''' preselect the controls.
    ''' </summary>
    Private modoForm As BDInterfazLink.Modo
    ''' <summary>
    ''' The year, department id, user id and level are passed in as integers and kept here as
    ''' strings through implicit conversion. They stay Nothing when the one-argument constructor is
    ''' used.
    ''' </summary>
    Private AnyoPK As String
    Private idDeptPK As String
    Private idUserPK As String
    ''' <summary>
    ''' Compared against the niveles values (0 year, 1 department, 2 user) in cargarDepartamentos.
    ''' </summary>
    Private sNivel As String

    ''' <summary>
    ''' A new Excel instance is created for each report and is made visible at the end so the saved
    ''' report stays open for the user.
    ''' </summary>
    Private Excel As Microsoft.Office.Interop.Excel.Application
    Private sheet As Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' Key is the shift id zero-padded to three digits (id 7 gives "007"), the same form as the
    ''' codes stored in a calendar string. Value is the shift color as "R|G|B" text, which is split
    ''' on '|' before painting.
    ''' </summary>
    Private diccColores As New Dictionary(Of String, String)

    'Valores que ve el usuario
    Private Enum niveles
        anyo
        departamento
        usuario
    End Enum

    'Valores que tienen las tablas
    Private Enum calendarioGeneralCols
        Anyo
        CadLab
        nDiasVac
        nDiasVacDisfrutadas
        nDiasVacPendientes
        nHorasConv
        nHorasConvAsignadas
    End Enum

    ''' <summary>
    ''' Ordinal positions of user and department calendar tables. The leading cod column shifts
    ''' cadLab to index 2, which is why these calendars cannot be read with calendarioGeneralCols.
    ''' </summary>
    Private Enum CalendarioCols
        cod
        anyo
        cadLab
        nDiasVac
        nDiasVacDisfrutadas
        nDiasVacPendientes
        nHorasConv
        nHorasConvAsignadas
    End Enum

    Private Enum gCols
        usuario
        departamento
    End Enum

    ''' <summary>
    ''' Column positions of the shift tables. idTurno (0) builds the color keys, color (3) is the
    ''' "R|G|B" text and nombre (2) labels the legend.
    ''' </summary>
    Private Enum turnoCols
        idTurno
        codigo
        nombre
        color
        colorAux
        nTramos
        horas
        tramo1HoraE
        tramo1HorquillaE
        tramo1HoraS
        tramo1HorquillaS
        tramo2HoraE
        tramo2HorquillaE
        tramo2HoraS
        tramo2HorquillaS
        tramo3HoraE
        tramo3HorquillaE
        tramo3HoraS
        tramo3HorquillaS
        tramo4HoraE
        tramo4HorquillaE
        tramo4HoraS
        tramo4HorquillaS
    End Enum

    ''' <summary>
    ''' Column positions of the user name tables: id at 0, display name at 1.
    ''' </summary>
    Private Enum usuarioCols
        idUsuario
        Nombre
    End Enum

#End Region

#Region "Init"
    ''' <summary>
    ''' Used for insertion. No year, department or user is stored, so nothing is preselected and the
    ''' current year is shown.
    ''' </summary>
    Public Sub New(ByVal modoEdicion As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Add cualquier inicialización después de la llamada a InitializeComponent().
        modoForm = modoEdicion
    End Sub

    ''' <summary>
    ''' Used for editing. The integer arguments are stored in string fields and later compared with
    ''' DataRow values through implicit conversion.
    ''' </summary>
    Public Sub New(ByVal modoEdicion As Integer, ByVal anyo As Integer, ByVal idDept As Integer, ByVal idUser As Integer, ByVal nivel As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Add cualquier inicialización después de la llamada a InitializeComponent().
        Me.AnyoPK = anyo
        Me.idDeptPK = idDept
        Me.idUserPK = idUser
        Me.sNivel = nivel

        modoForm = modoEdicion
    End Sub

    ''' <summary>
    ''' Controls are loaded before the color dictionary. Because the dictionary is filled only here,
    ''' crearGrafico must run after Load.
    ''' </summary>
    Private Sub frmGraficoTurnos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = LANG.GetTextoLang("frmGraficoTurnos")
        CargarTextoControles(Me, LANG.diccLANG, Nothing)
        cargarIdiomaToolBar()
        cargarDatosControles()
        crearDiccColores()

        ' Set after all control texts are loaded, so later conversions and formatting on this
        ' thread follow the es-ES culture.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
    End Sub

    Private Sub cargarIdiomaToolBar()
        tsbAbrir.Text = LANG.GetTextoLang("tsbAbrir")
    End Sub

    Private Sub cargarDatosControles()
        cargarMeses()
        cargarDepartamentos()
        cargarAnyoMes()
    End Sub

    ''' <summary>
    ''' Item order must stay January to December, because SelectedIndex is set from the month number
    ''' minus one and numeroMes maps these same texts back to a 0-based index.
    ''' </summary>
    Private Sub cargarMeses()
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgEnero"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgFebrero"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgMarzo"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgAbril"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgMayo"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgJunio"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgJulio"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgAgosto"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgSeptiembre"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgOctubre"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgNoviembre"))
        Me.cmbMes.Items.Add(LANG.GetTextoLang("sMsgDiciembre"))
    End Sub

    ''' <summary>
    ''' With no departments the form warns and closes. Otherwise each department name is added to
    ''' the checked list, checked in Edicion when it matches the stored department (department
    ''' level) or the stored user's department (user level). At year level nothing is checked.
    ''' </summary>
    Private Sub cargarDepartamentos()
        Dim dtDepartamentos As DataTable = Departamentos.cargarDeptCombo()
        If dtDepartamentos.Rows.Count = 0 Then
            MessageBox.Show("No es posible crear el informe porque no existen departamentos", APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        Else
            Dim selected As Boolean

            For Each dr As DataRow In dtDepartamentos.Rows
                selected = False

                If modoForm = Modo.Edicion Then
                    Select Case sNivel
                        Case niveles.departamento
                            selected = (idDeptPK = dr("nDepartmentIdn"))
                        Case niveles.usuario
                            ' The user's row is queried again for each department row. Only its
                            ' first row is read.
                            Dim dtNombreUsuario As DataTable = Usuarios.CargarNombreUsuarioPorPK(idUserPK)
                            selected = (dtNombreUsuario.Rows(0)("nDepartmentIdn") = dr("nDepartmentIdn"))
                    End Select
                End If

                Me.lstDepartamentos.Items.Add(dr("sName"), selected)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The year comes from AnyoPK in Edicion and from the current date in Insercion. The month
    ''' always starts at the current one, so May selects index 4.
    ''' </summary>
    Private Sub cargarAnyoMes()
        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion
                Me.nudAnyo.Text = Me.AnyoPK
            Case BDInterfazLink.Modo.Insercion
                Me.nudAnyo.Text = Now.Year
        End Select

        Me.cmbMes.SelectedIndex = (Now.Month - 1)
    End Sub

    ''' <summary>
    ''' A report needs a general calendar for the typed year whose CadLab in the first row is not
    ''' DBNull. Otherwise sMsgFalloCal is shown and False is returned.
    ''' </summary>
    Private Function filtradoCorrecto() As Boolean
        'Comprobar que existe calendario general
        Dim dt As DataTable

        If Not Calendarios.ExisteCalendarioAño(Convert.ToInt32(nudAnyo.Text)) Then
            MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
            dt = Calendarios.cargarCalendarioGeneralPorPK(Convert.ToInt32(nudAnyo.Text))
            If TypeOf dt.Rows(0)(calendarioGeneralCols.CadLab) Is DBNull Then
                MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Dictionary.Add throws on a repeated key, so each shift id must appear once in the shift
    ''' grid.
    ''' </summary>
    Private Sub crearDiccColores()
        Dim dtTurnos As DataTable = Turnos.CargarGridTurnos()

        For Each drTurno As DataRow In dtTurnos.Rows
            Me.diccColores.Add(Format(Convert.ToInt32(drTurno.Item(turnoCols.idTurno)), "000"), drTurno.Item(turnoCols.color))
        Next
    End Sub

#End Region

#Region "Validaciones"
    ''' <summary>
    ''' A department must be checked unless all departments are selected.
    ''' </summary>
    Private Function validarForm() As Boolean
        If Not Me.chkTodosLosDepart.Checked Then
            If Me.lstDepartamentos.CheckedItems.Count = 0 Then
                MessageBox.Show("Debes seleccionar al menos un departamento para generar el informe", APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        Return True
    End Function

#End Region


#Region "Gestión Excel"
    ''' <summary>
    ''' Validates the selection, then fills the template. In monthly mode each user gets one row,
    ''' below a department header row written whenever the department changes. In annual mode twelve
    ''' stacked month blocks are written, each listing every department and user, and the current
    ''' user's row in each block is colored. A shift legend follows, and the workbook is saved and
    ''' reopened.
    ''' </summary>
    Private Sub crearGrafico()
        Dim lstDeptIDs As New List(Of Integer)
        Dim idDeptAnterior As Integer = -1

        If Not validarForm() Then
            Exit Sub
        End If


        If Not filtradoCorrecto() Then
            Exit Sub
        End If

        ' DisplayAlerts is False so Excel shows no prompts, including the overwrite prompt when
        ' SaveAs targets an existing report name.
        Me.Excel = New Microsoft.Office.Interop.Excel.ApplicationClass
        Excel.DisplayAlerts = False

        Dim wb As Microsoft.Office.Interop.Excel.Workbook
        ' The annual template is used when the whole year is chosen, otherwise the single-month
        ' template.
        If Me.chkTodoAnyo.Checked Then
            wb = Me.Excel.Workbooks.Open(CarpetaEjecutable & "\Plantillas\plantillaAnual.xls")
        Else
            wb = Me.Excel.Workbooks.Open(CarpetaEjecutable & "\Plantillas\plantillaMes.xls")
        End If

        Excel.Visible = False
        ' Every later write goes to this first worksheet.
        sheet = wb.Worksheets(1)

        'Coger horarios de uso
        Dim dtHorarios As DataTable = Turnos.CargarTodoTurnos()

        Dim dtNombreUsuarios As DataTable
        Dim dt As DataTable

        Dim nDept As Integer
        Dim nUser As Integer
        Dim NumDepts As Integer

        ' NumDepts counts header rows and positions the legend. It is every department when all
        ' are selected, otherwise the number of checked names, each mapped back to its id by name.
        If Me.chkTodosLosDepart.Checked Then
            dtNombreUsuarios = Usuarios.CargarNombreUsuariosActivos(Me.nudAnyo.Value)
            NumDepts = Departamentos.CargarNombreDepartamentos().Rows.Count
        Else
            Dim nombreDept As String

            For Each nombreDept In Me.lstDepartamentos.CheckedItems
                lstDeptIDs.Add(Departamentos.ObtenerPKPorNombre(nombreDept))
            Next

            dtNombreUsuarios = Usuarios.CargarNombreUsuariosPorDepartamentos(lstDeptIDs, Me.nudAnyo.Value)
            NumDepts = lstDeptIDs.Count
        End If

        Me.stbEstado.Items(0).Text = LANG.GetTextoLang("sMsgCreandoRpt") & " ..."
        Me.Refresh()

        ' nUsers places the legend in monthly mode. nDoneUsers counts rows already written and so
        ' decides where the next row goes.
        Dim nUsers As Integer = dtNombreUsuarios.Rows.Count
        Dim nDoneUsers As Integer = 0

        Dim sCadLab As String
        Dim nombreEmpleado As String
        Dim usuarioAlcanzado As Boolean
        Dim sCodDia As String
        Dim sCelda As String
        Dim sAzul As String
        Dim sRojo As String
        Dim sVerde As String
        Dim xAuxCol As String
        Dim inicio As Integer
        Dim final As Integer
        Dim fila1 As Integer
        Dim filaUsuario As Integer

        ' Each user resolves a calendar string in this order. A user calendar comes first. If
        ' there is none, the department calendar is used when the user has a department and that
        ' calendar exists. Otherwise the general calendar is used. A DBNull calendar shows
        ' sMsgFalloCal.
        For Each dr As DataRow In dtNombreUsuarios.Rows
            nombreEmpleado = dr.Item(usuarioCols.Nombre)
            nUser = dr.Item(usuarioCols.idUsuario)
            nDept = Usuarios.ObtenerDepartamentoUsuario(dr.Item(usuarioCols.idUsuario))
            ' Nothing until this user's calendar is found: without one the warning below is shown and
            ' the user's row stays uncoloured.
            sCadLab = Nothing

            If Not Calendarios.ExisteCalendarioUser(Convert.ToInt32(nudAnyo.Text), nUser) Then
                If Usuarios.TieneDepartamentoAsociado(nUser) Then
                    dt = Usuarios.CargarNombreUsuarioPorPK(nUser)
                    ' Column 1 of the user row is taken as the department id for the department
                    ' calendar lookup.
                    nDept = dt.Rows(0)(1)

                    If Not Calendarios.ExisteCalendarioDept(Convert.ToInt32(nudAnyo.Text), nDept) Then
                        'Comprobar que existe calendario general
                        If Not Calendarios.ExisteCalendarioAño(Convert.ToInt32(nudAnyo.Text)) Then
                            MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            dt = Calendarios.cargarCalendarioGeneralPorPK(Convert.ToInt32(nudAnyo.Text))
                            If Not TypeOf dt.Rows(0)(calendarioGeneralCols.CadLab) Is DBNull Then
                                sCadLab = dt.Rows(0)(calendarioGeneralCols.CadLab)
                            Else
                                MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        End If
                    Else
                        'Coger el calendario del departamento
                        dt = Calendarios.cargarCalendarioDeptPorPK(Convert.ToInt32(nudAnyo.Text), nDept)
                        If Not TypeOf dt.Rows(0)(CalendarioCols.cadLab) Is DBNull Then
                            sCadLab = dt.Rows(0)(CalendarioCols.cadLab)
                        Else
                            MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                Else
                    'Coger el calendario general
                    dt = Calendarios.cargarCalendarioGeneralPorPK(Convert.ToInt32(nudAnyo.Text))
                    If Not TypeOf dt.Rows(0)(calendarioGeneralCols.CadLab) Is DBNull Then
                        sCadLab = dt.Rows(0)(calendarioGeneralCols.CadLab)
                    Else
                        MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Else
                'Coger el calendario del usuario
                dt = Calendarios.cargarCalendarioUserPorPK(Convert.ToInt32(nudAnyo.Text), nUser)
                If Not TypeOf dt.Rows(0)(CalendarioCols.cadLab) Is DBNull Then
                    sCadLab = dt.Rows(0)(CalendarioCols.cadLab)
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Annual mode: fila is the first row of each month block (where the copied title rows
            ' go) and fila1 is its first data row. Both restart at 1 and 3 for every user, because
            ' each user pass rewrites all twelve blocks.
            If chkTodoAnyo.Checked Then
                'TODO EL AÑO : Mostrar toda la cadena para un usuario
                Dim aux As Integer
                Dim hora As Integer
                Dim fila As Integer = 1
                fila1 = 3
                Dim primerDato As Boolean = True

                For nMes As Integer = 1 To 12
                    hora = 1
                    ' Each month holds 42 day slots (six weeks of seven days) of three characters,
                    ' so month 1 covers characters 0 to 125 and month 2 starts at 126. final is
                    ' inicio + 126.
                    inicio = (nMes - 1) * 42 * 3
                    final = inicio + 6 * 3 * 7

                    ' Starts at the block's first data row plus the user's position. The
                    ' department loop below adds one for each header row at or above the user.
                    filaUsuario = fila1 + nDoneUsers

                    xAuxCol = "B"

                    ' Blocks after the first get a copy of the template's title rows A1:AF2 pasted
                    ' at their own first row.
                    If Not primerDato Then
                        Me.sheet.Range("A1", "AF2").Copy()
                        Me.sheet.Range("A" & fila).PasteSpecial(Microsoft.Office.Interop.Excel.XlPasteType.xlPasteAll, Microsoft.Office.Interop.Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    End If

                    Me.sheet.Range("E" & fila, Type.Missing).Value = nudAnyo.Text & " " & mes(nMes)
                    aux = 0
                    idDeptAnterior = -1
                    usuarioAlcanzado = False

                    ' Rewrites the department headers and every name in the block. A header row is
                    ' inserted each time the department differs from the previous user's.
                    For Each dr2 As DataRow In dtNombreUsuarios.Rows
                        'Cargar el departamento del usuario
                        nDept = Usuarios.ObtenerDepartamentoUsuario(dr2.Item(usuarioCols.idUsuario))

                        If nDept <> idDeptAnterior Then
                            Me.sheet.Range("A" & fila1 + aux).Value = Departamentos.ObtenerNombrePorPK(nDept)
                            Me.sheet.Range("A" & fila1 + aux).Font.Bold = True
                            Me.sheet.Range("A" & fila1 + aux).Font.Size = 8

                            'La primera columna la pintamos de blanco
                            Me.sheet.Range("A" & fila1 + aux & ":" & "AF" & fila1 + aux).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                            Me.sheet.Range("A" & fila1 + aux & ":" & "AF" & fila1 + aux).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                            Me.sheet.Range("A" & fila1 + aux & ":" & "AF" & fila1 + aux).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

                            Me.sheet.Range("A" & fila1 + aux & ":" & "AF" & fila1 + aux).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).Weight = 3
                            Me.sheet.Range("A" & fila1 + aux & ":" & "AF" & fila1 + aux).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).Weight = 3
                            Me.sheet.Range("A" & fila1 + aux & ":" & "AF" & fila1 + aux).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).Weight = 3

                            Me.sheet.Range("A" & fila1 + aux & ":" & "AF" & fila1 + aux).Interior.Color = RGB(255, 255, 255)
                            idDeptAnterior = nDept
                            aux = aux + 1

                            ' Counts only headers up to and including the current user's own
                            ' department. Example: users A and B in department 1 and C in
                            ' department 2. For C, filaUsuario = 3 + 2, plus two headers, giving
                            ' 7, which matches rows 3 dept1, 4 A, 5 B, 6 dept2, 7 C.
                            If Not usuarioAlcanzado Then filaUsuario = filaUsuario + 1
                        End If

                        ' Set after the header check, so the header of the user's own department
                        ' has already been counted.
                        If dr2.Item(usuarioCols.idUsuario) = dr.Item(usuarioCols.idUsuario) And Not usuarioAlcanzado Then
                            usuarioAlcanzado = True
                        End If

                        'Poner el nombre de empleado
                        Me.sheet.Range("A" & fila1 + aux).Value = dr2.Item(usuarioCols.Nombre)
                        aux = aux + 1
                    Next

                    idDeptAnterior = -1

                    ' Each block is users + NumDepts + 2 rows high. With 3 users and 2 departments
                    ' the next block starts 7 rows lower (fila 8, fila1 10).
                    fila = fila + dtNombreUsuarios.Rows.Count + NumDepts + 2
                    fila1 = fila1 + dtNombreUsuarios.Rows.Count + NumDepts + 2

                    primerDato = False

                    'UNA LINEA HORIZONTAL
                    For m As Integer = inicio To final - 1 Step 3
                        If sCadLab Is Nothing Then Exit For
                        sCodDia = sCadLab.Substring(m, 3)
                        'Cada día poner 3 filas de horas
                        sCelda = xAuxCol & filaUsuario.ToString
                        If sCodDia <> "000" Then
                            sRojo = Me.diccColores(sCodDia).Split("|"c)(0)
                            sVerde = Me.diccColores(sCodDia).Split("|"c)(1)
                            sAzul = Me.diccColores(sCodDia).Split("|"c)(2)

                            ' RGB receives the split color strings, which are converted to
                            ' integers implicitly.
                            Me.sheet.Range(sCelda, Type.Missing).Interior.Color = RGB(sRojo, sVerde, sAzul)
                            ' Column B through AF gives 31 cells. A 32nd colored code wraps back
                            ' to B.
                            xAuxCol = siguienteColumnaCalendario(xAuxCol)
                        End If
                    Next

                    Me.sheet.Range("A" & filaUsuario & ":" & "AF" & filaUsuario).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    Me.sheet.Range("A" & filaUsuario & ":" & "AF" & filaUsuario).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    Me.sheet.Range("A" & filaUsuario & ":" & "AF" & filaUsuario).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                Next
            Else
                'POR MES(antes de cambiar de mes): Mostrar cada mes para un usuario
                If Me.chkTodosLosDepart.Checked Then
                    Me.sheet.Range("E" & 1, Type.Missing).Value = nudAnyo.Text & " " & cmbMes.Text
                Else
                    If lstDeptIDs.Count = 1 Then
                        Me.sheet.Range("E" & 1, Type.Missing).Value = Departamentos.ObtenerNombrePorPK(lstDeptIDs(0)) & "/" & nudAnyo.Text & " " & cmbMes.Text
                    Else
                        Me.sheet.Range("E" & 1, Type.Missing).Value = NumDepts & " departamentos/" & nudAnyo.Text & " " & cmbMes.Text
                    End If
                End If

                ' idDeptAnterior carries over between users, so one header per department appears
                ' only when users of the same department arrive consecutively. The header takes a
                ' row and advances nDoneUsers.
                If nDept <> idDeptAnterior Then
                    Me.sheet.Range("A" & 3 + nDoneUsers, Type.Missing).Value = Departamentos.ObtenerNombrePorPK(nDept)
                    Me.sheet.Range("A" & 3 + nDoneUsers, Type.Missing).Font.Bold = True
                    Me.sheet.Range("A" & 3 + nDoneUsers, Type.Missing).Font.Size = 8

                    'La primera columna la pintamos de blanco
                    Me.sheet.Range("A" & 3 + nDoneUsers & ":" & "AF" & 3 + nDoneUsers).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    Me.sheet.Range("A" & 3 + nDoneUsers & ":" & "AF" & 3 + nDoneUsers).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    Me.sheet.Range("A" & 3 + nDoneUsers & ":" & "AF" & 3 + nDoneUsers).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

                    Me.sheet.Range("A" & 3 + nDoneUsers & ":" & "AF" & 3 + nDoneUsers).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).Weight = 3
                    Me.sheet.Range("A" & 3 + nDoneUsers & ":" & "AF" & 3 + nDoneUsers).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).Weight = 3
                    Me.sheet.Range("A" & 3 + nDoneUsers & ":" & "AF" & 3 + nDoneUsers).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).Weight = 3

                    Me.sheet.Range("A" & 3 + nDoneUsers & ":" & "AF" & 3 + nDoneUsers).Interior.Color = RGB(255, 255, 255)
                    nDoneUsers = nDoneUsers + 1
                    idDeptAnterior = nDept
                End If

                'Poner el nombre de empleado
                Me.sheet.Range("A" & 3 + nDoneUsers, Type.Missing).Value = nombreEmpleado

                ' numeroMes is 0-based, so March gives index 2 and inicio = 2 * 126 = 252.
                inicio = Me.numeroMes(Me.cmbMes.Text) * 42 * 3
                final = inicio + 6 * 3 * 7
                xAuxCol = "B"
                ' Matches the row the name was just written to, after any header row.
                filaUsuario = 3 + nDoneUsers

                'UNA LINEA HORIZONTAL
                For m As Integer = inicio To final - 1 Step 3
                    If sCadLab Is Nothing Then Exit For
                    sCodDia = sCadLab.Substring(m, 3)

                    'Cada día poner 3 filas de horas
                    sCelda = xAuxCol & filaUsuario.ToString

                    'Pintar cada hora de color (si no es 000)
                    If sCodDia <> "000" Then
                        sRojo = Me.diccColores(sCodDia).Split("|"c)(0)
                        sVerde = Me.diccColores(sCodDia).Split("|"c)(1)
                        sAzul = Me.diccColores(sCodDia).Split("|"c)(2)

                        Me.sheet.Range(sCelda, Type.Missing).Interior.Color = RGB(sRojo, sVerde, sAzul)
                        xAuxCol = siguienteColumnaCalendario(xAuxCol)
                    End If
                Next

                Me.sheet.Range("A" & filaUsuario & ":" & "AF" & filaUsuario).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                Me.sheet.Range("A" & filaUsuario & ":" & "AF" & filaUsuario).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                Me.sheet.Range("A" & filaUsuario & ":" & "AF" & filaUsuario).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            End If


            ' Counts rows written. In annual mode this is the user's index. In monthly mode it
            ' also includes the header rows added above.
            nDoneUsers = nDoneUsers + 1
            Me.Cursor = Cursors.Default
        Next

        Dim columna As String
        Dim columnaAux As String
        Dim nTurnosEnFila As Integer
        Dim row As Integer

        nTurnosEnFila = 0
        columna = "B"
        ' Legend rows start 5 + NumDepts below the last block. In annual mode that is fila1, the
        ' row after the twelfth block. In monthly mode it is nUsers, counted from the first row.
        row = 5 + NumDepts

        'TURNOS
        For Each dr As DataRow In dtHorarios.Rows
            nTurnosEnFila = nTurnosEnFila + 1
            sRojo = dr.Item(turnoCols.color).ToString.Split("|"c)(0)
            sVerde = dr.Item(turnoCols.color).ToString.Split("|"c)(1)
            sAzul = dr.Item(turnoCols.color).ToString.Split("|"c)(2)
            If Me.chkTodoAnyo.Checked Then
                Me.sheet.Range(columna & row + fila1, Type.Missing).Interior.Color = RGB(sRojo, sVerde, sAzul)
            Else
                Me.sheet.Range(columna & row + nUsers, Type.Missing).Interior.Color = RGB(sRojo, sVerde, sAzul)
            End If

            'Codigo
            columnaAux = siguienteColumnaTurnos(columna)

            If Me.chkTodoAnyo.Checked Then
                Me.sheet.Range(columnaAux & row + fila1).Value = dr.Item(turnoCols.nombre)
            Else
                Me.sheet.Range(columnaAux & row + nUsers).Value = dr.Item(turnoCols.nombre)
            End If

            columna = siguienteColumnaTurnos(columnaAux)

            If (nTurnosEnFila = 4) Then
                row = row + 1
                nTurnosEnFila = 0
            End If
        Next

        'GUARDA GRAFICO GENERADO
        Dim prefijoInforme As String = ""

        ' The department-name prefix is used only when exactly one department is checked. Invalid
        ' file-name characters in it are replaced with "-".
        If chkTodosLosDepart.Checked = False And lstDeptIDs.Count = 1 Then
            prefijoInforme = Departamentos.ObtenerNombrePorPK(lstDeptIDs(0)) & "_"
        End If

        Dim nombreInforme As String = tools.reemplazaCaracteresNoValidos(prefijoInforme, "-") & nudAnyo.Text

        If Not chkTodoAnyo.Checked Then
            nombreInforme = nombreInforme & "_" & cmbMes.Text
        End If

        ' Excel sheet names allow at most 31 characters, so the report name is truncated for the
        ' sheet but kept in full for the file.
        Me.Excel.Sheets(1).Name = nombreInforme.Substring(0, Math.Min(nombreInforme.Length, 31))

        nombreInforme = nombreInforme & ".xls"

        wb.SaveAs(CarpetaEjecutable & "/InformesExcel/Turnos/" & nombreInforme)

        Me.stbEstado.Items(0).Text = LANG.GetTextoLang("sMsgRptCreado")

        ' Reopens the saved file in the same instance and shows Excel so the user sees the result.
        Me.Excel.Workbooks.Open(CarpetaEjecutable & "\InformesExcel\Turnos\" & nombreInforme)
        Excel.Visible = True
    End Sub

    ''' <summary>
    ''' Maps 1 to 12 to the localized month name. Any other number falls through and returns
    ''' Nothing.
    ''' </summary>
    Private Function mes(ByVal iMes As Integer) As String
        Select Case iMes
            Case 1
                Return LANG.GetTextoLang("sMsgEnero")
            Case 2
                Return LANG.GetTextoLang("sMsgFebrero")
            Case 3
                Return LANG.GetTextoLang("sMsgMarzo")
            Case 4
                Return LANG.GetTextoLang("sMsgAbril")
            Case 5
                Return LANG.GetTextoLang("sMsgMayo")
            Case 6
                Return LANG.GetTextoLang("sMsgJunio")
            Case 7
                Return LANG.GetTextoLang("sMsgJulio")
            Case 8
                Return LANG.GetTextoLang("sMsgAgosto")
            Case 9
                Return LANG.GetTextoLang("sMsgSeptiembre")
            Case 10
                Return LANG.GetTextoLang("sMsgOctubre")
            Case 11
                Return LANG.GetTextoLang("sMsgNoviembre")
            Case 12
                Return LANG.GetTextoLang("sMsgDiciembre")
        End Select
    End Function

    ''' <summary>
    ''' Steps one column to the right from B through AF and wraps AF back to B. Any other input
    ''' returns Nothing.
    ''' </summary>
    Private Function siguienteColumnaCalendario(ByVal col As String) As String
        Select Case col
            Case "B"
                Return "C"
            Case "C"
                Return "D"
            Case "D"
                Return "E"
            Case "E"
                Return "F"
            Case "F"
                Return "G"
            Case "G"
                Return "H"
            Case "H"
                Return "I"
            Case "I"
                Return "J"
            Case "J"
                Return "K"
            Case "K"
                Return "L"
            Case "L"
                Return "M"
            Case "M"
                Return "N"

            Case "N"
                Return "O"
            Case "O"
                Return "P"
            Case "P"
                Return "Q"
            Case "Q"
                Return "R"
            Case "R"
                Return "S"
            Case "S"
                Return "T"
            Case "T"
                Return "U"
            Case "U"
                Return "V"
            Case "V"
                Return "W"
            Case "W"
                Return "X"
            Case "X"
                Return "Y"
            Case "Y"
                Return "Z"

            Case "Z"
                Return "AA"
            Case "AA"
                Return "AB"
            Case "AB"
                Return "AC"
            Case "AC"
                Return "AD"
            Case "AD"
                Return "AE"
            Case "AE"
                Return "AF"
            Case "AF"
                Return "B"
        End Select
    End Function

    ''' <summary>
    ''' Advances through the legend's fixed columns: name follows color (B to C), then jumps to the
    ''' next pair's color column (C to J). AA wraps back to B, which the caller treats as the start
    ''' of a new row after four shifts.
    ''' </summary>
    Private Function siguienteColumnaTurnos(ByVal posicion As String) As String
        Select Case posicion
            Case "B"
                Return "C"
            Case "C"
                Return "J"
            Case "J"
                Return "K"
            Case "K"
                Return "R"
            Case "R"
                Return "S"
            Case "S"
                Return "Z"
            Case "Z"
                Return "AA"
            Case "AA"
                Return "B"
        End Select
    End Function

    ''' <summary>
    ''' Compares against the same localized texts loaded into cmbMes and returns a 0-based index.
    ''' Text that matches no month returns 0, the same as January.
    ''' </summary>
    Private Function numeroMes(ByVal mes As String) As Integer
        Select Case mes
            Case LANG.GetTextoLang("sMsgEnero")
                Return 0
            Case LANG.GetTextoLang("sMsgFebrero")
                Return 1
            Case LANG.GetTextoLang("sMsgMarzo")
                Return 2
            Case LANG.GetTextoLang("sMsgAbril")
                Return 3
            Case LANG.GetTextoLang("sMsgMayo")
                Return 4
            Case LANG.GetTextoLang("sMsgJunio")
                Return 5
            Case LANG.GetTextoLang("sMsgJulio")
                Return 6
            Case LANG.GetTextoLang("sMsgAgosto")
                Return 7
            Case LANG.GetTextoLang("sMsgSeptiembre")
                Return 8
            Case LANG.GetTextoLang("sMsgOctubre")
                Return 9
            Case LANG.GetTextoLang("sMsgNoviembre")
                Return 10
            Case LANG.GetTextoLang("sMsgDiciembre")
                Return 11
        End Select
    End Function
#End Region

#Region "Eventos"

    ''' <summary>
    ''' The month picker only matters for a single-month report.
    ''' </summary>
    Private Sub chkTodoAnyo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTodoAnyo.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        Me.cmbMes.Enabled = Not chk.Checked
    End Sub

    ''' <summary>
    ''' The department list is ignored when all departments are selected.
    ''' </summary>
    Private Sub chkTodosLosDepart_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTodosLosDepart.CheckedChanged
        Me.lstDepartamentos.Enabled = Not Me.chkTodosLosDepart.Checked
    End Sub

    Private Sub btCrearInforme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCrearInforme.Click
        ' When PlanContratado is 0 and the export count equals the configured maximum, exporting
        ' is refused. Otherwise the report is built and the count is increased after crearGrafico
        ' returns without throwing.
        If frmMain.PlanContratado = 0 And ConfigApp.ImpresionesCalendarioVeces = ConfigApp.ImpresionesCalendarioMax Then
            Dim sMsg As String = "Cómo usuario en periodo de pruebas, ha superado el número máximo de exportaciones." & _
                                vbCrLf & "Si adquiere alguno de nuestros planes podrá exportar sin ninguna limitación."
            MessageBox.Show(sMsg, APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Try
                crearGrafico()
                ConfigApp.ImpresionesCalendarioVeces = ConfigApp.ImpresionesCalendarioVeces + 1
            Catch ex As Exception
                Dim sMsg As String = "No se ha podido crear el informe de Excel. Asegurese de que tiene instalado Microsoft Excel 2007 o superior."
                sMsg = sMsg & vbCrLf & vbCrLf & "A continuación se le abrirá un enlace para intentar solucionar esta incidencia"
                MessageBox.Show(sMsg, APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                AbrirConSistema("http://www.soporte-turnos.example/FAQ.aspx#ComplementoExcel")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the folder where reports are saved, using the system's default handler.
    ''' </summary>
    Private Sub tsbAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAbrir.Click
        AbrirConSistema(CarpetaEjecutable & "\InformesExcel\Turnos")
    End Sub
#End Region

End Class
