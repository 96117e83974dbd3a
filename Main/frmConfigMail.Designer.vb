<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigMail
    Inherits frmLinkTableBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigMail))
        Me.gbDatosMail = New System.Windows.Forms.GroupBox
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
        Me.btGuardar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.tbPK = New ctlIng.tbBD
        Me.btTest = New System.Windows.Forms.Button
        Me.gbDatosMail.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDatosMail
        '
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
        Me.gbDatosMail.Location = New System.Drawing.Point(12, 12)
        Me.gbDatosMail.Name = "gbDatosMail"
        Me.gbDatosMail.Size = New System.Drawing.Size(334, 137)
        Me.gbDatosMail.TabIndex = 0
        Me.gbDatosMail.TabStop = False
        Me.gbDatosMail.Text = "Datos Cuenta de Correo"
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
        Me.tbPassword2.Location = New System.Drawing.Point(92, 106)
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
        Me.tbPassword.Location = New System.Drawing.Point(92, 84)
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
        Me.tbEmail.Location = New System.Drawing.Point(92, 62)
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
        Me.tbUsuario.Location = New System.Drawing.Point(92, 39)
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
        Me.lbPassword2.ForeColor = System.Drawing.Color.Navy
        Me.lbPassword2.Location = New System.Drawing.Point(25, 109)
        Me.lbPassword2.Name = "lbPassword2"
        Me.lbPassword2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword2.Size = New System.Drawing.Size(61, 13)
        Me.lbPassword2.TabIndex = 4
        Me.lbPassword2.Text = "Contraseña"
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.ForeColor = System.Drawing.Color.Navy
        Me.lbPassword.Location = New System.Drawing.Point(25, 87)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword.Size = New System.Drawing.Size(61, 13)
        Me.lbPassword.TabIndex = 3
        Me.lbPassword.Text = "Contraseña"
        '
        'lbEmail
        '
        Me.lbEmail.AutoSize = True
        Me.lbEmail.ForeColor = System.Drawing.Color.Navy
        Me.lbEmail.Location = New System.Drawing.Point(54, 65)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbEmail.Size = New System.Drawing.Size(32, 13)
        Me.lbEmail.TabIndex = 2
        Me.lbEmail.Text = "Email"
        '
        'lbUsuario
        '
        Me.lbUsuario.AutoSize = True
        Me.lbUsuario.ForeColor = System.Drawing.Color.Navy
        Me.lbUsuario.Location = New System.Drawing.Point(43, 42)
        Me.lbUsuario.Name = "lbUsuario"
        Me.lbUsuario.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbUsuario.Size = New System.Drawing.Size(43, 13)
        Me.lbUsuario.TabIndex = 1
        Me.lbUsuario.Text = "Usuario"
        '
        'lbServidor
        '
        Me.lbServidor.AutoSize = True
        Me.lbServidor.ForeColor = System.Drawing.Color.Navy
        Me.lbServidor.Location = New System.Drawing.Point(7, 20)
        Me.lbServidor.Name = "lbServidor"
        Me.lbServidor.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbServidor.Size = New System.Drawing.Size(79, 13)
        Me.lbServidor.TabIndex = 0
        Me.lbServidor.Text = "Servidor SMTP"
        '
        'btGuardar
        '
        Me.btGuardar.BackColor = System.Drawing.Color.Green
        Me.btGuardar.ForeColor = System.Drawing.Color.White
        Me.btGuardar.Location = New System.Drawing.Point(190, 155)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btGuardar.TabIndex = 1
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = False
        '
        'btCancelar
        '
        Me.btCancelar.BackColor = System.Drawing.Color.Red
        Me.btCancelar.ForeColor = System.Drawing.Color.White
        Me.btCancelar.Location = New System.Drawing.Point(271, 155)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btCancelar.TabIndex = 2
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = False
        '
        'tbPK
        '
        Me.tbPK.BackColor = System.Drawing.Color.Black
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = False
        Me.tbPK.BDCampo = "id"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.tBNumero
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = True
        Me.tbPK.BDValue = Nothing
        Me.tbPK.ForeColor = System.Drawing.Color.White
        Me.tbPK.Location = New System.Drawing.Point(121, 144)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.Size = New System.Drawing.Size(38, 20)
        Me.tbPK.TabIndex = 3
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'btTest
        '
        Me.btTest.BackColor = System.Drawing.Color.GhostWhite
        Me.btTest.ForeColor = System.Drawing.Color.Blue
        Me.btTest.Location = New System.Drawing.Point(12, 155)
        Me.btTest.Name = "btTest"
        Me.btTest.Size = New System.Drawing.Size(75, 23)
        Me.btTest.TabIndex = 4
        Me.btTest.Text = "Test"
        Me.btTest.UseVisualStyleBackColor = False
        '
        'frmConfigMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(358, 188)
        Me.Controls.Add(Me.btTest)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btGuardar)
        Me.Controls.Add(Me.gbDatosMail)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfigMail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmConfigMail"
        Me.gbDatosMail.ResumeLayout(False)
        Me.gbDatosMail.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbDatosMail As System.Windows.Forms.GroupBox
    Friend WithEvents lbUsuario As System.Windows.Forms.Label
    Friend WithEvents lbServidor As System.Windows.Forms.Label
    Friend WithEvents tbPassword2 As ctlIng.tbBD
    Friend WithEvents tbPassword As ctlIng.tbBD
    Friend WithEvents tbEmail As ctlIng.tbBD
    Friend WithEvents tbUsuario As ctlIng.tbBD
    Friend WithEvents tbServidor As ctlIng.tbBD
    Friend WithEvents lbPassword2 As System.Windows.Forms.Label
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents lbEmail As System.Windows.Forms.Label
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents btTest As System.Windows.Forms.Button
End Class
