''' <summary>
''' Provides the window for adding or editing a department in TB_USER_DEPT, keyed by nDepartmentIdn,
''' and for choosing its head user. The constructors fill in the shared fields (modoForm, TABLA,
''' clavePK, valorPK) before Load reads them. Load fills the control texts and the user combo, and
''' in edit mode it shows the stored row. OK checks the name, saves the row through the inherited
''' record methods, and moves the roles: the old head becomes an employee, and the chosen user joins
''' the department as its head.
''' </summary>
Public Class frmDepartamentoMod
    Inherits Main.frmLinkTableBase

    'Funcion de inicializacion

    Public Sub New(ByVal modo As Integer)
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada InitializeComponent().
        ini(modo)
    End Sub

    Public Sub New(ByVal modo As Integer, ByVal sValorPK As String)
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada InitializeComponent().
        ini(modo)
        ' The key is stored after ini, and cargarComboBox reads it on Load to pick the users
        ' offered.
        valorPK = sValorPK
    End Sub

    ''' <summary>
    ''' Sets the mode and the table and key names that Load and the button handlers use later.
    ''' </summary>
    Private Sub ini(ByVal modo As Integer)
        modoForm = modo
        TABLA = "TB_USER_DEPT"
        clavePK = "nDepartmentIdn"
    End Sub

    Private Sub frmDepartamentoMod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        cargarComboBox()
        ' A mode other than these two leaves the title and fields untouched.
        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion
                Text = LANG.GetTextoLang("titModificarDept") '"Modificar departamento"
                BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing), Nothing)
            Case BDInterfazLink.Modo.Insercion
                Text = LANG.GetTextoLang("titAnyadirDept") '"Nuevo departamento"
        End Select
    End Sub

    Private Sub cargarComboBox()
        Dim dtUsers As DataTable
        If modoForm = BDInterfazLink.Modo.Insercion Then
            dtUsers = Usuarios.CargarComboUsuarios(-1)
        Else
            ' Val reads the leading number, so "12abc" gives 12 and a non-numeric key gives 0.
            dtUsers = Usuarios.CargarComboUsuarios(CInt(Val(valorPK)))
        End If
        cmbResponsableDept.DataSource = dtUsers
        cmbResponsableDept.DisplayMember = "sUserName"
        cmbResponsableDept.ValueMember = "nUserIdn"
        cmbResponsableDept.SelectedIndex = 0
    End Sub

    Private Function validaForm() As Boolean
        If tbNombre.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoVacio"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            ' Edit mode passes the record's own key with the name, and insert mode passes -1, as
            ' cargarComboBox does.
            Dim vPK As String
            If modoForm = BDInterfazLink.Modo.Insercion Then
                vPK = "-1"
            Else
                vPK = tbPK.Text
            End If
            If Departamentos.ExisteDepartamentoPorNombre(tbNombre.Text, vPK) Then
                MessageBox.Show(LANG.GetTextoLang("sMsgDepartamentoRepetido"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Dim idDepartment As Integer
        ' In demo mode the handler returns before validation, so nothing is written.
        If ConfigApp.EsDemo Then
            Dim stMsg As String
            stMsg = "Para guardar departamentos debe crear un usuario."
            stMsg &= "Si tiene cualquier duda puede realizar una consulta a través de la página web www.producto-ejemplo.example"
            MessageBox.Show(stMsg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If validaForm() Then
            Dim idUser As String
            Select Case modoForm
                Case BDInterfazLink.Modo.Edicion
                    ' An empty result means the department had no head. The old head is demoted
                    ' before the new one is promoted, so reselecting the same user still leaves
                    ' them as jefeDept.
                    idUser = Departamentos.ObtenerResposableDepartamento(tbPK.Text)
                    If idUser <> "" Then
                        Usuarios.asignarRolUsuario(CInt(idUser), Aplicacion.roles.empleado)
                    End If
                    ' A value of 0 means no head was chosen, so only the role reset above applies.
                    If cmbResponsableDept.SelectedValue <> 0 Then
                        Usuarios.asignarDepartamentoUsuario(CInt(cmbResponsableDept.SelectedValue), CInt(Val(tbPK.Text)))
                        Usuarios.asignarRolUsuario(CInt(cmbResponsableDept.SelectedValue), Aplicacion.roles.jefeDept)
                    End If
                    Me.ActualizarRegistroPorPK(Nothing)
                    MessageBox.Show(LANG.GetTextoLang("sMsgRegAct"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                Case BDInterfazLink.Modo.Insercion
                    ' The new key is only known after the insert, so it is looked up by name.
                    ' validaForm has already rejected duplicate names, so the lookup finds this
                    ' row.
                    Me.InsertarRegistro(Nothing)
                    idDepartment = CInt(Val(Departamentos.ObtenerPKPorNombre(tbNombre.Text)))
                    If cmbResponsableDept.SelectedValue <> 0 Then
                        Usuarios.asignarDepartamentoUsuario(CInt(cmbResponsableDept.SelectedValue), idDepartment)
                        Usuarios.asignarRolUsuario(CInt(cmbResponsableDept.SelectedValue), Aplicacion.roles.jefeDept)
                    End If
                    MessageBox.Show(LANG.GetTextoLang("sMsgRegAdd"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
            End Select
        End If
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAyuda.Click
        Dim fAyuda As New frmAyuda
        Dim nSeccionAyudaPrevia, nSubSeccionAyudaPrevia As Int32
        nSeccionAyudaPrevia = Aplicacion.seccionAyuda
        nSubSeccionAyudaPrevia = Aplicacion.subSeccionAyuda
        ' Show is non-modal, so the help section values are set only while the help form opens,
        ' and the previous values are restored straight after.
        Aplicacion.seccionAyuda = seccionesAyuda.configuracion
        Aplicacion.subSeccionAyuda = subSeccionesAyuda.configuracion_administracion
        fAyuda.Show()
        Aplicacion.seccionAyuda = nSeccionAyudaPrevia
        Aplicacion.subSeccionAyuda = nSubSeccionAyudaPrevia
    End Sub
End Class
