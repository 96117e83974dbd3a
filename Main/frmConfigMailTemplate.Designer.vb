<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigMailTemplate
    Inherits frmLinkTableBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigMailTemplate))
        Me.lbAsunto = New System.Windows.Forms.Label
        Me.lbCuerpo = New System.Windows.Forms.Label
        Me.tbAsunto = New ctlIng.tbBD
        Me.tbCuerpo = New ctlIng.tbBD
        Me.lbPie = New System.Windows.Forms.Label
        Me.tbPie = New ctlIng.tbBD
        Me.tbPK = New ctlIng.tbBD
        Me.btGuardar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbAsunto
        '
        Me.lbAsunto.AutoSize = True
        Me.lbAsunto.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAsunto.ForeColor = System.Drawing.Color.Navy
        Me.lbAsunto.Location = New System.Drawing.Point(12, 22)
        Me.lbAsunto.Name = "lbAsunto"
        Me.lbAsunto.Size = New System.Drawing.Size(46, 13)
        Me.lbAsunto.TabIndex = 0
        Me.lbAsunto.Text = "Asunto"
        '
        'lbCuerpo
        '
        Me.lbCuerpo.AutoSize = True
        Me.lbCuerpo.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCuerpo.ForeColor = System.Drawing.Color.Navy
        Me.lbCuerpo.Location = New System.Drawing.Point(13, 50)
        Me.lbCuerpo.Name = "lbCuerpo"
        Me.lbCuerpo.Size = New System.Drawing.Size(47, 13)
        Me.lbCuerpo.TabIndex = 1
        Me.lbCuerpo.Text = "Cuerpo"
        '
        'tbAsunto
        '
        Me.tbAsunto.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbAsunto.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbAsunto.BDAllowNull = False
        Me.tbAsunto.BDAutonumeric = False
        Me.tbAsunto.BDCampo = "asunto"
        Me.tbAsunto.BDDefaultValue = Nothing
        Me.tbAsunto.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbAsunto.BDValidated = True
        Me.tbAsunto.BDValorModificado = True
        Me.tbAsunto.BDValue = Nothing
        Me.tbAsunto.Location = New System.Drawing.Point(69, 19)
        Me.tbAsunto.Name = "tbAsunto"
        Me.tbAsunto.Size = New System.Drawing.Size(415, 20)
        Me.tbAsunto.TabIndex = 2
        Me.tbAsunto.ValueFiltroBD = Nothing
        '
        'tbCuerpo
        '
        Me.tbCuerpo.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbCuerpo.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbCuerpo.BDAllowNull = False
        Me.tbCuerpo.BDAutonumeric = False
        Me.tbCuerpo.BDCampo = "cuerpo"
        Me.tbCuerpo.BDDefaultValue = Nothing
        Me.tbCuerpo.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbCuerpo.BDValidated = True
        Me.tbCuerpo.BDValorModificado = True
        Me.tbCuerpo.BDValue = Nothing
        Me.tbCuerpo.Location = New System.Drawing.Point(16, 67)
        Me.tbCuerpo.Multiline = True
        Me.tbCuerpo.Name = "tbCuerpo"
        Me.tbCuerpo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbCuerpo.Size = New System.Drawing.Size(468, 121)
        Me.tbCuerpo.TabIndex = 3
        Me.tbCuerpo.ValueFiltroBD = Nothing
        '
        'lbPie
        '
        Me.lbPie.AutoSize = True
        Me.lbPie.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPie.ForeColor = System.Drawing.Color.Navy
        Me.lbPie.Location = New System.Drawing.Point(16, 207)
        Me.lbPie.Name = "lbPie"
        Me.lbPie.Size = New System.Drawing.Size(25, 13)
        Me.lbPie.TabIndex = 4
        Me.lbPie.Text = "Pie"
        '
        'tbPie
        '
        Me.tbPie.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPie.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPie.BDAllowNull = False
        Me.tbPie.BDAutonumeric = False
        Me.tbPie.BDCampo = "pie"
        Me.tbPie.BDDefaultValue = Nothing
        Me.tbPie.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbPie.BDValidated = True
        Me.tbPie.BDValorModificado = True
        Me.tbPie.BDValue = Nothing
        Me.tbPie.Location = New System.Drawing.Point(19, 224)
        Me.tbPie.Multiline = True
        Me.tbPie.Name = "tbPie"
        Me.tbPie.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbPie.Size = New System.Drawing.Size(465, 56)
        Me.tbPie.TabIndex = 5
        Me.tbPie.ValueFiltroBD = Nothing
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
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = True
        Me.tbPK.BDValue = Nothing
        Me.tbPK.ForeColor = System.Drawing.Color.White
        Me.tbPK.Location = New System.Drawing.Point(-2, -1)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.Size = New System.Drawing.Size(40, 20)
        Me.tbPK.TabIndex = 6
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'btGuardar
        '
        Me.btGuardar.BackColor = System.Drawing.Color.Green
        Me.btGuardar.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGuardar.ForeColor = System.Drawing.Color.White
        Me.btGuardar.Location = New System.Drawing.Point(328, 291)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btGuardar.TabIndex = 7
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = False
        '
        'btCancelar
        '
        Me.btCancelar.BackColor = System.Drawing.Color.Red
        Me.btCancelar.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancelar.ForeColor = System.Drawing.Color.White
        Me.btCancelar.Location = New System.Drawing.Point(409, 291)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btCancelar.TabIndex = 8
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = False
        '
        'frmConfigMailTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(496, 326)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btGuardar)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.tbPie)
        Me.Controls.Add(Me.lbPie)
        Me.Controls.Add(Me.tbCuerpo)
        Me.Controls.Add(Me.tbAsunto)
        Me.Controls.Add(Me.lbCuerpo)
        Me.Controls.Add(Me.lbAsunto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfigMailTemplate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmConfigMailTemplate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    'Componentes
    Friend WithEvents lbAsunto As System.Windows.Forms.Label
    Friend WithEvents lbCuerpo As System.Windows.Forms.Label
    Friend WithEvents tbAsunto As ctlIng.tbBD
    Friend WithEvents tbCuerpo As ctlIng.tbBD
    Friend WithEvents lbPie As System.Windows.Forms.Label
    Friend WithEvents tbPie As ctlIng.tbBD
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button

End Class
