Imports ctlIng

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
    Inherits Main.frmLinkTableBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracion))
        Me.tbcConfig = New System.Windows.Forms.TabControl
        Me.tbpGeneral = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nudAñoDefault = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbIdioma = New System.Windows.Forms.GroupBox
        Me.btAplicar = New System.Windows.Forms.Button
        Me.lbIdioma = New System.Windows.Forms.Label
        Me.cmbIdioma = New System.Windows.Forms.ComboBox
        Me.tbpCuentasAdmin = New System.Windows.Forms.TabPage
        Me.btBorrar = New System.Windows.Forms.Button
        Me.btModificar = New System.Windows.Forms.Button
        Me.btAnyadir = New System.Windows.Forms.Button
        Me.dgvAdmin = New System.Windows.Forms.DataGridView
        Me.tbpCorreo = New System.Windows.Forms.TabPage
        Me.btGuardar = New System.Windows.Forms.Button
        Me.gbVerificar = New System.Windows.Forms.GroupBox
        Me.btVerificar = New System.Windows.Forms.Button
        Me.lbDestinatario = New System.Windows.Forms.Label
        Me.tbDestinatario = New System.Windows.Forms.TextBox
        Me.tbPK = New ctlIng.tbBD
        Me.gbDatosMail = New System.Windows.Forms.GroupBox
        Me.lbEjemploMail = New System.Windows.Forms.Label
        Me.lbEjemploUsuario = New System.Windows.Forms.Label
        Me.lbEjemploSmtp = New System.Windows.Forms.Label
        Me.tbPassword2 = New ctlIng.tbBD
        Me.tbPassword = New ctlIng.tbBD
        Me.tbEmail = New ctlIng.tbBD
        Me.tbUsuario = New ctlIng.tbBD
        Me.tbServidor = New ctlIng.tbBD
        Me.lbPassword2 = New System.Windows.Forms.Label
        Me.lbPassword = New System.Windows.Forms.Label
        Me.lbEmail = New System.Windows.Forms.Label
        Me.lbUsuario = New System.Windows.Forms.Label
        Me.lbServidor = New System.Windows.Forms.Label
        Me.chkAbrirCalendario = New System.Windows.Forms.CheckBox
        Me.chkOmitirAvisoNuevaVersion = New System.Windows.Forms.CheckBox
        Me.chkAbrirMaximada = New System.Windows.Forms.CheckBox
        Me.tbcConfig.SuspendLayout()
        Me.tbpGeneral.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudAñoDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbIdioma.SuspendLayout()
        Me.tbpCuentasAdmin.SuspendLayout()
        CType(Me.dgvAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpCorreo.SuspendLayout()
        Me.gbVerificar.SuspendLayout()
        Me.gbDatosMail.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcConfig
        '
        Me.tbcConfig.Controls.Add(Me.tbpGeneral)
        Me.tbcConfig.Controls.Add(Me.tbpCuentasAdmin)
        Me.tbcConfig.Controls.Add(Me.tbpCorreo)
        Me.tbcConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcConfig.Location = New System.Drawing.Point(0, 0)
        Me.tbcConfig.Name = "tbcConfig"
        Me.tbcConfig.SelectedIndex = 0
        Me.tbcConfig.Size = New System.Drawing.Size(452, 379)
        Me.tbcConfig.TabIndex = 0
        '
        'tbpGeneral
        '
        Me.tbpGeneral.BackColor = System.Drawing.Color.White
        Me.tbpGeneral.Controls.Add(Me.chkAbrirMaximada)
        Me.tbpGeneral.Controls.Add(Me.chkOmitirAvisoNuevaVersion)
        Me.tbpGeneral.Controls.Add(Me.GroupBox1)
        Me.tbpGeneral.Controls.Add(Me.gbIdioma)
        Me.tbpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tbpGeneral.Name = "tbpGeneral"
        Me.tbpGeneral.Size = New System.Drawing.Size(444, 353)
        Me.tbpGeneral.TabIndex = 3
        Me.tbpGeneral.Text = "General"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkAbrirCalendario)
        Me.GroupBox1.Controls.Add(Me.nudAñoDefault)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(406, 85)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Calendario"
        '
        'nudAñoDefault
        '
        Me.nudAñoDefault.Location = New System.Drawing.Point(117, 23)
        Me.nudAñoDefault.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudAñoDefault.Name = "nudAñoDefault"
        Me.nudAñoDefault.Size = New System.Drawing.Size(67, 20)
        Me.nudAñoDefault.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(20, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Año por defecto"
        '
        'gbIdioma
        '
        Me.gbIdioma.Controls.Add(Me.btAplicar)
        Me.gbIdioma.Controls.Add(Me.lbIdioma)
        Me.gbIdioma.Controls.Add(Me.cmbIdioma)
        Me.gbIdioma.Location = New System.Drawing.Point(17, 227)
        Me.gbIdioma.Name = "gbIdioma"
        Me.gbIdioma.Size = New System.Drawing.Size(406, 57)
        Me.gbIdioma.TabIndex = 0
        Me.gbIdioma.TabStop = False
        Me.gbIdioma.Text = "Idioma"
        Me.gbIdioma.Visible = False
        '
        'btAplicar
        '
        Me.btAplicar.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.btAplicar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAplicar.Location = New System.Drawing.Point(300, 18)
        Me.btAplicar.Name = "btAplicar"
        Me.btAplicar.Size = New System.Drawing.Size(75, 23)
        Me.btAplicar.TabIndex = 2
        Me.btAplicar.Text = "Aplicar"
        Me.btAplicar.UseVisualStyleBackColor = True
        '
        'lbIdioma
        '
        Me.lbIdioma.AutoSize = True
        Me.lbIdioma.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbIdioma.Location = New System.Drawing.Point(29, 23)
        Me.lbIdioma.Name = "lbIdioma"
        Me.lbIdioma.Size = New System.Drawing.Size(39, 13)
        Me.lbIdioma.TabIndex = 1
        Me.lbIdioma.Text = "Idioma"
        '
        'cmbIdioma
        '
        Me.cmbIdioma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIdioma.FormattingEnabled = True
        Me.cmbIdioma.Items.AddRange(New Object() {"Català", "English", "Español"})
        Me.cmbIdioma.Location = New System.Drawing.Point(126, 20)
        Me.cmbIdioma.Name = "cmbIdioma"
        Me.cmbIdioma.Size = New System.Drawing.Size(121, 21)
        Me.cmbIdioma.TabIndex = 0
        '
        'tbpCuentasAdmin
        '
        Me.tbpCuentasAdmin.BackColor = System.Drawing.Color.White
        Me.tbpCuentasAdmin.Controls.Add(Me.btBorrar)
        Me.tbpCuentasAdmin.Controls.Add(Me.btModificar)
        Me.tbpCuentasAdmin.Controls.Add(Me.btAnyadir)
        Me.tbpCuentasAdmin.Controls.Add(Me.dgvAdmin)
        Me.tbpCuentasAdmin.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.tbpCuentasAdmin.Location = New System.Drawing.Point(4, 22)
        Me.tbpCuentasAdmin.Name = "tbpCuentasAdmin"
        Me.tbpCuentasAdmin.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpCuentasAdmin.Size = New System.Drawing.Size(444, 353)
        Me.tbpCuentasAdmin.TabIndex = 1
        Me.tbpCuentasAdmin.Text = "Cuentas de administración"
        '
        'btBorrar
        '
        Me.btBorrar.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btBorrar.ForeColor = System.Drawing.Color.Red
        Me.btBorrar.Location = New System.Drawing.Point(270, 98)
        Me.btBorrar.Name = "btBorrar"
        Me.btBorrar.Size = New System.Drawing.Size(158, 28)
        Me.btBorrar.TabIndex = 5
        Me.btBorrar.Text = "Borrar"
        Me.btBorrar.UseVisualStyleBackColor = True
        '
        'btModificar
        '
        Me.btModificar.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btModificar.ForeColor = System.Drawing.Color.Navy
        Me.btModificar.Location = New System.Drawing.Point(270, 64)
        Me.btModificar.Name = "btModificar"
        Me.btModificar.Size = New System.Drawing.Size(158, 28)
        Me.btModificar.TabIndex = 3
        Me.btModificar.Text = "Modificar "
        Me.btModificar.UseVisualStyleBackColor = True
        '
        'btAnyadir
        '
        Me.btAnyadir.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btAnyadir.ForeColor = System.Drawing.Color.Green
        Me.btAnyadir.Location = New System.Drawing.Point(270, 30)
        Me.btAnyadir.Name = "btAnyadir"
        Me.btAnyadir.Size = New System.Drawing.Size(158, 28)
        Me.btAnyadir.TabIndex = 2
        Me.btAnyadir.Text = "Añadir"
        Me.btAnyadir.UseVisualStyleBackColor = True
        '
        'dgvAdmin
        '
        Me.dgvAdmin.AllowUserToAddRows = False
        Me.dgvAdmin.AllowUserToDeleteRows = False
        Me.dgvAdmin.AllowUserToResizeColumns = False
        Me.dgvAdmin.AllowUserToResizeRows = False
        Me.dgvAdmin.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAdmin.BackgroundColor = System.Drawing.Color.White
        Me.dgvAdmin.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvAdmin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAdmin.Location = New System.Drawing.Point(8, 12)
        Me.dgvAdmin.MultiSelect = False
        Me.dgvAdmin.Name = "dgvAdmin"
        Me.dgvAdmin.ReadOnly = True
        Me.dgvAdmin.RowHeadersVisible = False
        Me.dgvAdmin.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAdmin.Size = New System.Drawing.Size(241, 274)
        Me.dgvAdmin.TabIndex = 1
        '
        'tbpCorreo
        '
        Me.tbpCorreo.BackColor = System.Drawing.Color.White
        Me.tbpCorreo.Controls.Add(Me.btGuardar)
        Me.tbpCorreo.Controls.Add(Me.gbVerificar)
        Me.tbpCorreo.Controls.Add(Me.tbPK)
        Me.tbpCorreo.Controls.Add(Me.gbDatosMail)
        Me.tbpCorreo.Location = New System.Drawing.Point(4, 22)
        Me.tbpCorreo.Name = "tbpCorreo"
        Me.tbpCorreo.Size = New System.Drawing.Size(444, 353)
        Me.tbpCorreo.TabIndex = 2
        Me.tbpCorreo.Text = "Correo"
        '
        'btGuardar
        '
        Me.btGuardar.BackColor = System.Drawing.Color.Green
        Me.btGuardar.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.btGuardar.ForeColor = System.Drawing.Color.White
        Me.btGuardar.Location = New System.Drawing.Point(346, 313)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(86, 32)
        Me.btGuardar.TabIndex = 6
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = False
        '
        'gbVerificar
        '
        Me.gbVerificar.Controls.Add(Me.btVerificar)
        Me.gbVerificar.Controls.Add(Me.lbDestinatario)
        Me.gbVerificar.Controls.Add(Me.tbDestinatario)
        Me.gbVerificar.Location = New System.Drawing.Point(8, 246)
        Me.gbVerificar.Name = "gbVerificar"
        Me.gbVerificar.Size = New System.Drawing.Size(424, 57)
        Me.gbVerificar.TabIndex = 5
        Me.gbVerificar.TabStop = False
        Me.gbVerificar.Text = "Verificación del correo"
        '
        'btVerificar
        '
        Me.btVerificar.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.btVerificar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btVerificar.Location = New System.Drawing.Point(316, 19)
        Me.btVerificar.Name = "btVerificar"
        Me.btVerificar.Size = New System.Drawing.Size(75, 23)
        Me.btVerificar.TabIndex = 2
        Me.btVerificar.Text = "Verificar"
        Me.btVerificar.UseVisualStyleBackColor = True
        '
        'lbDestinatario
        '
        Me.lbDestinatario.AutoSize = True
        Me.lbDestinatario.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbDestinatario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbDestinatario.Location = New System.Drawing.Point(25, 25)
        Me.lbDestinatario.Name = "lbDestinatario"
        Me.lbDestinatario.Size = New System.Drawing.Size(63, 13)
        Me.lbDestinatario.TabIndex = 1
        Me.lbDestinatario.Text = "Destinatario"
        '
        'tbDestinatario
        '
        Me.tbDestinatario.Location = New System.Drawing.Point(92, 22)
        Me.tbDestinatario.Name = "tbDestinatario"
        Me.tbDestinatario.Size = New System.Drawing.Size(208, 20)
        Me.tbDestinatario.TabIndex = 0
        '
        'tbPK
        '
        Me.tbPK.BackColor = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = False
        Me.tbPK.BDCampo = "id"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.tBNumero
        Me.tbPK.BDValidated = False
        Me.tbPK.BDValorModificado = True
        Me.tbPK.BDValue = Nothing
        Me.tbPK.ForeColor = System.Drawing.Color.White
        Me.tbPK.Location = New System.Drawing.Point(398, 17)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.Size = New System.Drawing.Size(38, 20)
        Me.tbPK.TabIndex = 4
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'gbDatosMail
        '
        Me.gbDatosMail.Controls.Add(Me.lbEjemploMail)
        Me.gbDatosMail.Controls.Add(Me.lbEjemploUsuario)
        Me.gbDatosMail.Controls.Add(Me.lbEjemploSmtp)
        Me.gbDatosMail.Controls.Add(Me.tbPassword2)
        Me.gbDatosMail.Controls.Add(Me.tbPassword)
        Me.gbDatosMail.Controls.Add(Me.tbEmail)
        Me.gbDatosMail.Controls.Add(Me.tbUsuario)
        Me.gbDatosMail.Controls.Add(Me.tbServidor)
        Me.gbDatosMail.Controls.Add(Me.lbPassword2)
        Me.gbDatosMail.Controls.Add(Me.lbPassword)
        Me.gbDatosMail.Controls.Add(Me.lbEmail)
        Me.gbDatosMail.Controls.Add(Me.lbUsuario)
        Me.gbDatosMail.Controls.Add(Me.lbServidor)
        Me.gbDatosMail.Location = New System.Drawing.Point(8, 17)
        Me.gbDatosMail.Name = "gbDatosMail"
        Me.gbDatosMail.Size = New System.Drawing.Size(428, 212)
        Me.gbDatosMail.TabIndex = 1
        Me.gbDatosMail.TabStop = False
        Me.gbDatosMail.Text = "Datos Cuenta de Correo"
        '
        'lbEjemploMail
        '
        Me.lbEjemploMail.AutoSize = True
        Me.lbEjemploMail.Location = New System.Drawing.Point(92, 132)
        Me.lbEjemploMail.Name = "lbEjemploMail"
        Me.lbEjemploMail.Size = New System.Drawing.Size(177, 13)
        Me.lbEjemploMail.TabIndex = 12
        Me.lbEjemploMail.Text = "Por ejemplo, usuario@miempresa.es"
        '
        'lbEjemploUsuario
        '
        Me.lbEjemploUsuario.AutoSize = True
        Me.lbEjemploUsuario.Location = New System.Drawing.Point(92, 87)
        Me.lbEjemploUsuario.Name = "lbEjemploUsuario"
        Me.lbEjemploUsuario.Size = New System.Drawing.Size(177, 13)
        Me.lbEjemploUsuario.TabIndex = 11
        Me.lbEjemploUsuario.Text = "Por ejemplo, usuario@miempresa.es"
        '
        'lbEjemploSmtp
        '
        Me.lbEjemploSmtp.AutoSize = True
        Me.lbEjemploSmtp.Location = New System.Drawing.Point(89, 40)
        Me.lbEjemploSmtp.Name = "lbEjemploSmtp"
        Me.lbEjemploSmtp.Size = New System.Drawing.Size(157, 13)
        Me.lbEjemploSmtp.TabIndex = 10
        Me.lbEjemploSmtp.Text = "Por ejemplo, smtp.miempresa.es"
        '
        'tbPassword2
        '
        Me.tbPassword2.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPassword2.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPassword2.BDAllowNull = False
        Me.tbPassword2.BDAutonumeric = False
        Me.tbPassword2.BDCampo = "password2"
        Me.tbPassword2.BDDefaultValue = Nothing
        Me.tbPassword2.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbPassword2.BDValidated = True
        Me.tbPassword2.BDValorModificado = True
        Me.tbPassword2.BDValue = Nothing
        Me.tbPassword2.Location = New System.Drawing.Point(92, 175)
        Me.tbPassword2.Name = "tbPassword2"
        Me.tbPassword2.Size = New System.Drawing.Size(226, 20)
        Me.tbPassword2.TabIndex = 9
        Me.tbPassword2.UseSystemPasswordChar = True
        Me.tbPassword2.ValueFiltroBD = Nothing
        '
        'tbPassword
        '
        Me.tbPassword.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPassword.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPassword.BDAllowNull = False
        Me.tbPassword.BDAutonumeric = False
        Me.tbPassword.BDCampo = "password"
        Me.tbPassword.BDDefaultValue = Nothing
        Me.tbPassword.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbPassword.BDValidated = True
        Me.tbPassword.BDValorModificado = True
        Me.tbPassword.BDValue = Nothing
        Me.tbPassword.Location = New System.Drawing.Point(92, 153)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(226, 20)
        Me.tbPassword.TabIndex = 8
        Me.tbPassword.UseSystemPasswordChar = True
        Me.tbPassword.ValueFiltroBD = Nothing
        '
        'tbEmail
        '
        Me.tbEmail.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbEmail.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbEmail.BDAllowNull = False
        Me.tbEmail.BDAutonumeric = False
        Me.tbEmail.BDCampo = "email"
        Me.tbEmail.BDDefaultValue = Nothing
        Me.tbEmail.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbEmail.BDValidated = True
        Me.tbEmail.BDValorModificado = True
        Me.tbEmail.BDValue = Nothing
        Me.tbEmail.Location = New System.Drawing.Point(92, 109)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(226, 20)
        Me.tbEmail.TabIndex = 7
        Me.tbEmail.ValueFiltroBD = Nothing
        '
        'tbUsuario
        '
        Me.tbUsuario.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbUsuario.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbUsuario.BDAllowNull = False
        Me.tbUsuario.BDAutonumeric = False
        Me.tbUsuario.BDCampo = "usuario"
        Me.tbUsuario.BDDefaultValue = Nothing
        Me.tbUsuario.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbUsuario.BDValidated = True
        Me.tbUsuario.BDValorModificado = True
        Me.tbUsuario.BDValue = Nothing
        Me.tbUsuario.Location = New System.Drawing.Point(92, 64)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.Size = New System.Drawing.Size(226, 20)
        Me.tbUsuario.TabIndex = 6
        Me.tbUsuario.ValueFiltroBD = Nothing
        '
        'tbServidor
        '
        Me.tbServidor.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbServidor.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbServidor.BDAllowNull = False
        Me.tbServidor.BDAutonumeric = False
        Me.tbServidor.BDCampo = "servidor"
        Me.tbServidor.BDDefaultValue = Nothing
        Me.tbServidor.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbServidor.BDValidated = True
        Me.tbServidor.BDValorModificado = True
        Me.tbServidor.BDValue = Nothing
        Me.tbServidor.Location = New System.Drawing.Point(92, 17)
        Me.tbServidor.Name = "tbServidor"
        Me.tbServidor.Size = New System.Drawing.Size(226, 20)
        Me.tbServidor.TabIndex = 5
        Me.tbServidor.ValueFiltroBD = Nothing
        '
        'lbPassword2
        '
        Me.lbPassword2.AutoSize = True
        Me.lbPassword2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbPassword2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbPassword2.Location = New System.Drawing.Point(27, 178)
        Me.lbPassword2.Name = "lbPassword2"
        Me.lbPassword2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword2.Size = New System.Drawing.Size(59, 13)
        Me.lbPassword2.TabIndex = 4
        Me.lbPassword2.Text = "Contraseña"
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbPassword.Location = New System.Drawing.Point(27, 156)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword.Size = New System.Drawing.Size(59, 13)
        Me.lbPassword.TabIndex = 3
        Me.lbPassword.Text = "Contraseña"
        '
        'lbEmail
        '
        Me.lbEmail.AutoSize = True
        Me.lbEmail.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbEmail.Location = New System.Drawing.Point(49, 113)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbEmail.Size = New System.Drawing.Size(32, 13)
        Me.lbEmail.TabIndex = 2
        Me.lbEmail.Text = "Email"
        '
        'lbUsuario
        '
        Me.lbUsuario.AutoSize = True
        Me.lbUsuario.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbUsuario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbUsuario.Location = New System.Drawing.Point(38, 68)
        Me.lbUsuario.Name = "lbUsuario"
        Me.lbUsuario.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbUsuario.Size = New System.Drawing.Size(42, 13)
        Me.lbUsuario.TabIndex = 1
        Me.lbUsuario.Text = "Usuario"
        '
        'lbServidor
        '
        Me.lbServidor.AutoSize = True
        Me.lbServidor.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbServidor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbServidor.Location = New System.Drawing.Point(9, 20)
        Me.lbServidor.Name = "lbServidor"
        Me.lbServidor.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbServidor.Size = New System.Drawing.Size(74, 13)
        Me.lbServidor.TabIndex = 0
        Me.lbServidor.Text = "Servidor SMTP"
        '
        'chkAbrirCalendario
        '
        Me.chkAbrirCalendario.AutoSize = True
        Me.chkAbrirCalendario.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkAbrirCalendario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkAbrirCalendario.Location = New System.Drawing.Point(23, 56)
        Me.chkAbrirCalendario.Name = "chkAbrirCalendario"
        Me.chkAbrirCalendario.Size = New System.Drawing.Size(289, 17)
        Me.chkAbrirCalendario.TabIndex = 2
        Me.chkAbrirCalendario.Text = "Abrir automáticamente el calendario al abrir la aplicación"
        Me.chkAbrirCalendario.UseVisualStyleBackColor = True
        '
        'chkOmitirAvisoNuevaVersion
        '
        Me.chkOmitirAvisoNuevaVersion.AutoSize = True
        Me.chkOmitirAvisoNuevaVersion.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkOmitirAvisoNuevaVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkOmitirAvisoNuevaVersion.Location = New System.Drawing.Point(8, 119)
        Me.chkOmitirAvisoNuevaVersion.Name = "chkOmitirAvisoNuevaVersion"
        Me.chkOmitirAvisoNuevaVersion.Size = New System.Drawing.Size(219, 17)
        Me.chkOmitirAvisoNuevaVersion.TabIndex = 3
        Me.chkOmitirAvisoNuevaVersion.Text = "Omitir mensaje de nueva versión al iniciar."
        Me.chkOmitirAvisoNuevaVersion.UseVisualStyleBackColor = True
        '
        'chkAbrirMaximada
        '
        Me.chkAbrirMaximada.AutoSize = True
        Me.chkAbrirMaximada.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkAbrirMaximada.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkAbrirMaximada.Location = New System.Drawing.Point(8, 142)
        Me.chkAbrirMaximada.Name = "chkAbrirMaximada"
        Me.chkAbrirMaximada.Size = New System.Drawing.Size(250, 17)
        Me.chkAbrirMaximada.TabIndex = 4
        Me.chkAbrirMaximada.Text = "Abrir la aplicación en modo ventana maximizada."
        Me.chkAbrirMaximada.UseVisualStyleBackColor = True
        '
        'frmConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(452, 379)
        Me.ControlBox = False
        Me.Controls.Add(Me.tbcConfig)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguracion"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmConfiguracion"
        Me.tbcConfig.ResumeLayout(False)
        Me.tbpGeneral.ResumeLayout(False)
        Me.tbpGeneral.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudAñoDefault, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbIdioma.ResumeLayout(False)
        Me.gbIdioma.PerformLayout()
        Me.tbpCuentasAdmin.ResumeLayout(False)
        CType(Me.dgvAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpCorreo.ResumeLayout(False)
        Me.tbpCorreo.PerformLayout()
        Me.gbVerificar.ResumeLayout(False)
        Me.gbVerificar.PerformLayout()
        Me.gbDatosMail.ResumeLayout(False)
        Me.gbDatosMail.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcConfig As System.Windows.Forms.TabControl
    Friend WithEvents tbpCuentasAdmin As System.Windows.Forms.TabPage
    Friend WithEvents tbpCorreo As System.Windows.Forms.TabPage
    Friend WithEvents tbpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents dgvAdmin As System.Windows.Forms.DataGridView
    Friend WithEvents btAnyadir As System.Windows.Forms.Button
    Friend WithEvents btModificar As System.Windows.Forms.Button
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents gbDatosMail As System.Windows.Forms.GroupBox
    Friend WithEvents tbPassword2 As ctlIng.tbBD
    Friend WithEvents tbPassword As ctlIng.tbBD
    Friend WithEvents tbEmail As ctlIng.tbBD
    Friend WithEvents tbUsuario As ctlIng.tbBD
    Friend WithEvents tbServidor As ctlIng.tbBD
    Friend WithEvents lbPassword2 As System.Windows.Forms.Label
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents lbEmail As System.Windows.Forms.Label
    Friend WithEvents lbUsuario As System.Windows.Forms.Label
    Friend WithEvents lbServidor As System.Windows.Forms.Label
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents gbVerificar As System.Windows.Forms.GroupBox
    Friend WithEvents lbEjemploMail As System.Windows.Forms.Label
    Friend WithEvents lbEjemploUsuario As System.Windows.Forms.Label
    Friend WithEvents lbEjemploSmtp As System.Windows.Forms.Label
    Friend WithEvents btVerificar As System.Windows.Forms.Button
    Friend WithEvents lbDestinatario As System.Windows.Forms.Label
    Friend WithEvents tbDestinatario As System.Windows.Forms.TextBox
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents gbIdioma As System.Windows.Forms.GroupBox
    Friend WithEvents lbIdioma As System.Windows.Forms.Label
    Friend WithEvents cmbIdioma As System.Windows.Forms.ComboBox
    Friend WithEvents btAplicar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudAñoDefault As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAbrirCalendario As System.Windows.Forms.CheckBox
    Friend WithEvents chkAbrirMaximada As System.Windows.Forms.CheckBox
    Friend WithEvents chkOmitirAvisoNuevaVersion As System.Windows.Forms.CheckBox
End Class
