<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuariosMod
    Inherits frmLinkTableBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsuariosMod))
        Me.lbNombre = New System.Windows.Forms.Label()
        Me.lbEmail = New System.Windows.Forms.Label()
        Me.btGuardar = New System.Windows.Forms.Button()
        Me.gbInformacionPersonal = New System.Windows.Forms.GroupBox()
        Me.cmbDepartamento = New ctlIng.cmbBD()
        Me.pbAddDept = New System.Windows.Forms.PictureBox()
        Me.lbDepartamento = New System.Windows.Forms.Label()
        Me.tbNUSS = New ctlIng.tbBD()
        Me.tbDNI = New ctlIng.tbBD()
        Me.lbNUSS = New System.Windows.Forms.Label()
        Me.lbDNI = New System.Windows.Forms.Label()
        Me.tbNombre = New ctlIng.tbBD()
        Me.gbContacto = New System.Windows.Forms.GroupBox()
        Me.tbTelefono = New ctlIng.tbBD()
        Me.lbTelefono = New System.Windows.Forms.Label()
        Me.tbEmail = New ctlIng.tbBD()
        Me.gbFecha = New System.Windows.Forms.GroupBox()
        Me.pbFecha = New System.Windows.Forms.PictureBox()
        Me.dtpFechaBaja = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaAlta = New System.Windows.Forms.DateTimePicker()
        Me.lbFechaBaja = New System.Windows.Forms.Label()
        Me.lbFechaAlta = New System.Windows.Forms.Label()
        Me.tbStartDate = New ctlIng.tbBD()
        Me.tbEndDate = New ctlIng.tbBD()
        Me.gbOtraInformacion = New System.Windows.Forms.GroupBox()
        Me.tbObservaciones = New ctlIng.tbBD()
        Me.tbUserId = New ctlIng.tbBD()
        Me.tbPK = New ctlIng.tbBD()
        Me.btCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbSUserId = New System.Windows.Forms.TextBox()
        Me.lbConfirmar = New System.Windows.Forms.Label()
        Me.lbPassword = New System.Windows.Forms.Label()
        Me.lbUsuarioLogin = New System.Windows.Forms.Label()
        Me.tbPassword1 = New System.Windows.Forms.TextBox()
        Me.tbPassword2 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbUsuarios = New System.Windows.Forms.PictureBox()
        Me.gbInformacionPersonal.SuspendLayout()
        CType(Me.pbAddDept, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbContacto.SuspendLayout()
        Me.gbFecha.SuspendLayout()
        CType(Me.pbFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOtraInformacion.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbNombre
        '
        Me.lbNombre.AutoSize = True
        Me.lbNombre.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbNombre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbNombre.Location = New System.Drawing.Point(6, 19)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.Size = New System.Drawing.Size(45, 13)
        Me.lbNombre.TabIndex = 3
        Me.lbNombre.Text = "Nombre"
        '
        'lbEmail
        '
        Me.lbEmail.AutoSize = True
        Me.lbEmail.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbEmail.Location = New System.Drawing.Point(6, 22)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.Size = New System.Drawing.Size(32, 13)
        Me.lbEmail.TabIndex = 4
        Me.lbEmail.Text = "Email"
        '
        'btGuardar
        '
        Me.btGuardar.BackColor = System.Drawing.Color.Green
        Me.btGuardar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btGuardar.ForeColor = System.Drawing.Color.White
        Me.btGuardar.Location = New System.Drawing.Point(523, 405)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(90, 29)
        Me.btGuardar.TabIndex = 12
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = False
        '
        'gbInformacionPersonal
        '
        Me.gbInformacionPersonal.Controls.Add(Me.cmbDepartamento)
        Me.gbInformacionPersonal.Controls.Add(Me.pbAddDept)
        Me.gbInformacionPersonal.Controls.Add(Me.lbDepartamento)
        Me.gbInformacionPersonal.Controls.Add(Me.tbNUSS)
        Me.gbInformacionPersonal.Controls.Add(Me.tbDNI)
        Me.gbInformacionPersonal.Controls.Add(Me.lbNUSS)
        Me.gbInformacionPersonal.Controls.Add(Me.lbDNI)
        Me.gbInformacionPersonal.Controls.Add(Me.lbNombre)
        Me.gbInformacionPersonal.Controls.Add(Me.tbNombre)
        Me.gbInformacionPersonal.Location = New System.Drawing.Point(12, 12)
        Me.gbInformacionPersonal.Name = "gbInformacionPersonal"
        Me.gbInformacionPersonal.Size = New System.Drawing.Size(330, 100)
        Me.gbInformacionPersonal.TabIndex = 16
        Me.gbInformacionPersonal.TabStop = False
        Me.gbInformacionPersonal.Text = "Información Personal"
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.BDCampo = "nDepartmentIdn"
        Me.cmbDepartamento.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.cmbDepartamento.BDValue = Nothing
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(100, 71)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(184, 21)
        Me.cmbDepartamento.TabIndex = 3
        '
        'pbAddDept
        '
        Me.pbAddDept.Image = My.Resources.Resources.add
        Me.pbAddDept.Location = New System.Drawing.Point(299, 76)
        Me.pbAddDept.Name = "pbAddDept"
        Me.pbAddDept.Size = New System.Drawing.Size(16, 16)
        Me.pbAddDept.TabIndex = 10
        Me.pbAddDept.TabStop = False
        '
        'lbDepartamento
        '
        Me.lbDepartamento.AutoSize = True
        Me.lbDepartamento.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbDepartamento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbDepartamento.Location = New System.Drawing.Point(6, 74)
        Me.lbDepartamento.Name = "lbDepartamento"
        Me.lbDepartamento.Size = New System.Drawing.Size(75, 13)
        Me.lbDepartamento.TabIndex = 8
        Me.lbDepartamento.Text = "Departamento"
        '
        'tbNUSS
        '
        Me.tbNUSS.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbNUSS.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbNUSS.BDAllowNull = True
        Me.tbNUSS.BDAutonumeric = False
        Me.tbNUSS.BDCampo = "nuss"
        Me.tbNUSS.BDDefaultValue = "0"
        Me.tbNUSS.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbNUSS.BDValidated = True
        Me.tbNUSS.BDValorModificado = False
        Me.tbNUSS.BDValue = Nothing
        Me.tbNUSS.Location = New System.Drawing.Point(227, 43)
        Me.tbNUSS.Name = "tbNUSS"
        Me.tbNUSS.Size = New System.Drawing.Size(88, 20)
        Me.tbNUSS.TabIndex = 2
        Me.tbNUSS.ValueFiltroBD = Nothing
        '
        'tbDNI
        '
        Me.tbDNI.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbDNI.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbDNI.BDAllowNull = True
        Me.tbDNI.BDAutonumeric = False
        Me.tbDNI.BDCampo = "dni"
        Me.tbDNI.BDDefaultValue = "0"
        Me.tbDNI.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbDNI.BDValidated = True
        Me.tbDNI.BDValorModificado = False
        Me.tbDNI.BDValue = Nothing
        Me.tbDNI.Location = New System.Drawing.Point(100, 43)
        Me.tbDNI.Name = "tbDNI"
        Me.tbDNI.Size = New System.Drawing.Size(77, 20)
        Me.tbDNI.TabIndex = 1
        Me.tbDNI.ValueFiltroBD = Nothing
        '
        'lbNUSS
        '
        Me.lbNUSS.AutoSize = True
        Me.lbNUSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNUSS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbNUSS.Location = New System.Drawing.Point(183, 46)
        Me.lbNUSS.Name = "lbNUSS"
        Me.lbNUSS.Size = New System.Drawing.Size(41, 13)
        Me.lbNUSS.TabIndex = 5
        Me.lbNUSS.Text = "NUSS"
        '
        'lbDNI
        '
        Me.lbDNI.AutoSize = True
        Me.lbDNI.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbDNI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbDNI.Location = New System.Drawing.Point(6, 46)
        Me.lbDNI.Name = "lbDNI"
        Me.lbDNI.Size = New System.Drawing.Size(24, 13)
        Me.lbDNI.TabIndex = 4
        Me.lbDNI.Text = "DNI"
        '
        'tbNombre
        '
        Me.tbNombre.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbNombre.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbNombre.BDAllowNull = False
        Me.tbNombre.BDAutonumeric = False
        Me.tbNombre.BDCampo = "sUserName"
        Me.tbNombre.BDDefaultValue = Nothing
        Me.tbNombre.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbNombre.BDValidated = True
        Me.tbNombre.BDValorModificado = False
        Me.tbNombre.BDValue = Nothing
        Me.tbNombre.Location = New System.Drawing.Point(100, 16)
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(215, 20)
        Me.tbNombre.TabIndex = 0
        Me.tbNombre.ValueFiltroBD = Nothing
        '
        'gbContacto
        '
        Me.gbContacto.Controls.Add(Me.tbTelefono)
        Me.gbContacto.Controls.Add(Me.lbTelefono)
        Me.gbContacto.Controls.Add(Me.tbEmail)
        Me.gbContacto.Controls.Add(Me.lbEmail)
        Me.gbContacto.Location = New System.Drawing.Point(375, 12)
        Me.gbContacto.Name = "gbContacto"
        Me.gbContacto.Size = New System.Drawing.Size(330, 100)
        Me.gbContacto.TabIndex = 18
        Me.gbContacto.TabStop = False
        Me.gbContacto.Text = "Contacto"
        '
        'tbTelefono
        '
        Me.tbTelefono.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTelefono.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTelefono.BDAllowNull = False
        Me.tbTelefono.BDAutonumeric = False
        Me.tbTelefono.BDCampo = "sTelNumber"
        Me.tbTelefono.BDDefaultValue = Nothing
        Me.tbTelefono.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTelefono.BDValidated = True
        Me.tbTelefono.BDValorModificado = False
        Me.tbTelefono.BDValue = Nothing
        Me.tbTelefono.Location = New System.Drawing.Point(100, 48)
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.Size = New System.Drawing.Size(215, 20)
        Me.tbTelefono.TabIndex = 8
        Me.tbTelefono.ValueFiltroBD = Nothing
        '
        'lbTelefono
        '
        Me.lbTelefono.AutoSize = True
        Me.lbTelefono.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbTelefono.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbTelefono.Location = New System.Drawing.Point(6, 51)
        Me.lbTelefono.Name = "lbTelefono"
        Me.lbTelefono.Size = New System.Drawing.Size(47, 13)
        Me.lbTelefono.TabIndex = 5
        Me.lbTelefono.Text = "Teléfono"
        '
        'tbEmail
        '
        Me.tbEmail.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbEmail.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbEmail.BDAllowNull = False
        Me.tbEmail.BDAutonumeric = False
        Me.tbEmail.BDCampo = "sEmail"
        Me.tbEmail.BDDefaultValue = Nothing
        Me.tbEmail.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbEmail.BDValidated = True
        Me.tbEmail.BDValorModificado = False
        Me.tbEmail.BDValue = Nothing
        Me.tbEmail.Location = New System.Drawing.Point(100, 19)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(215, 20)
        Me.tbEmail.TabIndex = 7
        Me.tbEmail.ValueFiltroBD = Nothing
        '
        'gbFecha
        '
        Me.gbFecha.Controls.Add(Me.pbFecha)
        Me.gbFecha.Controls.Add(Me.dtpFechaBaja)
        Me.gbFecha.Controls.Add(Me.dtpFechaAlta)
        Me.gbFecha.Controls.Add(Me.lbFechaBaja)
        Me.gbFecha.Controls.Add(Me.lbFechaAlta)
        Me.gbFecha.Controls.Add(Me.tbStartDate)
        Me.gbFecha.Controls.Add(Me.tbEndDate)
        Me.gbFecha.Location = New System.Drawing.Point(375, 126)
        Me.gbFecha.Name = "gbFecha"
        Me.gbFecha.Size = New System.Drawing.Size(330, 104)
        Me.gbFecha.TabIndex = 19
        Me.gbFecha.TabStop = False
        Me.gbFecha.Text = "Fecha"
        '
        'pbFecha
        '
        Me.pbFecha.Image = My.Resources.Resources.help_16x16
        Me.pbFecha.Location = New System.Drawing.Point(47, 0)
        Me.pbFecha.Name = "pbFecha"
        Me.pbFecha.Size = New System.Drawing.Size(16, 16)
        Me.pbFecha.TabIndex = 13
        Me.pbFecha.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbFecha, "pepito")
        '
        'dtpFechaBaja
        '
        Me.dtpFechaBaja.Checked = False
        Me.dtpFechaBaja.Location = New System.Drawing.Point(100, 51)
        Me.dtpFechaBaja.Name = "dtpFechaBaja"
        Me.dtpFechaBaja.ShowCheckBox = True
        Me.dtpFechaBaja.Size = New System.Drawing.Size(215, 20)
        Me.dtpFechaBaja.TabIndex = 10
        Me.dtpFechaBaja.TabStop = False
        '
        'dtpFechaAlta
        '
        Me.dtpFechaAlta.Location = New System.Drawing.Point(100, 22)
        Me.dtpFechaAlta.Name = "dtpFechaAlta"
        Me.dtpFechaAlta.Size = New System.Drawing.Size(215, 20)
        Me.dtpFechaAlta.TabIndex = 9
        '
        'lbFechaBaja
        '
        Me.lbFechaBaja.AutoSize = True
        Me.lbFechaBaja.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbFechaBaja.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbFechaBaja.Location = New System.Drawing.Point(6, 55)
        Me.lbFechaBaja.Name = "lbFechaBaja"
        Me.lbFechaBaja.Size = New System.Drawing.Size(55, 13)
        Me.lbFechaBaja.TabIndex = 8
        Me.lbFechaBaja.Text = "Fecha Baja"
        '
        'lbFechaAlta
        '
        Me.lbFechaAlta.AutoSize = True
        Me.lbFechaAlta.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbFechaAlta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbFechaAlta.Location = New System.Drawing.Point(6, 26)
        Me.lbFechaAlta.Name = "lbFechaAlta"
        Me.lbFechaAlta.Size = New System.Drawing.Size(55, 13)
        Me.lbFechaAlta.TabIndex = 7
        Me.lbFechaAlta.Text = "Fecha Alta"
        '
        'tbStartDate
        '
        Me.tbStartDate.BackColor = System.Drawing.Color.Black
        Me.tbStartDate.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbStartDate.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbStartDate.BDAllowNull = False
        Me.tbStartDate.BDAutonumeric = False
        Me.tbStartDate.BDCampo = "nStartDate"
        Me.tbStartDate.BDDefaultValue = "NULL"
        Me.tbStartDate.BDTipo = ctlIng.All.tBDTipo.tBNumero
        Me.tbStartDate.BDValidated = True
        Me.tbStartDate.BDValorModificado = False
        Me.tbStartDate.BDValue = "0"
        Me.tbStartDate.ForeColor = System.Drawing.Color.White
        Me.tbStartDate.Location = New System.Drawing.Point(99, 0)
        Me.tbStartDate.Name = "tbStartDate"
        Me.tbStartDate.Size = New System.Drawing.Size(46, 20)
        Me.tbStartDate.TabIndex = 11
        Me.tbStartDate.ValueFiltroBD = Nothing
        Me.tbStartDate.Visible = False
        '
        'tbEndDate
        '
        Me.tbEndDate.BackColor = System.Drawing.Color.Black
        Me.tbEndDate.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbEndDate.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbEndDate.BDAllowNull = True
        Me.tbEndDate.BDAutonumeric = False
        Me.tbEndDate.BDCampo = "nEndDate"
        Me.tbEndDate.BDDefaultValue = "NULL"
        Me.tbEndDate.BDTipo = ctlIng.All.tBDTipo.tBNumero
        Me.tbEndDate.BDValidated = True
        Me.tbEndDate.BDValorModificado = False
        Me.tbEndDate.BDValue = "0"
        Me.tbEndDate.ForeColor = System.Drawing.Color.White
        Me.tbEndDate.Location = New System.Drawing.Point(99, 70)
        Me.tbEndDate.Name = "tbEndDate"
        Me.tbEndDate.Size = New System.Drawing.Size(46, 20)
        Me.tbEndDate.TabIndex = 12
        Me.tbEndDate.ValueFiltroBD = Nothing
        Me.tbEndDate.Visible = False
        '
        'gbOtraInformacion
        '
        Me.gbOtraInformacion.Controls.Add(Me.tbObservaciones)
        Me.gbOtraInformacion.Location = New System.Drawing.Point(12, 250)
        Me.gbOtraInformacion.Name = "gbOtraInformacion"
        Me.gbOtraInformacion.Size = New System.Drawing.Size(693, 128)
        Me.gbOtraInformacion.TabIndex = 20
        Me.gbOtraInformacion.TabStop = False
        Me.gbOtraInformacion.Text = "Observaciones"
        '
        'tbObservaciones
        '
        Me.tbObservaciones.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbObservaciones.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbObservaciones.BDAllowNull = False
        Me.tbObservaciones.BDAutonumeric = False
        Me.tbObservaciones.BDCampo = "observaciones"
        Me.tbObservaciones.BDDefaultValue = Nothing
        Me.tbObservaciones.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbObservaciones.BDValidated = True
        Me.tbObservaciones.BDValorModificado = True
        Me.tbObservaciones.BDValue = Nothing
        Me.tbObservaciones.Location = New System.Drawing.Point(6, 19)
        Me.tbObservaciones.Multiline = True
        Me.tbObservaciones.Name = "tbObservaciones"
        Me.tbObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbObservaciones.Size = New System.Drawing.Size(676, 99)
        Me.tbObservaciones.TabIndex = 11
        Me.tbObservaciones.ValueFiltroBD = Nothing
        '
        'tbUserId
        '
        Me.tbUserId.BackColor = System.Drawing.Color.Black
        Me.tbUserId.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbUserId.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbUserId.BDAllowNull = False
        Me.tbUserId.BDAutonumeric = False
        Me.tbUserId.BDCampo = "sUserID"
        Me.tbUserId.BDDefaultValue = Nothing
        Me.tbUserId.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbUserId.BDValidated = True
        Me.tbUserId.BDValorModificado = False
        Me.tbUserId.BDValue = Nothing
        Me.tbUserId.ForeColor = System.Drawing.Color.White
        Me.tbUserId.Location = New System.Drawing.Point(15, 408)
        Me.tbUserId.Name = "tbUserId"
        Me.tbUserId.Size = New System.Drawing.Size(16, 20)
        Me.tbUserId.TabIndex = 8
        Me.tbUserId.ValueFiltroBD = Nothing
        Me.tbUserId.Visible = False
        '
        'tbPK
        '
        Me.tbPK.BackColor = System.Drawing.Color.Black
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = True
        Me.tbPK.BDCampo = "nUserIdn"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.tPrimaryKey
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = False
        Me.tbPK.BDValue = Nothing
        Me.tbPK.ForeColor = System.Drawing.Color.White
        Me.tbPK.Location = New System.Drawing.Point(31, 408)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.ReadOnly = True
        Me.tbPK.Size = New System.Drawing.Size(16, 20)
        Me.tbPK.TabIndex = 0
        Me.tbPK.TabStop = False
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'btCancelar
        '
        Me.btCancelar.BackColor = System.Drawing.Color.Red
        Me.btCancelar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btCancelar.ForeColor = System.Drawing.Color.White
        Me.btCancelar.Location = New System.Drawing.Point(632, 405)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(77, 29)
        Me.btCancelar.TabIndex = 13
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pbUsuarios)
        Me.GroupBox1.Controls.Add(Me.tbSUserId)
        Me.GroupBox1.Controls.Add(Me.lbConfirmar)
        Me.GroupBox1.Controls.Add(Me.lbPassword)
        Me.GroupBox1.Controls.Add(Me.lbUsuarioLogin)
        Me.GroupBox1.Controls.Add(Me.tbPassword1)
        Me.GroupBox1.Controls.Add(Me.tbPassword2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 126)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 104)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Login"
        '
        'tbSUserId
        '
        Me.tbSUserId.Location = New System.Drawing.Point(99, 19)
        Me.tbSUserId.Name = "tbSUserId"
        Me.tbSUserId.Size = New System.Drawing.Size(216, 20)
        Me.tbSUserId.TabIndex = 4
        '
        'lbConfirmar
        '
        Me.lbConfirmar.AutoSize = True
        Me.lbConfirmar.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbConfirmar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbConfirmar.Location = New System.Drawing.Point(7, 78)
        Me.lbConfirmar.Name = "lbConfirmar"
        Me.lbConfirmar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbConfirmar.Size = New System.Drawing.Size(53, 13)
        Me.lbConfirmar.TabIndex = 9
        Me.lbConfirmar.Text = "Confirmar"
        Me.lbConfirmar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbPassword.Location = New System.Drawing.Point(7, 52)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPassword.Size = New System.Drawing.Size(59, 13)
        Me.lbPassword.TabIndex = 8
        Me.lbPassword.Text = "Contraseña"
        Me.lbPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbUsuarioLogin
        '
        Me.lbUsuarioLogin.AutoSize = True
        Me.lbUsuarioLogin.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbUsuarioLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbUsuarioLogin.Location = New System.Drawing.Point(6, 23)
        Me.lbUsuarioLogin.Name = "lbUsuarioLogin"
        Me.lbUsuarioLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbUsuarioLogin.Size = New System.Drawing.Size(42, 13)
        Me.lbUsuarioLogin.TabIndex = 7
        Me.lbUsuarioLogin.Text = "Usuario"
        Me.lbUsuarioLogin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbPassword1
        '
        Me.tbPassword1.Location = New System.Drawing.Point(99, 49)
        Me.tbPassword1.Name = "tbPassword1"
        Me.tbPassword1.ReadOnly = True
        Me.tbPassword1.Size = New System.Drawing.Size(216, 20)
        Me.tbPassword1.TabIndex = 5
        Me.tbPassword1.UseSystemPasswordChar = True
        '
        'tbPassword2
        '
        Me.tbPassword2.Location = New System.Drawing.Point(99, 75)
        Me.tbPassword2.Name = "tbPassword2"
        Me.tbPassword2.ReadOnly = True
        Me.tbPassword2.Size = New System.Drawing.Size(216, 20)
        Me.tbPassword2.TabIndex = 6
        Me.tbPassword2.UseSystemPasswordChar = True
        '
        'pbUsuarios
        '
        Me.pbUsuarios.Image = My.Resources.Resources.help_16x16
        Me.pbUsuarios.Location = New System.Drawing.Point(44, 0)
        Me.pbUsuarios.Name = "pbUsuarios"
        Me.pbUsuarios.Size = New System.Drawing.Size(16, 16)
        Me.pbUsuarios.TabIndex = 14
        Me.pbUsuarios.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbUsuarios, resources.GetString("pbUsuarios.ToolTip"))
        '
        'frmUsuariosMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(726, 441)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.gbOtraInformacion)
        Me.Controls.Add(Me.gbFecha)
        Me.Controls.Add(Me.tbUserId)
        Me.Controls.Add(Me.gbContacto)
        Me.Controls.Add(Me.gbInformacionPersonal)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.btGuardar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsuariosMod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmUsuariosMod"
        Me.gbInformacionPersonal.ResumeLayout(False)
        Me.gbInformacionPersonal.PerformLayout()
        CType(Me.pbAddDept, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbContacto.ResumeLayout(False)
        Me.gbContacto.PerformLayout()
        Me.gbFecha.ResumeLayout(False)
        Me.gbFecha.PerformLayout()
        CType(Me.pbFecha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOtraInformacion.ResumeLayout(False)
        Me.gbOtraInformacion.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents tbNombre As ctlIng.tbBD
    Friend WithEvents tbEmail As ctlIng.tbBD
    Friend WithEvents lbNombre As System.Windows.Forms.Label
    Friend WithEvents lbEmail As System.Windows.Forms.Label
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents tbUserId As ctlIng.tbBD
    Friend WithEvents tbStartDate As ctlIng.tbBD
    Friend WithEvents tbEndDate As ctlIng.tbBD
    Friend WithEvents gbInformacionPersonal As System.Windows.Forms.GroupBox
    Friend WithEvents tbNUSS As ctlIng.tbBD
    Friend WithEvents tbDNI As ctlIng.tbBD
    Friend WithEvents lbNUSS As System.Windows.Forms.Label
    Friend WithEvents lbDNI As System.Windows.Forms.Label
    Friend WithEvents pbAddDept As System.Windows.Forms.PictureBox
    Friend WithEvents lbDepartamento As System.Windows.Forms.Label
    Friend WithEvents gbContacto As System.Windows.Forms.GroupBox
    Friend WithEvents tbTelefono As ctlIng.tbBD
    Friend WithEvents lbTelefono As System.Windows.Forms.Label
    Friend WithEvents gbFecha As System.Windows.Forms.GroupBox
    Friend WithEvents lbFechaBaja As System.Windows.Forms.Label
    Friend WithEvents lbFechaAlta As System.Windows.Forms.Label
    Friend WithEvents gbOtraInformacion As System.Windows.Forms.GroupBox
    Friend WithEvents tbObservaciones As ctlIng.tbBD
    Friend WithEvents cmbDepartamento As ctlIng.cmbBD
    Friend WithEvents dtpFechaBaja As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaAlta As System.Windows.Forms.DateTimePicker
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents tbPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents lbConfirmar As System.Windows.Forms.Label
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents lbUsuarioLogin As System.Windows.Forms.Label
    Friend WithEvents tbSUserId As System.Windows.Forms.TextBox
    Friend WithEvents pbFecha As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pbUsuarios As System.Windows.Forms.PictureBox
End Class
