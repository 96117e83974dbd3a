<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdministracionMod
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdministracionMod))
        Me.lbIdAdmin = New System.Windows.Forms.Label()
        Me.lbPassword = New System.Windows.Forms.Label()
        Me.lbConfirmar = New System.Windows.Forms.Label()
        Me.lbNivelAdmin = New System.Windows.Forms.Label()
        Me.tbPK = New ctlIng.tbBD()
        Me.tbPassword2 = New System.Windows.Forms.TextBox()
        Me.btOK = New System.Windows.Forms.Button()
        Me.btCancelar = New System.Windows.Forms.Button()
        Me.tbPrivilege = New ctlIng.tbBD()
        Me.cmbNivelAdmin = New System.Windows.Forms.ComboBox()
        Me.tbPass = New ctlIng.tbBD()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lbIdAdmin
        '
        Me.lbIdAdmin.AutoSize = True
        Me.lbIdAdmin.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbIdAdmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbIdAdmin.Location = New System.Drawing.Point(67, 9)
        Me.lbIdAdmin.Name = "lbIdAdmin"
        Me.lbIdAdmin.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbIdAdmin.Size = New System.Drawing.Size(42, 13)
        Me.lbIdAdmin.TabIndex = 0
        Me.lbIdAdmin.Text = "Usuario"
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbPassword.Location = New System.Drawing.Point(49, 42)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword.Size = New System.Drawing.Size(59, 13)
        Me.lbPassword.TabIndex = 1
        Me.lbPassword.Text = "Contraseña"
        '
        'lbConfirmar
        '
        Me.lbConfirmar.AutoSize = True
        Me.lbConfirmar.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbConfirmar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbConfirmar.Location = New System.Drawing.Point(59, 78)
        Me.lbConfirmar.Name = "lbConfirmar"
        Me.lbConfirmar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbConfirmar.Size = New System.Drawing.Size(53, 13)
        Me.lbConfirmar.TabIndex = 2
        Me.lbConfirmar.Text = "Confirmar"
        '
        'lbNivelAdmin
        '
        Me.lbNivelAdmin.AutoSize = True
        Me.lbNivelAdmin.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbNivelAdmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbNivelAdmin.Location = New System.Drawing.Point(87, 113)
        Me.lbNivelAdmin.Name = "lbNivelAdmin"
        Me.lbNivelAdmin.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbNivelAdmin.Size = New System.Drawing.Size(22, 13)
        Me.lbNivelAdmin.TabIndex = 3
        Me.lbNivelAdmin.Text = "Rol"
        '
        'tbPK
        '
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = False
        Me.tbPK.BDCampo = "sUserID"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = True
        Me.tbPK.BDValue = Nothing
        Me.tbPK.Location = New System.Drawing.Point(120, 6)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.Size = New System.Drawing.Size(144, 20)
        Me.tbPK.TabIndex = 0
        Me.tbPK.ValueFiltroBD = Nothing
        '
        'tbPassword2
        '
        Me.tbPassword2.Location = New System.Drawing.Point(120, 75)
        Me.tbPassword2.Name = "tbPassword2"
        Me.tbPassword2.Size = New System.Drawing.Size(144, 20)
        Me.tbPassword2.TabIndex = 2
        Me.tbPassword2.UseSystemPasswordChar = True
        '
        'btOK
        '
        Me.btOK.BackColor = System.Drawing.Color.Green
        Me.btOK.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btOK.ForeColor = System.Drawing.Color.White
        Me.btOK.Location = New System.Drawing.Point(96, 153)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 23)
        Me.btOK.TabIndex = 4
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = False
        '
        'btCancelar
        '
        Me.btCancelar.BackColor = System.Drawing.Color.Red
        Me.btCancelar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btCancelar.ForeColor = System.Drawing.Color.White
        Me.btCancelar.Location = New System.Drawing.Point(189, 153)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btCancelar.TabIndex = 5
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = False
        '
        'tbPrivilege
        '
        Me.tbPrivilege.BackColor = System.Drawing.Color.Black
        Me.tbPrivilege.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPrivilege.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPrivilege.BDAllowNull = False
        Me.tbPrivilege.BDAutonumeric = False
        Me.tbPrivilege.BDCampo = "nPrivilegeIdn"
        Me.tbPrivilege.BDDefaultValue = Nothing
        Me.tbPrivilege.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbPrivilege.BDValidated = True
        Me.tbPrivilege.BDValorModificado = True
        Me.tbPrivilege.BDValue = Nothing
        Me.tbPrivilege.ForeColor = System.Drawing.Color.White
        Me.tbPrivilege.Location = New System.Drawing.Point(12, 153)
        Me.tbPrivilege.Name = "tbPrivilege"
        Me.tbPrivilege.Size = New System.Drawing.Size(29, 20)
        Me.tbPrivilege.TabIndex = 11
        Me.tbPrivilege.ValueFiltroBD = Nothing
        Me.tbPrivilege.Visible = False
        '
        'cmbNivelAdmin
        '
        Me.cmbNivelAdmin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNivelAdmin.FormattingEnabled = True
        Me.cmbNivelAdmin.Location = New System.Drawing.Point(120, 110)
        Me.cmbNivelAdmin.Name = "cmbNivelAdmin"
        Me.cmbNivelAdmin.Size = New System.Drawing.Size(144, 21)
        Me.cmbNivelAdmin.TabIndex = 3
        '
        'tbPass
        '
        Me.tbPass.BackColor = System.Drawing.Color.Black
        Me.tbPass.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPass.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPass.BDAllowNull = False
        Me.tbPass.BDAutonumeric = False
        Me.tbPass.BDCampo = "sPassword"
        Me.tbPass.BDDefaultValue = Nothing
        Me.tbPass.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbPass.BDValidated = True
        Me.tbPass.BDValorModificado = True
        Me.tbPass.BDValue = Nothing
        Me.tbPass.ForeColor = System.Drawing.Color.White
        Me.tbPass.Location = New System.Drawing.Point(49, 153)
        Me.tbPass.Name = "tbPass"
        Me.tbPass.Size = New System.Drawing.Size(29, 20)
        Me.tbPass.TabIndex = 13
        Me.tbPass.ValueFiltroBD = Nothing
        Me.tbPass.Visible = False
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(120, 39)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(144, 20)
        Me.tbPassword.TabIndex = 1
        Me.tbPassword.UseSystemPasswordChar = True
        '
        'frmAdministracionMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(279, 191)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.tbPass)
        Me.Controls.Add(Me.cmbNivelAdmin)
        Me.Controls.Add(Me.tbPrivilege)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.tbPassword2)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.lbNivelAdmin)
        Me.Controls.Add(Me.lbConfirmar)
        Me.Controls.Add(Me.lbPassword)
        Me.Controls.Add(Me.lbIdAdmin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdministracionMod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAdminMod"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbIdAdmin As System.Windows.Forms.Label
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents lbConfirmar As System.Windows.Forms.Label
    Friend WithEvents lbNivelAdmin As System.Windows.Forms.Label
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents tbPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents tbPrivilege As ctlIng.tbBD
    Friend WithEvents cmbNivelAdmin As System.Windows.Forms.ComboBox
    Friend WithEvents tbPass As ctlIng.tbBD
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
End Class
