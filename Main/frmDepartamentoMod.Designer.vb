<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDepartamentoMod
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDepartamentoMod))
        Me.tbNombre = New ctlIng.tbBD
        Me.lbNombre = New System.Windows.Forms.Label
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btOK = New System.Windows.Forms.Button
        Me.tbPK = New ctlIng.tbBD
        Me.tbDepartment = New ctlIng.tbBD
        Me.tbDepth = New ctlIng.tbBD
        Me.tbParentId = New ctlIng.tbBD
        Me.lbResponsableDept = New System.Windows.Forms.Label
        Me.cmbResponsableDept = New ctlIng.cmbBD
        Me.btnAyuda = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tbNombre
        '
        Me.tbNombre.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbNombre.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbNombre.BDAllowNull = False
        Me.tbNombre.BDAutonumeric = False
        Me.tbNombre.BDCampo = "sName"
        Me.tbNombre.BDDefaultValue = Nothing
        Me.tbNombre.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbNombre.BDValidated = True
        Me.tbNombre.BDValorModificado = True
        Me.tbNombre.BDValue = Nothing
        Me.tbNombre.Location = New System.Drawing.Point(163, 13)
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(238, 20)
        Me.tbNombre.TabIndex = 0
        Me.tbNombre.ValueFiltroBD = Nothing
        '
        'lbNombre
        '
        Me.lbNombre.AutoSize = True
        Me.lbNombre.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNombre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbNombre.Location = New System.Drawing.Point(12, 16)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.Size = New System.Drawing.Size(45, 13)
        Me.lbNombre.TabIndex = 1
        Me.lbNombre.Text = "Nombre"
        '
        'btCancelar
        '
        Me.btCancelar.BackColor = System.Drawing.Color.Red
        Me.btCancelar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btCancelar.ForeColor = System.Drawing.Color.White
        Me.btCancelar.Location = New System.Drawing.Point(320, 77)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(81, 28)
        Me.btCancelar.TabIndex = 7
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = False
        '
        'btOK
        '
        Me.btOK.BackColor = System.Drawing.Color.Green
        Me.btOK.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btOK.ForeColor = System.Drawing.Color.White
        Me.btOK.Location = New System.Drawing.Point(218, 77)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(82, 28)
        Me.btOK.TabIndex = 6
        Me.btOK.Text = "Ok"
        Me.btOK.UseVisualStyleBackColor = False
        '
        'tbPK
        '
        Me.tbPK.BackColor = System.Drawing.Color.Black
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = True
        Me.tbPK.BDCampo = "nDepartmentIdn"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.tBNumero
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = True
        Me.tbPK.BDValue = Nothing
        Me.tbPK.Location = New System.Drawing.Point(12, 64)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.Size = New System.Drawing.Size(26, 20)
        Me.tbPK.TabIndex = 8
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'tbDepartment
        '
        Me.tbDepartment.BackColor = System.Drawing.Color.Black
        Me.tbDepartment.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbDepartment.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbDepartment.BDAllowNull = False
        Me.tbDepartment.BDAutonumeric = False
        Me.tbDepartment.BDCampo = "sDepartment"
        Me.tbDepartment.BDDefaultValue = Nothing
        Me.tbDepartment.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbDepartment.BDValidated = True
        Me.tbDepartment.BDValorModificado = False
        Me.tbDepartment.BDValue = Nothing
        Me.tbDepartment.Location = New System.Drawing.Point(45, 64)
        Me.tbDepartment.Name = "tbDepartment"
        Me.tbDepartment.Size = New System.Drawing.Size(26, 20)
        Me.tbDepartment.TabIndex = 9
        Me.tbDepartment.ValueFiltroBD = Nothing
        Me.tbDepartment.Visible = False
        '
        'tbDepth
        '
        Me.tbDepth.BackColor = System.Drawing.Color.Black
        Me.tbDepth.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbDepth.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbDepth.BDAllowNull = False
        Me.tbDepth.BDAutonumeric = False
        Me.tbDepth.BDCampo = "nDepth"
        Me.tbDepth.BDDefaultValue = "0"
        Me.tbDepth.BDTipo = ctlIng.All.tBDTipo.tBNumero
        Me.tbDepth.BDValidated = True
        Me.tbDepth.BDValorModificado = False
        Me.tbDepth.BDValue = Nothing
        Me.tbDepth.Location = New System.Drawing.Point(77, 64)
        Me.tbDepth.Name = "tbDepth"
        Me.tbDepth.Size = New System.Drawing.Size(26, 20)
        Me.tbDepth.TabIndex = 10
        Me.tbDepth.ValueFiltroBD = Nothing
        Me.tbDepth.Visible = False
        '
        'tbParentId
        '
        Me.tbParentId.BackColor = System.Drawing.Color.Black
        Me.tbParentId.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbParentId.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbParentId.BDAllowNull = False
        Me.tbParentId.BDAutonumeric = False
        Me.tbParentId.BDCampo = "nParentIdn"
        Me.tbParentId.BDDefaultValue = "0"
        Me.tbParentId.BDTipo = ctlIng.All.tBDTipo.tBNumero
        Me.tbParentId.BDValidated = True
        Me.tbParentId.BDValorModificado = False
        Me.tbParentId.BDValue = Nothing
        Me.tbParentId.Location = New System.Drawing.Point(110, 64)
        Me.tbParentId.Name = "tbParentId"
        Me.tbParentId.Size = New System.Drawing.Size(26, 20)
        Me.tbParentId.TabIndex = 11
        Me.tbParentId.ValueFiltroBD = Nothing
        Me.tbParentId.Visible = False
        '
        'lbResponsableDept
        '
        Me.lbResponsableDept.AutoSize = True
        Me.lbResponsableDept.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbResponsableDept.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbResponsableDept.Location = New System.Drawing.Point(12, 42)
        Me.lbResponsableDept.Name = "lbResponsableDept"
        Me.lbResponsableDept.Size = New System.Drawing.Size(101, 13)
        Me.lbResponsableDept.TabIndex = 13
        Me.lbResponsableDept.Text = "Resp. departamento"
        '
        'cmbResponsableDept
        '
        Me.cmbResponsableDept.BDCampo = "idUserRespDept"
        Me.cmbResponsableDept.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.cmbResponsableDept.BDValue = Nothing
        Me.cmbResponsableDept.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResponsableDept.FormattingEnabled = True
        Me.cmbResponsableDept.Location = New System.Drawing.Point(163, 39)
        Me.cmbResponsableDept.Name = "cmbResponsableDept"
        Me.cmbResponsableDept.Size = New System.Drawing.Size(238, 21)
        Me.cmbResponsableDept.TabIndex = 12
        '
        'btnAyuda
        '
        Me.btnAyuda.Image = My.Resources.Resources.help_16x16
        Me.btnAyuda.Location = New System.Drawing.Point(135, 39)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(22, 22)
        Me.btnAyuda.TabIndex = 14
        Me.btnAyuda.UseVisualStyleBackColor = True
        '
        'frmDepartamentoMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(412, 118)
        Me.Controls.Add(Me.btnAyuda)
        Me.Controls.Add(Me.lbResponsableDept)
        Me.Controls.Add(Me.cmbResponsableDept)
        Me.Controls.Add(Me.tbParentId)
        Me.Controls.Add(Me.tbDepth)
        Me.Controls.Add(Me.tbDepartment)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.lbNombre)
        Me.Controls.Add(Me.tbNombre)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDepartamentoMod"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDepartamentoMod"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbNombre As ctlIng.tbBD
    Friend WithEvents lbNombre As System.Windows.Forms.Label
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents tbDepartment As ctlIng.tbBD
    Friend WithEvents tbDepth As ctlIng.tbBD
    Friend WithEvents tbParentId As ctlIng.tbBD
    Friend WithEvents lbResponsableDept As System.Windows.Forms.Label
    Friend WithEvents cmbResponsableDept As ctlIng.cmbBD
    Friend WithEvents btnAyuda As System.Windows.Forms.Button
End Class
