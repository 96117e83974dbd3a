Imports System.Globalization
Imports System.Threading


Partial Public Class frmCalendariosRpt

    Dim diccColores As New Dictionary(Of String, String)


    'Reporte
    Public Sub New(ByVal modoEdicion As Integer)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Modo (Reporte, Nuevo, Editar) con el que se abre el formulario

        modoForm = modoEdicion
    End Sub

    ''' <summary>
    ''' The arguments are stored in String fields and converted back when compared with 1 and 2 or
    ''' passed to data calls, so they must hold whole numbers.
    ''' </summary>
    Public Sub New(ByVal modoEdicion As Integer, ByVal anyo As Integer, ByVal idDept As Integer, ByVal idUser As Integer, ByVal nivel As Integer)
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Modo (Reporte, Nuevo, Editar) con el que se abre el formulario
        Me.AnyoPK = anyo
        Me.idDeptPK = idDept
        Me.idUserPK = idUser
        Me.sNivel = nivel
        modoForm = modoEdicion
    End Sub


    '****************************
    '**    CARGAR FORMULARIO   **
    '****************************
    Private Sub frmCalendariosRpt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GetTextoLang("frmCalendariosRpt")

        CargarTextoControles(Me, LANG.diccLANG, Nothing)
        CargarIdiomaToolBar()

        CargarDatosControles()
        crearDiccColores()

        '*** Si es Nuevo construimos el nudAnyo, idDept y idUser por el Usuario conectado col correspondiente
        If modoForm = Modo.Nuevo Then
            ' This runs after CargarDatosControles, which has already set nudAnyo to the current
            ' year in this mode, so AnyoPK takes that year; -1 means no department or user.
            AnyoPK = nudAnyo.Text
            idDeptPK = -1
            idUserPK = -1
            sNivel = 0
        End If


        HabilitarCheckEnviarCorreo()

        '*************************************************************************

        With Thread.CurrentThread
            ' The culture is set only at the end of Load, so it affects formatting done later but
            ' not text the controls already loaded.
            .CurrentCulture = New CultureInfo("es-ES")
            Exit Sub

        End With
        '*************************************************************************

    End Sub
    Private Sub HabilitarCheckEnviarCorreo()
        Dim dt As DataTable = cargarConfigCorreo()
        ' The mail check is enabled only when columns 1 and 2 of the first config row are both
        ' non-empty; an empty table throws here.
        chkEnviarMail.Enabled = Not ((dt.Rows(0).Item(1) = "") Or (dt.Rows(0).Item(2) = ""))
    End Sub

    Private Sub CargarIdiomaToolBar()
        Me.tsbAbrir.Text = GetTextoLang("tsbAbrir")
        Me.tsbPlantilla.Text = GetTextoLang("tsbPlantilla")
    End Sub

    Private Sub CargarDatosControles()
        ' The year is loaded before the grid because the department query filters active users by
        ' nudAnyo.Value.
        CargarNumericUpDown()
        CargarComboBox()

        ' Level 1 sees only users of its own department for the selected year; any other level
        ' sees the full user list.
        If (sNivel = eNivelOrg.DEPT) Then
            'Responsable  
            CargarGridUsuarios(Convert.ToInt32(idDeptPK))
        Else
            'Administrador 
            CargarGridUsuarios()
        End If

        CargarEstiloGridUsuarios()

    End Sub




    Private Sub crearDiccColores()
        'Para pasar de color a número
        For Each fila As DataRow In Turnos.CargarGridTurnos.Rows
            ' The key is the shift id padded to three digits, e.g. 7 becomes "007". A repeated id,
            ' or a second call, makes Add throw.
            diccColores.Add(Format(Convert.ToInt32(fila(0)), "000"), fila(3))
        Next

    End Sub


    Private Sub CargarNumericUpDown()

        Select Case modoForm
            Case Modo.Editar
                nudAnyo.Text = AnyoPK

            Case Modo.Nuevo
                nudAnyo.Text = Now.Year

            ' Any other mode leaves the control at its designer value.
            Case Else

        End Select

    End Sub

    Private Sub CargarComboBox()
        ' Cargamos el combo con el resultado 
        Dim dt As DataTable = Departamentos.CargarDeptComboTodos()
        cmbDepartamento.DataSource = dt
        cmbDepartamento.DisplayMember = "sDept"
        cmbDepartamento.ValueMember = "nDeptId"


        Select Case modoForm

            Case Modo.Editar

                Select Case sNivel
                    Case eNivelOrg.DEPT
                        'Nivel Responsable: Cargamos el combo con su nombre y dejamos Editable
                        Dim dtDep As DataTable = Departamentos.CargarNombrePorPK(idDeptPK)
                        If dtDep.Rows.Count > 0 Then
                            'Relleno combo Departament con el nombre del Departamento 
                            cmbDepartamento.Text = dtDep.Rows(0)("sName")
                        Else
                            cmbDepartamento.Text = GetTextoLang("sMsgTodos")
                        End If

                    Case eNivelOrg.USER
                        'Nivel Empleado: Cargamos el combo con el nombre de su Departamento (Después lo dejamos deshabilitado)
                        Dim dtUser As DataTable = Usuarios.CargarNombreUsuarioPorPK(idUserPK)
                        ' A department id of -1 means the user has none, so the combo shows the
                        ' "all" text. This assumes the user row exists.
                        If dtUser.Rows(0)("nDepartmentIdn") <> -1 Then
                            Dim dtDep2 As DataTable = Departamentos.CargarNombrePorPK(dtUser.Rows(0)("nDepartmentIdn"))
                            'Relleno combo Departament con el nombre del Departamento 
                            cmbDepartamento.Text = dtDep2.Rows(0)("sName")
                        Else
                            cmbDepartamento.Text = GetTextoLang("sMsgTodos")
                        End If

                End Select

            Case Modo.Nuevo

                cmbDepartamento.Text = GetTextoLang("sMsgTodos")


        End Select


    End Sub

    ''' <summary>
    ''' The default -1 means no department filter.
    ''' </summary>
    Private Sub cargarGridUsuarios(Optional ByVal idDept As Integer = -1)
        If (idDept <> -1) Then
            dvUsuarios = Usuarios.CargarNombreUsuariosActivosPorDepart(idDept, nudAnyo.Value).DefaultView
            dgvUsuarios.DataSource = dvUsuarios
        Else
            dvUsuarios = Usuarios.CargarNombreUsuarios(0).DefaultView
            dgvUsuarios.DataSource = dvUsuarios
        End If

        '******************************************************
        Select Case sNivel
            Case eNivelOrg.USER 'Empleado
                Dim dt As DataTable = Usuarios.CargarNombreUsuarioPorPK(idUserPK)
                If dt.Rows.Count > 0 Then
                    'Relleno tbUsuario con su NombreUsuario
                    tbUsuario.Text = dt.Rows(0)("sUserName").ToString
                End If
        End Select

    End Sub

    Private Sub CargarEstiloGridUsuarios()
        dgvUsuarios.EnableHeadersVisualStyles = False
        dgvUsuarios.ColumnHeadersDefaultCellStyle.BackColor = colorCabeceraGrid

        ' The grid needs at least two columns; the first is hidden and the second gets the
        ' translated name header.
        dgvUsuarios.Columns(0).Visible = False

        dgvUsuarios.Columns(1).HeaderText = GetTextoLang("gvcNombre")

    End Sub

    '****************************
    ' Buscar
    '****************************
    Private Sub buscar(ByVal valor As String)
        ' Doubling single quotes keeps the value inside the filter's string literal, e.g. O'Neil
        ' becomes O''Neil; brackets, * and % are bracketed so they match as text, e.g. [ becomes [[].
        ' The surrounding * wildcards match the text anywhere in the name.
        valor = literalLike(valor.Replace("'", "''"))
        dvUsuarios.RowFilter = "sUserName LIKE '*" & valor & "*'"
    End Sub

    Private Function filtradoCorrecto() As Boolean
        'Comprueba que si se filtra por un año, ese tenga calendario creado

        If Not Calendarios.ExisteCalendarioAño(Convert.ToInt32(nudAnyo.Text)) Then
            MessageBox.Show(GetTextoLang("sMsgFalloCal"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False

        Else

            Dim dtCalendarioGeneral As DataTable = Calendarios.cargarCalendarioGeneralPorPK(Convert.ToInt32(nudAnyo.Text))
            ' A calendar row may exist while column 1 is still empty; that case is treated like a
            ' missing calendar.
            If TypeOf (dtCalendarioGeneral.Rows(0)(1)) Is DBNull Then
                'Combo Departamento y nudAnyo sin datos,

                MessageBox.Show(GetTextoLang("sMsgFalloCal"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else


                'Si no hay usuarios seleccionados y no se ha chequeado el calendarioGeneral
                If (dgvUsuarios.Rows.Count = 0) And Not chkCalendarioGeneral.Checked Then
                    MessageBox.Show(GetTextoLang("sMsgNoUsers"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False

                    'Filtrado Correcto
                Else
                    Return True
                End If
            End If
        End If


    End Function

End Class
