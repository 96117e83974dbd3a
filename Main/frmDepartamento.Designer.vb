<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDepartamento
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDepartamento))
        Me.btCerrar = New System.Windows.Forms.Button()
        Me.btBorrarDept = New System.Windows.Forms.Button()
        Me.btModificarDept = New System.Windows.Forms.Button()
        Me.btAnyadirDept = New System.Windows.Forms.Button()
        Me.dgvDepartamento = New System.Windows.Forms.DataGridView()
        CType(Me.dgvDepartamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btCerrar
        '
        Me.btCerrar.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.btCerrar.Location = New System.Drawing.Point(272, 263)
        Me.btCerrar.Name = "btCerrar"
        Me.btCerrar.Size = New System.Drawing.Size(158, 23)
        Me.btCerrar.TabIndex = 9
        Me.btCerrar.Text = "Cerrar"
        Me.btCerrar.UseVisualStyleBackColor = True
        '
        'btBorrarDept
        '
        Me.btBorrarDept.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.btBorrarDept.Location = New System.Drawing.Point(272, 70)
        Me.btBorrarDept.Name = "btBorrarDept"
        Me.btBorrarDept.Size = New System.Drawing.Size(158, 23)
        Me.btBorrarDept.TabIndex = 8
        Me.btBorrarDept.Text = "Borrar Departamento"
        Me.btBorrarDept.UseVisualStyleBackColor = True
        '
        'btModificarDept
        '
        Me.btModificarDept.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.btModificarDept.Location = New System.Drawing.Point(272, 41)
        Me.btModificarDept.Name = "btModificarDept"
        Me.btModificarDept.Size = New System.Drawing.Size(158, 23)
        Me.btModificarDept.TabIndex = 7
        Me.btModificarDept.Text = "Modificar Departamento"
        Me.btModificarDept.UseVisualStyleBackColor = True
        '
        'btAnyadirDept
        '
        Me.btAnyadirDept.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.btAnyadirDept.Location = New System.Drawing.Point(272, 12)
        Me.btAnyadirDept.Name = "btAnyadirDept"
        Me.btAnyadirDept.Size = New System.Drawing.Size(158, 23)
        Me.btAnyadirDept.TabIndex = 6
        Me.btAnyadirDept.Text = "Añadir Nuevo Departamento"
        Me.btAnyadirDept.UseVisualStyleBackColor = True
        '
        'dgvDepartamento
        '
        Me.dgvDepartamento.AllowUserToAddRows = False
        Me.dgvDepartamento.AllowUserToDeleteRows = False
        Me.dgvDepartamento.AllowUserToResizeColumns = False
        Me.dgvDepartamento.AllowUserToResizeRows = False
        Me.dgvDepartamento.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDepartamento.BackgroundColor = System.Drawing.Color.White
        Me.dgvDepartamento.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvDepartamento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDepartamento.Location = New System.Drawing.Point(12, 12)
        Me.dgvDepartamento.MultiSelect = False
        Me.dgvDepartamento.Name = "dgvDepartamento"
        Me.dgvDepartamento.ReadOnly = True
        Me.dgvDepartamento.RowHeadersVisible = False
        Me.dgvDepartamento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDepartamento.Size = New System.Drawing.Size(241, 274)
        Me.dgvDepartamento.TabIndex = 5
        '
        'frmDepartamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 299)
        Me.Controls.Add(Me.btCerrar)
        Me.Controls.Add(Me.btBorrarDept)
        Me.Controls.Add(Me.btModificarDept)
        Me.Controls.Add(Me.btAnyadirDept)
        Me.Controls.Add(Me.dgvDepartamento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDepartamento"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDepartamento"
        CType(Me.dgvDepartamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btCerrar As System.Windows.Forms.Button
    Friend WithEvents btBorrarDept As System.Windows.Forms.Button
    Friend WithEvents btModificarDept As System.Windows.Forms.Button
    Friend WithEvents btAnyadirDept As System.Windows.Forms.Button
    Friend WithEvents dgvDepartamento As System.Windows.Forms.DataGridView
End Class
