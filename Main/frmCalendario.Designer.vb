<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalendario
    Inherits frmContainerGrid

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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalendario))
        Me.dgvCalendario = New System.Windows.Forms.DataGridView()
        Me.cmsGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiAñadirGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEditarGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiBorrarGrid = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgvCalendario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvCalendario
        '
        Me.dgvCalendario.AllowUserToAddRows = False
        Me.dgvCalendario.AllowUserToDeleteRows = False
        Me.dgvCalendario.AllowUserToResizeRows = False
        Me.dgvCalendario.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCalendario.BackgroundColor = System.Drawing.Color.White
        Me.dgvCalendario.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCalendario.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCalendario.ColumnHeadersHeight = 24
        Me.dgvCalendario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCalendario.ContextMenuStrip = Me.cmsGrid
        Me.dgvCalendario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCalendario.Location = New System.Drawing.Point(0, 23)
        Me.dgvCalendario.MultiSelect = False
        Me.dgvCalendario.Name = "dgvCalendario"
        Me.dgvCalendario.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCalendario.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCalendario.RowHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        Me.dgvCalendario.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCalendario.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvCalendario.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgvCalendario.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.dgvCalendario.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.dgvCalendario.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCalendario.Size = New System.Drawing.Size(1039, 488)
        Me.dgvCalendario.TabIndex = 3
        '
        'cmsGrid
        '
        Me.cmsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAñadirGrid, Me.tsmiEditarGrid, Me.tsmiBorrarGrid})
        Me.cmsGrid.Name = "cmsGrid"
        Me.cmsGrid.Size = New System.Drawing.Size(106, 70)
        '
        'tsmiAñadirGrid
        '
        Me.tsmiAñadirGrid.Image = Global.Main.My.Resources.Resources.add
        Me.tsmiAñadirGrid.Name = "tsmiAñadirGrid"
        Me.tsmiAñadirGrid.Size = New System.Drawing.Size(105, 22)
        Me.tsmiAñadirGrid.Text = "Añadir"
        '
        'tsmiEditarGrid
        '
        Me.tsmiEditarGrid.Image = Global.Main.My.Resources.Resources.edit
        Me.tsmiEditarGrid.Name = "tsmiEditarGrid"
        Me.tsmiEditarGrid.Size = New System.Drawing.Size(105, 22)
        Me.tsmiEditarGrid.Text = "Editar"
        '
        'tsmiBorrarGrid
        '
        Me.tsmiBorrarGrid.Image = Global.Main.My.Resources.Resources.delete
        Me.tsmiBorrarGrid.Name = "tsmiBorrarGrid"
        Me.tsmiBorrarGrid.Size = New System.Drawing.Size(105, 22)
        Me.tsmiBorrarGrid.Text = "Borrar"
        '
        'frmCalendario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1039, 511)
        Me.Controls.Add(Me.dgvCalendario)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCalendario"
        Me.ShowInTaskbar = False
        Me.Text = "frmCalendario"
        Me.Controls.SetChildIndex(Me.dgvCalendario, 0)
        CType(Me.dgvCalendario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvCalendario As System.Windows.Forms.DataGridView
    Friend WithEvents cmsGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiAñadirGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEditarGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBorrarGrid As System.Windows.Forms.ToolStripMenuItem
End Class
