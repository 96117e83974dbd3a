Public Class frmUsuariosMod

    '************************************************************************************************
    'NOMBRE:  New
    'PARAMS:  modo
    'PROPÓSITO:  El constructor en modo de alta
    'HISTORIA:  20/06/2008
    '************************************************************************************************
    Public Sub New(ByVal modo As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Ini(modo)

    End Sub
    '************************************************************************************************
    'NOMBRE:  New
    'PARAMS:  modo, valorPK
    'PROPÓSITO:  El constructor en modo diferente al de alta
    'HISTORIA:  20/06/2008
    '************************************************************************************************
    Public Sub New(ByVal modo As Integer, ByVal sValorPK As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Ini(modo)

        Me.valorPK = sValorPK

    End Sub
    '************************************************************************************************
    'NOMBRE:  Ini
    'PARAMS:  modo
    'PROPÓSITO:  Inicializar variables comunes a todos los constructores
    'HISTORIA:  20/06/2008
    '************************************************************************************************
    Private Sub Ini(ByVal modo As Integer)

        Me.TABLA = "TB_USER"
        Me.clavePK = "nUserIdn"
        Me.modoForm = modo

    End Sub
    '************************************************************************************************
    'NOMBRE:  frmUsuariosMod_Load
    'PARAMS:  sender, e
    'PROPÓSITO:  Cargar los controles del formulario
    'HISTORIA:  20/06/2008
    '************************************************************************************************
    Private Sub frmUsuariosMod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'cargar ComboBox Departamentos
        cargarComboBox()

        If (Me.modoForm = 2 And ConfigApp.MaxEmpleados <= Usuarios.ObtenerNumeroEmpleados()) Then
            'si se esta creando un empleado y ya se ha llegado al número máximo de empleados en función 
            'del tipo de licencia (configuración), entonces no se puede crear uno más.
            Dim sMsg As String = "Ha llegado al numero máximo de empleados que puede crear. Si necesita dar de alta"
            sMsg &= " más empleados adquiera un plan superior."
            MessageBox.Show(sMsg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        Else
            'Presentar datos de la fila seleccionada del grid o inicializar controles
            Select Case Me.modoForm
                Case BDInterfazLink.Modo.Consulta
                    'Mostrar datos del item seleccionado
                    Call BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing), Nothing)
                    Call BDInterfazLink.ControlesReadOnly(Me, True, Nothing)
                    Me.btGuardar.Enabled = False
                    Me.dtpFechaAlta.Enabled = False
                    Me.dtpFechaBaja.Enabled = False
                    Me.tbSUserId.ReadOnly = True 'el usuario no se puede editar
                    Me.pbAddDept.Enabled = False
                    'Fechas del empleado, como en la edición
                    If Not Me.tbStartDate.Text = "" Then Me.dtpFechaAlta.Value = CDate(Me.tbStartDate.Text)
                    If Not Me.tbEndDate.Text = "" Then Me.dtpFechaBaja.Value = CDate(Me.tbEndDate.Text) : Me.dtpFechaBaja.Checked = True
                    Me.Text = LANG.GetTextoLang("titUsuariosModVista")
                    Me.cargarUserAdmin()
                Case BDInterfazLink.Modo.Edicion
                    'Mostrar datos del item seleccionado
                    Call BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing), Nothing)
                    'Un empleado importado sin fecha de alta la tiene vacía
                    If Not Me.tbStartDate.Text = "" Then Me.dtpFechaAlta.Value = CDate(Me.tbStartDate.Text)
                    'Si la fecha de baja es vacia, entonces no tiene
                    If Not Me.tbEndDate.Text = "" Then
                        Me.dtpFechaBaja.Value = CDate(Me.tbEndDate.Text)
                        Me.dtpFechaBaja.Checked = True 'Mono no marca la casilla al asignar Value
                    End If
                    Me.Text = LANG.GetTextoLang("titUsuariosModEdicion")
                    'Cargar usuario administrador asociado a este usuario
                    Me.cargarUserAdmin()
                Case BDInterfazLink.Modo.Insercion
                    Me.Text = LANG.GetTextoLang("titUsuariosModNuevo")
                    'Valores por defecto 
                    Me.dtpFechaAlta.Value = New Date(Date.Today.Year, 1, 1)
            End Select
            Me.ToolTip1.SetToolTip(Me.pbFecha, LANG.GetTextoLang("sMsgttFecha"))

        End If

    End Sub
    '************************************************************************************************
    'NOMBRE:  cargarUserAdmin
    'PARAMS:  
    'PROPÓSITO:  Cargar el usuario ADMIN asociado al usuario
    'HISTORIA:  24/06/2008
    '************************************************************************************************
    Private Sub cargarUserAdmin()
        Me.tbSUserId.ReadOnly = True
        Me.tbPassword1.ReadOnly = True
        Me.tbPassword2.ReadOnly = True
        Dim dt As DataTable = Admin.CargarUsuarioAdmin(Me.tbPK.Text)
        If dt.Rows.Count = 1 Then
            'Caso de que el usuario tenga asociado un usuario administrador
            Me.tbSUserId.Text = dt.Rows(0).Item(0).ToString()
        Else
            'si no se encuentra, entonces la base de datos esta corrupta y se tendra que generar un nuevo usuario administrador
            Select Case Me.modoForm
                Case BDInterfazLink.Modo.Consulta
                    Exit Sub
                Case Else
                    'Insertar un id por defecto
                    Me.tbSUserId.Text = Microsoft.VisualBasic.Left(Me.tbNombre.Text & " ", InStr(Me.tbNombre.Text & " ", " ") - 1)
                    Me.tbSUserId.ReadOnly = False
                    Me.tbPassword1.ReadOnly = False
                    Me.tbPassword2.ReadOnly = False
            End Select
        End If
    End Sub
    '************************************************************************************************
    'NOMBRE:  tbNombre_Validated
    'PARAMS:  sender, e
    'PROPÓSITO:  En el alta, cuando se modifica el campo del nombre entonces por defecto el usuario es el nombre
    '************************************************************************************************
    Private Sub tbNombre_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNombre.Validated
        If tools.NZ(Me.tbNombre.Text) = "" Or Me.modoForm = BDInterfazLink.Modo.Consulta Then
            Exit Sub
        End If
        If Not Me.tbSUserId.Text = "" Then
            Exit Sub
        End If
        'Insertar un id por defecto
        Me.tbSUserId.Text = Microsoft.VisualBasic.Left(Me.tbNombre.Text & " ", InStr(Me.tbNombre.Text & " ", " ") - 1)
        me.tbPassword1.Text = Me.tbSUserId.Text
        me.tbPassword2.Text = Me.tbSUserId.Text
        Me.tbPassword1.ReadOnly = False
        Me.tbPassword2.ReadOnly = False
    End Sub
    '************************************************************************************************
    'NOMBRE:  cargarComboBox
    'PARAMS:  
    'PROPÓSITO:  Cargar el combo de departamentos
    'HISTORIA:  24/06/2005
    '************************************************************************************************
    Private Sub cargarComboBox()
        Dim dt As DataTable = Departamentos.cargarDeptComboUsuario()
        With Me.cmbDepartamento
            .DataSource = dt
            .DisplayMember = "sDept"
            .ValueMember = "nDeptId"
        End With
    End Sub

    '************************************************************************************************
    'NOMBRE:  cargarValorComboBox
    'PARAMS:  
    'PROPÓSITO:  Guarda el valor del combo
    'HISTORIA:  24/06/2005
    '************************************************************************************************
    Private Sub cargarValorComboBox()
        'comprobar que no se ha seleccionado un alta
        If (Me.modoForm = BDInterfazLink.Modo.Insercion) Then
            Exit Sub
        End If
        'recuperar el valor del registro
        Dim dt As DataTable = Nothing
        dt = Me.ObtenerRegistroPorPK(Nothing)
        'establecer valor en el combo
        Me.cmbDepartamento.SelectedValue = dt.Rows(0).Item("nDepartmentIdn")
    End Sub
    '************************************************************************************************
    'NOMBRE:  validaForm
    'PARAMS:  
    'PROPÓSITO:  Valida los campos del formulario
    'HISTORIA:  24/06/2005
    '************************************************************************************************
    Private Function validaForm() As Boolean

        'validar que el nombre no está vacío
        If Me.tbNombre.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoNombreOblig"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Me.tbSUserId.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoUserIdOblig"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        'comprobar que no hay registros que se llamen igual
        If Not Me.tbSUserId.ReadOnly And Admin.ExisteUsuarioAdminPorNombre(Me.tbSUserId.Text) Then
            MessageBox.Show(LANG.GetTextoLang("sMsgUserIdRepetido"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If


        'en el caso de que el id de usuario sean escritos
        If Not Me.tbPassword1.ReadOnly Then
            'Los passwords escritos tienen que ser iguales
            If Me.tbPassword1.Text = "" Or Me.tbPassword2.Text = "" Or Me.tbPassword1.Text <> Me.tbPassword2.Text Then
                MessageBox.Show(LANG.GetTextoLang("sMsgPasswordConfirm"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        Return True
    End Function
    '************************************************************************************************
    'NOMBRE:  btGuardar_Click
    'PARAMS:  sender, e
    'PROPÓSITO:  Guardar los cambios
    'HISTORIA:  23/06/2008
    '************************************************************************************************
    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click

        If ConfigApp.EsDemo Then
            Dim sMsg As String = "Para crear/modificar empleados debe crear un usuario."
            sMsg &= "Si tiene cualquier duda puede realizar una consulta a través de la página web www.gestion-personal.example"
            MessageBox.Show(sMsg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim lYearStartDate As Integer
        Dim lYearEndDate As Integer
        Dim blCambiodeProrrata As Boolean = False
        Dim blCambiodeBaja As Boolean = False

        If Me.validaForm() Then

            If Me.modoForm = BDInterfazLink.Modo.Edicion Then
                If Not Me.tbStartDate.Text = "" And (Not Me.tbStartDate.Text = Me.dtpFechaAlta.Value.ToString) Then
                    'En este caso la fecha de alta cambió, entonces se tiene que comprobar el calendario asociado al año y recalcular los días libres
                    blCambiodeProrrata = True
                    lYearStartDate = Convert.ToDateTime(Me.tbStartDate.Text).Year 'Metemos el año en el que el usuarios iba a disfrutar las vacaciones.
                End If
                If dtpFechaBaja.Checked And (Not Me.tbEndDate.Text = Me.dtpFechaBaja.Value.ToString) Then
                    blCambiodeBaja = True
                    If Not Me.tbEndDate.Text = "" Then
                        lYearEndDate = Convert.ToDateTime(Me.tbEndDate.Text).Year 'Metemos el año en el que el usuarios iba a disfrutar las vacaciones.
                    Else
                        lYearEndDate = 0
                    End If
                End If
                'Caso especial de que anteriormente se haya puesto una fecha de baja y ahora esta en blanco
                If Not dtpFechaBaja.Checked And Not Me.tbEndDate.Text = "" Then
                    blCambiodeBaja = True
                    lYearEndDate = Convert.ToDateTime(Me.tbEndDate.Text).Year 'Metemos el año en el que el usuarios iba a disfrutar las vacaciones.
                End If

            End If

            'Asignar las fechas
            Me.tbStartDate.Text = Me.dtpFechaAlta.Value
            'Si la fecha esta marcada, entonces es que existe una fecha final
            If Me.dtpFechaBaja.Checked Then
                Me.tbEndDate.Text = Me.dtpFechaBaja.Value
            Else
                Me.tbEndDate.Text = "NULL" 'Si no está relleno entonces no se incluye en el update
            End If

            Select Case Me.modoForm
                Case BDInterfazLink.Modo.Edicion
                    'Comprobar si el nuevo valor del combo coincide con el valor inicial
                    Dim sDeptIdOLD As String = Usuarios.ObtenerDepartamentoUsuario(CInt(Me.tbPK.Text))
                    If Me.cmbDepartamento.SelectedValue <> sDeptIdOLD Then
                        'Mirar si el que se va es el responsable del departamento
                        If Departamentos.ObtenerResposableDepartamento(sDeptIdOLD) = Me.tbPK.Text Then
                            'Poner valor por defecto 0 no vacío
                            Usuarios.asignarRolUsuario(CInt(Me.tbPK.Text), Aplicacion.roles.empleado)
                            Departamentos.asignarResponsableDepartamento(sDeptIdOLD, "0")
                        End If
                    End If
                    Me.ActualizarRegistroPorPK(Nothing)
                    If blCambiodeProrrata Then
                        'Actualizar calendario corriente
                        Calendarios.ActualizarProrrataVacaciones(Me.dtpFechaAlta.Value.Year, CInt(Me.tbPK.Text))
                        'Actualizar prorrata horas del convenio
                        Calendarios.ActualizarProrrataHorasConvenio(Me.dtpFechaAlta.Value.Year, CInt(Me.tbPK.Text))
                        'Actualizar calendario del calendario anterior asociado al año de fecha de entrada igual al año de fecha de inicio.
                        If Not (Me.dtpFechaAlta.Value.Year = lYearStartDate) Then
                            Calendarios.ActualizarProrrataVacaciones(lYearStartDate, CInt(Me.tbPK.Text))
                            Calendarios.ActualizarProrrataHorasConvenio(lYearStartDate, CInt(Me.tbPK.Text))
                        End If
                    End If
                    If blCambiodeBaja Then
                        'Actualizar calendario corriente
                        Calendarios.ActualizarProrrataVacaciones(Me.dtpFechaBaja.Value.Year, CInt(Me.tbPK.Text))
                        'Actualizar prorrata horas del convenio
                        Calendarios.ActualizarProrrataHorasConvenio(Me.dtpFechaBaja.Value.Year, CInt(Me.tbPK.Text))
                        'Actualizar calendario del calendario anterior asociado al año de fecha de entrada igual al año de fecha de inicio.
                        If Not (Me.dtpFechaBaja.Value.Year = lYearEndDate) And Not (lYearEndDate = 0) Then
                            Calendarios.ActualizarProrrataVacaciones(lYearEndDate, CInt(Me.tbPK.Text))
                            Calendarios.ActualizarProrrataHorasConvenio(lYearEndDate, CInt(Me.tbPK.Text))
                        End If
                    End If
                    'Sólo actualizar el usuario administrador si no existe. Para los nuevos usuarios
                    If Not Admin.ExisteUsuarioAdmin(Me.tbPK.Text) Then
                        Admin.AñadirUsuarioAdmin(Me.tbSUserId.Text, Admin.getMD5(Me.tbPassword1.Text), Me.tbPK.Text, Aplicacion.roles.empleado)
                        Idioma.insertarRegistro(Me.tbSUserId.Text, LANG.LangApp)
                    End If

                Case BDInterfazLink.Modo.Insercion
                    Me.InsertarRegistro(Nothing)
                    Admin.AñadirUsuarioAdmin(Me.tbSUserId.Text, Admin.getMD5(Me.tbPassword1.Text), CStr(myADO.DMax("nUserIdn", "tb_user")), Aplicacion.roles.empleado)
                    Idioma.insertarRegistro(Me.tbSUserId.Text, LANG.LangApp)
            End Select
            Me.Close()
        End If
    End Sub
    '************************************************************************************************
    'NOMBRE:  pbAddDept_Click
    'PARAMS:  sender, e
    'PROPÓSITO:  Acceder al mantenimiento de Departamentos
    'HISTORIA:  22/03/2014
    '************************************************************************************************
    Private Sub pbAddDept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAddDept.Click
        'Abrir el mantenimiento de departamentos

        Dim f As New frmDepartamento

        f.ShowDialog()
        'Update del combo
        cargarComboBox()
        'Fijar el valor del combo
        cargarValorComboBox()

    End Sub
    '************************************************************************************************
    'NOMBRE:  btCancelar_Click
    'PARAMS:  sender, e
    'PROPÓSITO:  Cancelar los cambios
    'HISTORIA:  24/06/2008
    '************************************************************************************************
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub


End Class
