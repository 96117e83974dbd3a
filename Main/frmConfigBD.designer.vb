<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigBD
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigBD))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.lbConexion = New System.Windows.Forms.Label()
        Me.tbEstadoConexion = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbRutaBD = New System.Windows.Forms.Label()
        Me.lbNombreBD = New System.Windows.Forms.Label()
        Me.lbUsuario = New System.Windows.Forms.Label()
        Me.lbPassword = New System.Windows.Forms.Label()
        Me.gbControles = New System.Windows.Forms.GroupBox()
        Me.btnRefreshServers = New System.Windows.Forms.PictureBox()
        Me.cmbServidores = New System.Windows.Forms.ComboBox()
        Me.lbAutenticacion = New System.Windows.Forms.Label()
        Me.cmbAutenticacion = New System.Windows.Forms.ComboBox()
        Me.tbPassword = New ctlIng.tbBD()
        Me.tbUsuario = New ctlIng.tbBD()
        Me.tbNombreBD = New ctlIng.tbBD()
        Me.TimerInstanciasSQL = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbControles.SuspendLayout()
        CType(Me.btnRefreshServers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(425, 282)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(76, 34)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "&Ok"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(507, 282)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 34)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(296, 282)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(76, 34)
        Me.btnTest.TabIndex = 5
        Me.btnTest.Text = "&Test"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'lbConexion
        '
        Me.lbConexion.AutoSize = True
        Me.lbConexion.Location = New System.Drawing.Point(159, 178)
        Me.lbConexion.Name = "lbConexion"
        Me.lbConexion.Size = New System.Drawing.Size(0, 13)
        Me.lbConexion.TabIndex = 49
        '
        'tbEstadoConexion
        '
        Me.tbEstadoConexion.Location = New System.Drawing.Point(162, 162)
        Me.tbEstadoConexion.Multiline = True
        Me.tbEstadoConexion.Name = "tbEstadoConexion"
        Me.tbEstadoConexion.ReadOnly = True
        Me.tbEstadoConexion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbEstadoConexion.Size = New System.Drawing.Size(288, 93)
        Me.tbEstadoConexion.TabIndex = 4
        Me.tbEstadoConexion.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.logo2
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(117, 304)
        Me.PictureBox1.TabIndex = 51
        Me.PictureBox1.TabStop = False
        '
        'lbRutaBD
        '
        Me.lbRutaBD.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRutaBD.Location = New System.Drawing.Point(9, 20)
        Me.lbRutaBD.Name = "lbRutaBD"
        Me.lbRutaBD.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbRutaBD.Size = New System.Drawing.Size(142, 13)
        Me.lbRutaBD.TabIndex = 41
        Me.lbRutaBD.Text = "Servidor de la base de datos"
        '
        'lbNombreBD
        '
        Me.lbNombreBD.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNombreBD.Location = New System.Drawing.Point(39, 49)
        Me.lbNombreBD.Name = "lbNombreBD"
        Me.lbNombreBD.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbNombreBD.Size = New System.Drawing.Size(112, 13)
        Me.lbNombreBD.TabIndex = 45
        Me.lbNombreBD.Text = "Base de Datos"
        '
        'lbUsuario
        '
        Me.lbUsuario.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUsuario.Location = New System.Drawing.Point(182, 108)
        Me.lbUsuario.Name = "lbUsuario"
        Me.lbUsuario.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbUsuario.Size = New System.Drawing.Size(43, 13)
        Me.lbUsuario.TabIndex = 46
        Me.lbUsuario.Text = "Usuario"
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPassword.Location = New System.Drawing.Point(164, 137)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword.Size = New System.Drawing.Size(61, 13)
        Me.lbPassword.TabIndex = 47
        Me.lbPassword.Text = "Contraseña"
        '
        'gbControles
        '
        Me.gbControles.Controls.Add(Me.btnRefreshServers)
        Me.gbControles.Controls.Add(Me.cmbServidores)
        Me.gbControles.Controls.Add(Me.lbAutenticacion)
        Me.gbControles.Controls.Add(Me.cmbAutenticacion)
        Me.gbControles.Controls.Add(Me.tbEstadoConexion)
        Me.gbControles.Controls.Add(Me.lbConexion)
        Me.gbControles.Controls.Add(Me.tbPassword)
        Me.gbControles.Controls.Add(Me.tbUsuario)
        Me.gbControles.Controls.Add(Me.tbNombreBD)
        Me.gbControles.Controls.Add(Me.lbPassword)
        Me.gbControles.Controls.Add(Me.lbUsuario)
        Me.gbControles.Controls.Add(Me.lbNombreBD)
        Me.gbControles.Controls.Add(Me.lbRutaBD)
        Me.gbControles.Location = New System.Drawing.Point(136, 6)
        Me.gbControles.Name = "gbControles"
        Me.gbControles.Size = New System.Drawing.Size(461, 269)
        Me.gbControles.TabIndex = 52
        Me.gbControles.TabStop = False
        '
        'btnRefreshServers
        '
        Me.btnRefreshServers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btnRefreshServers.Image = My.Resources.Resources.search
        Me.btnRefreshServers.Location = New System.Drawing.Point(419, 17)
        Me.btnRefreshServers.Name = "btnRefreshServers"
        Me.btnRefreshServers.Size = New System.Drawing.Size(29, 21)
        Me.btnRefreshServers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnRefreshServers.TabIndex = 58
        Me.btnRefreshServers.TabStop = False
        '
        'cmbServidores
        '
        Me.cmbServidores.FormattingEnabled = True
        Me.cmbServidores.Location = New System.Drawing.Point(162, 17)
        Me.cmbServidores.Name = "cmbServidores"
        Me.cmbServidores.Size = New System.Drawing.Size(250, 21)
        Me.cmbServidores.TabIndex = 0
        '
        'lbAutenticacion
        '
        Me.lbAutenticacion.AutoSize = True
        Me.lbAutenticacion.Location = New System.Drawing.Point(76, 78)
        Me.lbAutenticacion.Name = "lbAutenticacion"
        Me.lbAutenticacion.Size = New System.Drawing.Size(72, 13)
        Me.lbAutenticacion.TabIndex = 51
        Me.lbAutenticacion.Text = "Autenticación"
        '
        'cmbAutenticacion
        '
        Me.cmbAutenticacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutenticacion.FormattingEnabled = True
        Me.cmbAutenticacion.Location = New System.Drawing.Point(162, 75)
        Me.cmbAutenticacion.Name = "cmbAutenticacion"
        Me.cmbAutenticacion.Size = New System.Drawing.Size(288, 21)
        Me.cmbAutenticacion.TabIndex = 2
        '
        'tbPassword
        '
        Me.tbPassword.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPassword.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPassword.BDAllowNull = False
        Me.tbPassword.BDAutonumeric = False
        Me.tbPassword.BDCampo = Nothing
        Me.tbPassword.BDDefaultValue = Nothing
        Me.tbPassword.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbPassword.BDValidated = True
        Me.tbPassword.BDValorModificado = False
        Me.tbPassword.BDValue = ""
        Me.tbPassword.Location = New System.Drawing.Point(236, 134)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(129, 20)
        Me.tbPassword.TabIndex = 4
        Me.tbPassword.ValueFiltroBD = Nothing
        '
        'tbUsuario
        '
        Me.tbUsuario.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbUsuario.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbUsuario.BDAllowNull = False
        Me.tbUsuario.BDAutonumeric = False
        Me.tbUsuario.BDCampo = Nothing
        Me.tbUsuario.BDDefaultValue = Nothing
        Me.tbUsuario.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbUsuario.BDValidated = True
        Me.tbUsuario.BDValorModificado = False
        Me.tbUsuario.BDValue = ""
        Me.tbUsuario.Location = New System.Drawing.Point(236, 105)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.Size = New System.Drawing.Size(129, 20)
        Me.tbUsuario.TabIndex = 3
        Me.tbUsuario.ValueFiltroBD = Nothing
        '
        'tbNombreBD
        '
        Me.tbNombreBD.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbNombreBD.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbNombreBD.BDAllowNull = False
        Me.tbNombreBD.BDAutonumeric = False
        Me.tbNombreBD.BDCampo = Nothing
        Me.tbNombreBD.BDDefaultValue = Nothing
        Me.tbNombreBD.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbNombreBD.BDValidated = True
        Me.tbNombreBD.BDValorModificado = False
        Me.tbNombreBD.BDValue = ""
        Me.tbNombreBD.Location = New System.Drawing.Point(162, 46)
        Me.tbNombreBD.Name = "tbNombreBD"
        Me.tbNombreBD.Size = New System.Drawing.Size(288, 20)
        Me.tbNombreBD.TabIndex = 1
        Me.tbNombreBD.ValueFiltroBD = Nothing
        '
        'frmConfigBD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 331)
        Me.Controls.Add(Me.gbControles)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfigBD"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CONFIGURACIÓN SERVIDOR BASE DE DATOS"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbControles.ResumeLayout(False)
        Me.gbControles.PerformLayout()
        CType(Me.btnRefreshServers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents lbConexion As System.Windows.Forms.Label
    Friend WithEvents tbEstadoConexion As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbRutaBD As System.Windows.Forms.Label
    Friend WithEvents lbNombreBD As System.Windows.Forms.Label
    Friend WithEvents lbUsuario As System.Windows.Forms.Label
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents tbNombreBD As ctlIng.tbBD
    Friend WithEvents tbUsuario As ctlIng.tbBD
    Friend WithEvents tbPassword As ctlIng.tbBD
    Friend WithEvents gbControles As System.Windows.Forms.GroupBox
    Friend WithEvents cmbAutenticacion As System.Windows.Forms.ComboBox
    Friend WithEvents lbAutenticacion As System.Windows.Forms.Label
    Friend WithEvents TimerInstanciasSQL As System.Windows.Forms.Timer
    Friend WithEvents btnRefreshServers As System.Windows.Forms.PictureBox
    Friend WithEvents cmbServidores As System.Windows.Forms.ComboBox
End Class
