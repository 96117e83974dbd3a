<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalendarioMod
    Inherits System.Windows.Forms.Form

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
        Me.flpMeses = New System.Windows.Forms.FlowLayoutPanel
        Me.dgvTurnos = New System.Windows.Forms.DataGridView
        Me.gbVacaciones = New System.Windows.Forms.GroupBox
        Me.lbDiasVac = New System.Windows.Forms.Label
        Me.nudDiasVac = New System.Windows.Forms.NumericUpDown
        Me.lbDisfrutadas = New System.Windows.Forms.Label
        Me.tbDisfrutadas = New System.Windows.Forms.TextBox
        Me.lbPendientes = New System.Windows.Forms.Label
        Me.tbPendientes = New System.Windows.Forms.TextBox
        Me.gbHoras = New System.Windows.Forms.GroupBox
        Me.lbHorasConv = New System.Windows.Forms.Label
        Me.nudHorasConv = New System.Windows.Forms.NumericUpDown
        Me.lbHorasAsignadas = New System.Windows.Forms.Label
        Me.tbHorasAsignadas = New System.Windows.Forms.TextBox
        Me.lbComentario = New System.Windows.Forms.Label
        Me.tbComentario = New System.Windows.Forms.TextBox
        Me.btGuardar = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        CType(Me.dgvTurnos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVacaciones.SuspendLayout()
        CType(Me.nudDiasVac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbHoras.SuspendLayout()
        CType(Me.nudHorasConv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'flpMeses
        '
        Me.flpMeses.Location = New System.Drawing.Point(6, 6)
        Me.flpMeses.Name = "flpMeses"
        Me.flpMeses.Size = New System.Drawing.Size(792, 472)
        Me.flpMeses.TabIndex = 0
        '
        'dgvTurnos
        '
        Me.dgvTurnos.AllowUserToAddRows = False
        Me.dgvTurnos.AllowUserToDeleteRows = False
        Me.dgvTurnos.AllowUserToResizeRows = False
        Me.dgvTurnos.BackgroundColor = System.Drawing.Color.White
        Me.dgvTurnos.Location = New System.Drawing.Point(804, 12)
        Me.dgvTurnos.MultiSelect = False
        Me.dgvTurnos.Name = "dgvTurnos"
        Me.dgvTurnos.ReadOnly = True
        Me.dgvTurnos.RowHeadersVisible = False
        Me.dgvTurnos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTurnos.Size = New System.Drawing.Size(250, 466)
        Me.dgvTurnos.TabIndex = 1
        '
        'gbVacaciones
        '
        Me.gbVacaciones.Controls.Add(Me.lbDiasVac)
        Me.gbVacaciones.Controls.Add(Me.nudDiasVac)
        Me.gbVacaciones.Controls.Add(Me.lbDisfrutadas)
        Me.gbVacaciones.Controls.Add(Me.tbDisfrutadas)
        Me.gbVacaciones.Controls.Add(Me.lbPendientes)
        Me.gbVacaciones.Controls.Add(Me.tbPendientes)
        Me.gbVacaciones.Location = New System.Drawing.Point(10, 484)
        Me.gbVacaciones.Name = "gbVacaciones"
        Me.gbVacaciones.Size = New System.Drawing.Size(330, 68)
        Me.gbVacaciones.TabIndex = 2
        Me.gbVacaciones.TabStop = False
        Me.gbVacaciones.Text = "Vacaciones"
        '
        'lbDiasVac
        '
        Me.lbDiasVac.Location = New System.Drawing.Point(8, 18)
        Me.lbDiasVac.Name = "lbDiasVac"
        Me.lbDiasVac.Size = New System.Drawing.Size(100, 16)
        Me.lbDiasVac.Text = "Asignadas"
        '
        'nudDiasVac
        '
        Me.nudDiasVac.Location = New System.Drawing.Point(8, 38)
        Me.nudDiasVac.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.nudDiasVac.Name = "nudDiasVac"
        Me.nudDiasVac.Size = New System.Drawing.Size(96, 20)
        Me.nudDiasVac.TabIndex = 0
        '
        'lbDisfrutadas
        '
        Me.lbDisfrutadas.Location = New System.Drawing.Point(116, 18)
        Me.lbDisfrutadas.Name = "lbDisfrutadas"
        Me.lbDisfrutadas.Size = New System.Drawing.Size(100, 16)
        Me.lbDisfrutadas.Text = "Disfrutadas"
        '
        'tbDisfrutadas
        '
        Me.tbDisfrutadas.Location = New System.Drawing.Point(116, 38)
        Me.tbDisfrutadas.Name = "tbDisfrutadas"
        Me.tbDisfrutadas.ReadOnly = True
        Me.tbDisfrutadas.Size = New System.Drawing.Size(96, 20)
        Me.tbDisfrutadas.TabStop = False
        Me.tbDisfrutadas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbPendientes
        '
        Me.lbPendientes.Location = New System.Drawing.Point(224, 18)
        Me.lbPendientes.Name = "lbPendientes"
        Me.lbPendientes.Size = New System.Drawing.Size(100, 16)
        Me.lbPendientes.Text = "Pendientes"
        '
        'tbPendientes
        '
        Me.tbPendientes.Location = New System.Drawing.Point(224, 38)
        Me.tbPendientes.Name = "tbPendientes"
        Me.tbPendientes.ReadOnly = True
        Me.tbPendientes.Size = New System.Drawing.Size(96, 20)
        Me.tbPendientes.TabStop = False
        Me.tbPendientes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gbHoras
        '
        Me.gbHoras.Controls.Add(Me.lbHorasConv)
        Me.gbHoras.Controls.Add(Me.nudHorasConv)
        Me.gbHoras.Controls.Add(Me.lbHorasAsignadas)
        Me.gbHoras.Controls.Add(Me.tbHorasAsignadas)
        Me.gbHoras.Location = New System.Drawing.Point(348, 484)
        Me.gbHoras.Name = "gbHoras"
        Me.gbHoras.Size = New System.Drawing.Size(222, 68)
        Me.gbHoras.TabIndex = 3
        Me.gbHoras.TabStop = False
        Me.gbHoras.Text = "Horas"
        '
        'lbHorasConv
        '
        Me.lbHorasConv.Location = New System.Drawing.Point(8, 18)
        Me.lbHorasConv.Name = "lbHorasConv"
        Me.lbHorasConv.Size = New System.Drawing.Size(100, 16)
        Me.lbHorasConv.Text = "Convenio"
        '
        'nudHorasConv
        '
        Me.nudHorasConv.Location = New System.Drawing.Point(8, 38)
        Me.nudHorasConv.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudHorasConv.Name = "nudHorasConv"
        Me.nudHorasConv.Size = New System.Drawing.Size(96, 20)
        Me.nudHorasConv.TabIndex = 0
        '
        'lbHorasAsignadas
        '
        Me.lbHorasAsignadas.Location = New System.Drawing.Point(116, 18)
        Me.lbHorasAsignadas.Name = "lbHorasAsignadas"
        Me.lbHorasAsignadas.Size = New System.Drawing.Size(100, 16)
        Me.lbHorasAsignadas.Text = "Asignadas"
        '
        'tbHorasAsignadas
        '
        Me.tbHorasAsignadas.Location = New System.Drawing.Point(116, 38)
        Me.tbHorasAsignadas.Name = "tbHorasAsignadas"
        Me.tbHorasAsignadas.ReadOnly = True
        Me.tbHorasAsignadas.Size = New System.Drawing.Size(96, 20)
        Me.tbHorasAsignadas.TabStop = False
        Me.tbHorasAsignadas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbComentario
        '
        Me.lbComentario.Location = New System.Drawing.Point(580, 486)
        Me.lbComentario.Name = "lbComentario"
        Me.lbComentario.Size = New System.Drawing.Size(300, 16)
        Me.lbComentario.Text = "Comentario"
        '
        'tbComentario
        '
        Me.tbComentario.Location = New System.Drawing.Point(580, 504)
        Me.tbComentario.Multiline = True
        Me.tbComentario.Name = "tbComentario"
        Me.tbComentario.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbComentario.Size = New System.Drawing.Size(370, 48)
        Me.tbComentario.TabIndex = 4
        '
        'btGuardar
        '
        Me.btGuardar.BackColor = System.Drawing.Color.Green
        Me.btGuardar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btGuardar.ForeColor = System.Drawing.Color.White
        Me.btGuardar.Location = New System.Drawing.Point(962, 490)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(90, 28)
        Me.btGuardar.TabIndex = 5
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = False
        '
        'btCancelar
        '
        Me.btCancelar.BackColor = System.Drawing.Color.Red
        Me.btCancelar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btCancelar.ForeColor = System.Drawing.Color.White
        Me.btCancelar.Location = New System.Drawing.Point(962, 524)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btCancelar.TabIndex = 6
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = False
        '
        'frmCalendarioMod
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1062, 560)
        Me.Controls.Add(Me.flpMeses)
        Me.Controls.Add(Me.dgvTurnos)
        Me.Controls.Add(Me.gbVacaciones)
        Me.Controls.Add(Me.gbHoras)
        Me.Controls.Add(Me.lbComentario)
        Me.Controls.Add(Me.tbComentario)
        Me.Controls.Add(Me.btGuardar)
        Me.Controls.Add(Me.btCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalendarioMod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Calendario"
        CType(Me.dgvTurnos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVacaciones.ResumeLayout(False)
        Me.gbVacaciones.PerformLayout()
        CType(Me.nudDiasVac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbHoras.ResumeLayout(False)
        Me.gbHoras.PerformLayout()
        CType(Me.nudHorasConv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents flpMeses As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents dgvTurnos As System.Windows.Forms.DataGridView
    Friend WithEvents gbVacaciones As System.Windows.Forms.GroupBox
    Friend WithEvents lbDiasVac As System.Windows.Forms.Label
    Friend WithEvents nudDiasVac As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbDisfrutadas As System.Windows.Forms.Label
    Friend WithEvents tbDisfrutadas As System.Windows.Forms.TextBox
    Friend WithEvents lbPendientes As System.Windows.Forms.Label
    Friend WithEvents tbPendientes As System.Windows.Forms.TextBox
    Friend WithEvents gbHoras As System.Windows.Forms.GroupBox
    Friend WithEvents lbHorasConv As System.Windows.Forms.Label
    Friend WithEvents nudHorasConv As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbHorasAsignadas As System.Windows.Forms.Label
    Friend WithEvents tbHorasAsignadas As System.Windows.Forms.TextBox
    Friend WithEvents lbComentario As System.Windows.Forms.Label
    Friend WithEvents tbComentario As System.Windows.Forms.TextBox
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
End Class
