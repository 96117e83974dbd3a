<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigCloud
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigCloud))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbPassword = New System.Windows.Forms.TextBox
        Me.tbCodCliente = New System.Windows.Forms.TextBox
        Me.lbPassword = New System.Windows.Forms.Label
        Me.lbCodCliente = New System.Windows.Forms.Label
        Me.lnkRegistro = New System.Windows.Forms.LinkLabel
        Me.rbPrivado = New System.Windows.Forms.RadioButton
        Me.rbPublico = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnConectar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.tbPassword)
        Me.GroupBox1.Controls.Add(Me.tbCodCliente)
        Me.GroupBox1.Controls.Add(Me.lbPassword)
        Me.GroupBox1.Controls.Add(Me.lbCodCliente)
        Me.GroupBox1.Controls.Add(Me.lnkRegistro)
        Me.GroupBox1.Controls.Add(Me.rbPrivado)
        Me.GroupBox1.Controls.Add(Me.rbPublico)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(537, 222)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(22, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(505, 65)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(195, 186)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(177, 20)
        Me.tbPassword.TabIndex = 7
        Me.tbPassword.UseSystemPasswordChar = True
        '
        'tbCodCliente
        '
        Me.tbCodCliente.Location = New System.Drawing.Point(195, 160)
        Me.tbCodCliente.Name = "tbCodCliente"
        Me.tbCodCliente.Size = New System.Drawing.Size(177, 20)
        Me.tbCodCliente.TabIndex = 6
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.Location = New System.Drawing.Point(115, 189)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword.Size = New System.Drawing.Size(61, 13)
        Me.lbPassword.TabIndex = 5
        Me.lbPassword.Text = "Contraseña"
        '
        'lbCodCliente
        '
        Me.lbCodCliente.AutoSize = True
        Me.lbCodCliente.Location = New System.Drawing.Point(115, 163)
        Me.lbCodCliente.Name = "lbCodCliente"
        Me.lbCodCliente.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbCodCliente.Size = New System.Drawing.Size(74, 13)
        Me.lbCodCliente.TabIndex = 4
        Me.lbCodCliente.Text = "Código cliente"
        '
        'lnkRegistro
        '
        Me.lnkRegistro.AutoSize = True
        Me.lnkRegistro.Location = New System.Drawing.Point(163, 135)
        Me.lnkRegistro.Name = "lnkRegistro"
        Me.lnkRegistro.Size = New System.Drawing.Size(209, 13)
        Me.lnkRegistro.TabIndex = 3
        Me.lnkRegistro.TabStop = True
        Me.lnkRegistro.Text = "Quiero obtener un usuario para mi empresa"
        '
        'rbPrivado
        '
        Me.rbPrivado.AutoSize = True
        Me.rbPrivado.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPrivado.Location = New System.Drawing.Point(9, 131)
        Me.rbPrivado.Name = "rbPrivado"
        Me.rbPrivado.Size = New System.Drawing.Size(146, 20)
        Me.rbPrivado.TabIndex = 2
        Me.rbPrivado.TabStop = True
        Me.rbPrivado.Text = "Usuario Empresa"
        Me.rbPrivado.UseVisualStyleBackColor = True
        '
        'rbPublico
        '
        Me.rbPublico.AutoSize = True
        Me.rbPublico.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPublico.Location = New System.Drawing.Point(6, 43)
        Me.rbPublico.Name = "rbPublico"
        Me.rbPublico.Size = New System.Drawing.Size(70, 20)
        Me.rbPublico.TabIndex = 1
        Me.rbPublico.TabStop = True
        Me.rbPublico.Text = "DEMO"
        Me.rbPublico.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(525, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Elija el tipo de base de datos que desea utilizar:"
        '
        'btnConectar
        '
        Me.btnConectar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConectar.Location = New System.Drawing.Point(393, 240)
        Me.btnConectar.Name = "btnConectar"
        Me.btnConectar.Size = New System.Drawing.Size(75, 23)
        Me.btnConectar.TabIndex = 1
        Me.btnConectar.Text = "Conectar"
        Me.btnConectar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Location = New System.Drawing.Point(474, 240)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'frmConfigCloud
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 275)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnConectar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfigCloud"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración de base de datos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkRegistro As System.Windows.Forms.LinkLabel
    Friend WithEvents rbPrivado As System.Windows.Forms.RadioButton
    Friend WithEvents rbPublico As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnConectar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents tbCodCliente As System.Windows.Forms.TextBox
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents lbCodCliente As System.Windows.Forms.Label
End Class
