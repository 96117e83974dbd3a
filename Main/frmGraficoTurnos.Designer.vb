<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraficoTurnos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraficoTurnos))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbAbrir = New System.Windows.Forms.ToolStripButton
        Me.gbFiltro = New System.Windows.Forms.GroupBox
        Me.lstDepartamentos = New System.Windows.Forms.CheckedListBox
        Me.chkTodosLosDepart = New System.Windows.Forms.CheckBox
        Me.cmbMes = New System.Windows.Forms.ComboBox
        Me.lbMes = New System.Windows.Forms.Label
        Me.chkTodoAnyo = New System.Windows.Forms.CheckBox
        Me.lbAnyo = New System.Windows.Forms.Label
        Me.nudAnyo = New System.Windows.Forms.NumericUpDown
        Me.lbDepartamento = New System.Windows.Forms.Label
        Me.btCrearInforme = New System.Windows.Forms.Button
        Me.stbEstado = New System.Windows.Forms.StatusStrip
        Me.lbEstado = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip1.SuspendLayout()
        Me.gbFiltro.SuspendLayout()
        CType(Me.nudAnyo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stbEstado.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAbrir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(458, 37)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbAbrir
        '
        Me.tsbAbrir.AutoSize = False
        Me.tsbAbrir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAbrir.Image = My.Resources.Resources.folder
        Me.tsbAbrir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAbrir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAbrir.Name = "tsbAbrir"
        Me.tsbAbrir.Size = New System.Drawing.Size(37, 37)
        Me.tsbAbrir.Text = "ToolStripButton1"
        '
        'gbFiltro
        '
        Me.gbFiltro.Controls.Add(Me.lstDepartamentos)
        Me.gbFiltro.Controls.Add(Me.chkTodosLosDepart)
        Me.gbFiltro.Controls.Add(Me.cmbMes)
        Me.gbFiltro.Controls.Add(Me.lbMes)
        Me.gbFiltro.Controls.Add(Me.chkTodoAnyo)
        Me.gbFiltro.Controls.Add(Me.lbAnyo)
        Me.gbFiltro.Controls.Add(Me.nudAnyo)
        Me.gbFiltro.Controls.Add(Me.lbDepartamento)
        Me.gbFiltro.Location = New System.Drawing.Point(12, 40)
        Me.gbFiltro.Name = "gbFiltro"
        Me.gbFiltro.Size = New System.Drawing.Size(430, 373)
        Me.gbFiltro.TabIndex = 1
        Me.gbFiltro.TabStop = False
        '
        'lstDepartamentos
        '
        Me.lstDepartamentos.FormattingEnabled = True
        Me.lstDepartamentos.Location = New System.Drawing.Point(106, 118)
        Me.lstDepartamentos.Name = "lstDepartamentos"
        Me.lstDepartamentos.Size = New System.Drawing.Size(318, 244)
        Me.lstDepartamentos.TabIndex = 14
        '
        'chkTodosLosDepart
        '
        Me.chkTodosLosDepart.AutoSize = True
        Me.chkTodosLosDepart.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTodosLosDepart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkTodosLosDepart.Location = New System.Drawing.Point(223, 54)
        Me.chkTodosLosDepart.Name = "chkTodosLosDepart"
        Me.chkTodosLosDepart.Size = New System.Drawing.Size(140, 17)
        Me.chkTodosLosDepart.TabIndex = 13
        Me.chkTodosLosDepart.Text = "Todos los departamentos"
        Me.chkTodosLosDepart.UseVisualStyleBackColor = True
        '
        'cmbMes
        '
        Me.cmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMes.FormattingEnabled = True
        Me.cmbMes.Location = New System.Drawing.Point(106, 88)
        Me.cmbMes.Name = "cmbMes"
        Me.cmbMes.Size = New System.Drawing.Size(318, 21)
        Me.cmbMes.TabIndex = 12
        '
        'lbMes
        '
        Me.lbMes.AutoSize = True
        Me.lbMes.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbMes.Location = New System.Drawing.Point(63, 91)
        Me.lbMes.Name = "lbMes"
        Me.lbMes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbMes.Size = New System.Drawing.Size(27, 13)
        Me.lbMes.TabIndex = 11
        Me.lbMes.Text = "Mes"
        '
        'chkTodoAnyo
        '
        Me.chkTodoAnyo.AutoSize = True
        Me.chkTodoAnyo.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTodoAnyo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkTodoAnyo.Location = New System.Drawing.Point(106, 54)
        Me.chkTodoAnyo.Name = "chkTodoAnyo"
        Me.chkTodoAnyo.Size = New System.Drawing.Size(80, 17)
        Me.chkTodoAnyo.TabIndex = 10
        Me.chkTodoAnyo.Text = "Todo el Año"
        Me.chkTodoAnyo.UseVisualStyleBackColor = True
        '
        'lbAnyo
        '
        Me.lbAnyo.AutoSize = True
        Me.lbAnyo.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAnyo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbAnyo.Location = New System.Drawing.Point(63, 21)
        Me.lbAnyo.Name = "lbAnyo"
        Me.lbAnyo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbAnyo.Size = New System.Drawing.Size(26, 13)
        Me.lbAnyo.TabIndex = 7
        Me.lbAnyo.Text = "Año"
        '
        'nudAnyo
        '
        Me.nudAnyo.Location = New System.Drawing.Point(106, 19)
        Me.nudAnyo.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudAnyo.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudAnyo.Name = "nudAnyo"
        Me.nudAnyo.Size = New System.Drawing.Size(59, 20)
        Me.nudAnyo.TabIndex = 6
        Me.nudAnyo.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lbDepartamento
        '
        Me.lbDepartamento.AutoSize = True
        Me.lbDepartamento.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDepartamento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbDepartamento.Location = New System.Drawing.Point(14, 118)
        Me.lbDepartamento.Name = "lbDepartamento"
        Me.lbDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbDepartamento.Size = New System.Drawing.Size(75, 13)
        Me.lbDepartamento.TabIndex = 8
        Me.lbDepartamento.Text = "Departamento"
        '
        'btCrearInforme
        '
        Me.btCrearInforme.BackColor = System.Drawing.Color.Green
        Me.btCrearInforme.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btCrearInforme.ForeColor = System.Drawing.Color.White
        Me.btCrearInforme.Location = New System.Drawing.Point(336, 419)
        Me.btCrearInforme.Name = "btCrearInforme"
        Me.btCrearInforme.Size = New System.Drawing.Size(106, 31)
        Me.btCrearInforme.TabIndex = 12
        Me.btCrearInforme.Text = "Crear Informe"
        Me.btCrearInforme.UseVisualStyleBackColor = False
        '
        'stbEstado
        '
        Me.stbEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbEstado})
        Me.stbEstado.Location = New System.Drawing.Point(0, 454)
        Me.stbEstado.Name = "stbEstado"
        Me.stbEstado.Size = New System.Drawing.Size(458, 22)
        Me.stbEstado.TabIndex = 14
        '
        'lbEstado
        '
        Me.lbEstado.Name = "lbEstado"
        Me.lbEstado.Size = New System.Drawing.Size(0, 17)
        '
        'frmGraficoTurnos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(458, 476)
        Me.ControlBox = False
        Me.Controls.Add(Me.stbEstado)
        Me.Controls.Add(Me.btCrearInforme)
        Me.Controls.Add(Me.gbFiltro)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGraficoTurnos"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmGraficoTurnos"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gbFiltro.ResumeLayout(False)
        Me.gbFiltro.PerformLayout()
        CType(Me.nudAnyo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stbEstado.ResumeLayout(False)
        Me.stbEstado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAbrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbFiltro As System.Windows.Forms.GroupBox
    Friend WithEvents lbAnyo As System.Windows.Forms.Label
    Friend WithEvents nudAnyo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbDepartamento As System.Windows.Forms.Label
    Friend WithEvents chkTodoAnyo As System.Windows.Forms.CheckBox
    Friend WithEvents cmbMes As System.Windows.Forms.ComboBox
    Friend WithEvents lbMes As System.Windows.Forms.Label
    Friend WithEvents btCrearInforme As System.Windows.Forms.Button
    Friend WithEvents stbEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents lbEstado As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkTodosLosDepart As System.Windows.Forms.CheckBox
    Friend WithEvents lstDepartamentos As System.Windows.Forms.CheckedListBox
End Class
