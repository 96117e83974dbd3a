<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.tbcImport = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.tbConfiguracion = New System.Windows.Forms.TextBox()
        Me.cmbConfiguracion = New System.Windows.Forms.ComboBox()
        Me.lbConfiguracion = New System.Windows.Forms.Label()
        Me.btnSiguienteTbp1 = New System.Windows.Forms.Button()
        Me.btnAtrasTbp1 = New System.Windows.Forms.Button()
        Me.lbVistaPrevia = New System.Windows.Forms.Label()
        Me.dgvImport = New System.Windows.Forms.DataGridView()
        Me.tbSeparador = New System.Windows.Forms.TextBox()
        Me.lbSeparador = New System.Windows.Forms.Label()
        Me.btnCancelarTbp1 = New System.Windows.Forms.Button()
        Me.chkCampos = New System.Windows.Forms.CheckBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.lbRutaCSV = New System.Windows.Forms.Label()
        Me.tbRutaCSV = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnGuardarTbp2 = New System.Windows.Forms.Button()
        Me.dgvCampos = New System.Windows.Forms.DataGridView()
        Me.btnSiguienteTbp2 = New System.Windows.Forms.Button()
        Me.btnAtrasTbp2 = New System.Windows.Forms.Button()
        Me.btnCancelarTbp2 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lbImportLog = New System.Windows.Forms.Label()
        Me.pgbBarraProgreso = New System.Windows.Forms.ProgressBar()
        Me.btnImportarTbp3 = New System.Windows.Forms.Button()
        Me.btnAtrasTbp3 = New System.Windows.Forms.Button()
        Me.btnCancelarTbp3 = New System.Windows.Forms.Button()
        Me.rtbLog = New System.Windows.Forms.RichTextBox()
        Me.tbcImport.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvCampos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcImport
        '
        Me.tbcImport.Controls.Add(Me.TabPage1)
        Me.tbcImport.Controls.Add(Me.TabPage2)
        Me.tbcImport.Controls.Add(Me.TabPage3)
        Me.tbcImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcImport.Location = New System.Drawing.Point(0, 0)
        Me.tbcImport.Name = "tbcImport"
        Me.tbcImport.SelectedIndex = 0
        Me.tbcImport.Size = New System.Drawing.Size(655, 388)
        Me.tbcImport.TabIndex = 0
        Me.tbcImport.TabStop = False
        Me.tbcImport.Tag = ""
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.tbConfiguracion)
        Me.TabPage1.Controls.Add(Me.cmbConfiguracion)
        Me.TabPage1.Controls.Add(Me.lbConfiguracion)
        Me.TabPage1.Controls.Add(Me.btnSiguienteTbp1)
        Me.TabPage1.Controls.Add(Me.btnAtrasTbp1)
        Me.TabPage1.Controls.Add(Me.lbVistaPrevia)
        Me.TabPage1.Controls.Add(Me.dgvImport)
        Me.TabPage1.Controls.Add(Me.tbSeparador)
        Me.TabPage1.Controls.Add(Me.lbSeparador)
        Me.TabPage1.Controls.Add(Me.btnCancelarTbp1)
        Me.TabPage1.Controls.Add(Me.chkCampos)
        Me.TabPage1.Controls.Add(Me.btnBuscar)
        Me.TabPage1.Controls.Add(Me.lbRutaCSV)
        Me.TabPage1.Controls.Add(Me.tbRutaCSV)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(647, 362)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(20, 14)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(143, 13)
        Me.LinkLabel1.TabIndex = 113
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda importación en la web"
        '
        'tbConfiguracion
        '
        Me.tbConfiguracion.BackColor = System.Drawing.Color.Black
        Me.tbConfiguracion.Location = New System.Drawing.Point(564, 97)
        Me.tbConfiguracion.Name = "tbConfiguracion"
        Me.tbConfiguracion.Size = New System.Drawing.Size(29, 20)
        Me.tbConfiguracion.TabIndex = 112
        Me.tbConfiguracion.Visible = False
        '
        'cmbConfiguracion
        '
        Me.cmbConfiguracion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConfiguracion.FormattingEnabled = True
        Me.cmbConfiguracion.Location = New System.Drawing.Point(293, 97)
        Me.cmbConfiguracion.Name = "cmbConfiguracion"
        Me.cmbConfiguracion.Size = New System.Drawing.Size(254, 21)
        Me.cmbConfiguracion.TabIndex = 0
        '
        'lbConfiguracion
        '
        Me.lbConfiguracion.AutoSize = True
        Me.lbConfiguracion.Location = New System.Drawing.Point(215, 105)
        Me.lbConfiguracion.Name = "lbConfiguracion"
        Me.lbConfiguracion.Size = New System.Drawing.Size(72, 13)
        Me.lbConfiguracion.TabIndex = 111
        Me.lbConfiguracion.Text = "Configuración"
        '
        'btnSiguienteTbp1
        '
        Me.btnSiguienteTbp1.Location = New System.Drawing.Point(472, 331)
        Me.btnSiguienteTbp1.Name = "btnSiguienteTbp1"
        Me.btnSiguienteTbp1.Size = New System.Drawing.Size(75, 23)
        Me.btnSiguienteTbp1.TabIndex = 6
        Me.btnSiguienteTbp1.Text = "Siguiente >"
        Me.btnSiguienteTbp1.UseVisualStyleBackColor = True
        '
        'btnAtrasTbp1
        '
        Me.btnAtrasTbp1.Location = New System.Drawing.Point(391, 331)
        Me.btnAtrasTbp1.Name = "btnAtrasTbp1"
        Me.btnAtrasTbp1.Size = New System.Drawing.Size(75, 23)
        Me.btnAtrasTbp1.TabIndex = 5
        Me.btnAtrasTbp1.Text = "< Atras"
        Me.btnAtrasTbp1.UseVisualStyleBackColor = True
        '
        'lbVistaPrevia
        '
        Me.lbVistaPrevia.AutoSize = True
        Me.lbVistaPrevia.Location = New System.Drawing.Point(20, 105)
        Me.lbVistaPrevia.Name = "lbVistaPrevia"
        Me.lbVistaPrevia.Size = New System.Drawing.Size(63, 13)
        Me.lbVistaPrevia.TabIndex = 109
        Me.lbVistaPrevia.Text = "Vista Previa"
        '
        'dgvImport
        '
        Me.dgvImport.AllowUserToAddRows = False
        Me.dgvImport.AllowUserToDeleteRows = False
        Me.dgvImport.AllowUserToResizeRows = False
        Me.dgvImport.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvImport.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvImport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImport.Location = New System.Drawing.Point(23, 131)
        Me.dgvImport.MultiSelect = False
        Me.dgvImport.Name = "dgvImport"
        Me.dgvImport.ReadOnly = True
        Me.dgvImport.RowHeadersVisible = False
        Me.dgvImport.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvImport.Size = New System.Drawing.Size(599, 185)
        Me.dgvImport.TabIndex = 110
        Me.dgvImport.TabStop = False
        '
        'tbSeparador
        '
        Me.tbSeparador.Location = New System.Drawing.Point(98, 66)
        Me.tbSeparador.Name = "tbSeparador"
        Me.tbSeparador.Size = New System.Drawing.Size(19, 20)
        Me.tbSeparador.TabIndex = 3
        '
        'lbSeparador
        '
        Me.lbSeparador.AutoSize = True
        Me.lbSeparador.Location = New System.Drawing.Point(20, 69)
        Me.lbSeparador.Name = "lbSeparador"
        Me.lbSeparador.Size = New System.Drawing.Size(56, 13)
        Me.lbSeparador.TabIndex = 108
        Me.lbSeparador.Text = "Separador"
        '
        'btnCancelarTbp1
        '
        Me.btnCancelarTbp1.Location = New System.Drawing.Point(564, 331)
        Me.btnCancelarTbp1.Name = "btnCancelarTbp1"
        Me.btnCancelarTbp1.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelarTbp1.TabIndex = 7
        Me.btnCancelarTbp1.Text = "Cancelar"
        Me.btnCancelarTbp1.UseVisualStyleBackColor = True
        '
        'chkCampos
        '
        Me.chkCampos.AutoSize = True
        Me.chkCampos.Location = New System.Drawing.Point(146, 68)
        Me.chkCampos.Name = "chkCampos"
        Me.chkCampos.Size = New System.Drawing.Size(206, 17)
        Me.chkCampos.TabIndex = 4
        Me.chkCampos.Text = "Nombre de campos en la primera linea"
        Me.chkCampos.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.Location = New System.Drawing.Point(542, 42)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(24, 20)
        Me.btnBuscar.TabIndex = 2
        Me.btnBuscar.Text = "..."
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'lbRutaCSV
        '
        Me.lbRutaCSV.AutoSize = True
        Me.lbRutaCSV.Location = New System.Drawing.Point(20, 45)
        Me.lbRutaCSV.Name = "lbRutaCSV"
        Me.lbRutaCSV.Size = New System.Drawing.Size(67, 13)
        Me.lbRutaCSV.TabIndex = 102
        Me.lbRutaCSV.Text = "Archivo CSV"
        '
        'tbRutaCSV
        '
        Me.tbRutaCSV.Location = New System.Drawing.Point(98, 42)
        Me.tbRutaCSV.Name = "tbRutaCSV"
        Me.tbRutaCSV.ReadOnly = True
        Me.tbRutaCSV.Size = New System.Drawing.Size(438, 20)
        Me.tbRutaCSV.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnGuardarTbp2)
        Me.TabPage2.Controls.Add(Me.dgvCampos)
        Me.TabPage2.Controls.Add(Me.btnSiguienteTbp2)
        Me.TabPage2.Controls.Add(Me.btnAtrasTbp2)
        Me.TabPage2.Controls.Add(Me.btnCancelarTbp2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(647, 362)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnGuardarTbp2
        '
        Me.btnGuardarTbp2.Location = New System.Drawing.Point(24, 331)
        Me.btnGuardarTbp2.Name = "btnGuardarTbp2"
        Me.btnGuardarTbp2.Size = New System.Drawing.Size(125, 23)
        Me.btnGuardarTbp2.TabIndex = 1
        Me.btnGuardarTbp2.Text = "Guardar Configuración"
        Me.btnGuardarTbp2.UseVisualStyleBackColor = True
        '
        'dgvCampos
        '
        Me.dgvCampos.AllowUserToAddRows = False
        Me.dgvCampos.AllowUserToDeleteRows = False
        Me.dgvCampos.AllowUserToResizeRows = False
        Me.dgvCampos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCampos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvCampos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCampos.Location = New System.Drawing.Point(24, 21)
        Me.dgvCampos.MultiSelect = False
        Me.dgvCampos.Name = "dgvCampos"
        Me.dgvCampos.ReadOnly = True
        Me.dgvCampos.RowHeadersVisible = False
        Me.dgvCampos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCampos.Size = New System.Drawing.Size(599, 287)
        Me.dgvCampos.TabIndex = 111
        Me.dgvCampos.TabStop = False
        '
        'btnSiguienteTbp2
        '
        Me.btnSiguienteTbp2.Location = New System.Drawing.Point(472, 331)
        Me.btnSiguienteTbp2.Name = "btnSiguienteTbp2"
        Me.btnSiguienteTbp2.Size = New System.Drawing.Size(75, 23)
        Me.btnSiguienteTbp2.TabIndex = 3
        Me.btnSiguienteTbp2.Text = "Siguiente >"
        Me.btnSiguienteTbp2.UseVisualStyleBackColor = True
        '
        'btnAtrasTbp2
        '
        Me.btnAtrasTbp2.Location = New System.Drawing.Point(391, 331)
        Me.btnAtrasTbp2.Name = "btnAtrasTbp2"
        Me.btnAtrasTbp2.Size = New System.Drawing.Size(75, 23)
        Me.btnAtrasTbp2.TabIndex = 2
        Me.btnAtrasTbp2.Text = "< Atras"
        Me.btnAtrasTbp2.UseVisualStyleBackColor = True
        '
        'btnCancelarTbp2
        '
        Me.btnCancelarTbp2.Location = New System.Drawing.Point(564, 331)
        Me.btnCancelarTbp2.Name = "btnCancelarTbp2"
        Me.btnCancelarTbp2.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelarTbp2.TabIndex = 4
        Me.btnCancelarTbp2.Text = "Cancelar"
        Me.btnCancelarTbp2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lbImportLog)
        Me.TabPage3.Controls.Add(Me.pgbBarraProgreso)
        Me.TabPage3.Controls.Add(Me.btnImportarTbp3)
        Me.TabPage3.Controls.Add(Me.btnAtrasTbp3)
        Me.TabPage3.Controls.Add(Me.btnCancelarTbp3)
        Me.TabPage3.Controls.Add(Me.rtbLog)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(647, 362)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lbImportLog
        '
        Me.lbImportLog.AutoSize = True
        Me.lbImportLog.Location = New System.Drawing.Point(21, 27)
        Me.lbImportLog.Name = "lbImportLog"
        Me.lbImportLog.Size = New System.Drawing.Size(123, 13)
        Me.lbImportLog.TabIndex = 115
        Me.lbImportLog.Text = "Estado de la importación"
        '
        'pgbBarraProgreso
        '
        Me.pgbBarraProgreso.Location = New System.Drawing.Point(24, 286)
        Me.pgbBarraProgreso.Name = "pgbBarraProgreso"
        Me.pgbBarraProgreso.Size = New System.Drawing.Size(599, 23)
        Me.pgbBarraProgreso.TabIndex = 114
        '
        'btnImportarTbp3
        '
        Me.btnImportarTbp3.Location = New System.Drawing.Point(472, 331)
        Me.btnImportarTbp3.Name = "btnImportarTbp3"
        Me.btnImportarTbp3.Size = New System.Drawing.Size(75, 23)
        Me.btnImportarTbp3.TabIndex = 2
        Me.btnImportarTbp3.Text = "Importar"
        Me.btnImportarTbp3.UseVisualStyleBackColor = True
        '
        'btnAtrasTbp3
        '
        Me.btnAtrasTbp3.Location = New System.Drawing.Point(391, 331)
        Me.btnAtrasTbp3.Name = "btnAtrasTbp3"
        Me.btnAtrasTbp3.Size = New System.Drawing.Size(75, 23)
        Me.btnAtrasTbp3.TabIndex = 1
        Me.btnAtrasTbp3.Text = "< Atras"
        Me.btnAtrasTbp3.UseVisualStyleBackColor = True
        '
        'btnCancelarTbp3
        '
        Me.btnCancelarTbp3.Location = New System.Drawing.Point(564, 331)
        Me.btnCancelarTbp3.Name = "btnCancelarTbp3"
        Me.btnCancelarTbp3.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelarTbp3.TabIndex = 3
        Me.btnCancelarTbp3.Text = "Cerrar"
        Me.btnCancelarTbp3.UseVisualStyleBackColor = True
        '
        'rtbLog
        '
        Me.rtbLog.Location = New System.Drawing.Point(24, 43)
        Me.rtbLog.Name = "rtbLog"
        Me.rtbLog.ReadOnly = True
        Me.rtbLog.Size = New System.Drawing.Size(599, 237)
        Me.rtbLog.TabIndex = 113
        Me.rtbLog.TabStop = False
        Me.rtbLog.Text = ""
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(655, 388)
        Me.Controls.Add(Me.tbcImport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmImport"
        Me.tbcImport.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgvImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvCampos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcImport As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnSiguienteTbp1 As System.Windows.Forms.Button
    Friend WithEvents btnAtrasTbp1 As System.Windows.Forms.Button
    Friend WithEvents lbVistaPrevia As System.Windows.Forms.Label
    Friend WithEvents dgvImport As System.Windows.Forms.DataGridView
    Friend WithEvents tbSeparador As System.Windows.Forms.TextBox
    Friend WithEvents lbSeparador As System.Windows.Forms.Label
    Friend WithEvents btnCancelarTbp1 As System.Windows.Forms.Button
    Friend WithEvents chkCampos As System.Windows.Forms.CheckBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents lbRutaCSV As System.Windows.Forms.Label
    Friend WithEvents tbRutaCSV As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnSiguienteTbp2 As System.Windows.Forms.Button
    Friend WithEvents btnAtrasTbp2 As System.Windows.Forms.Button
    Friend WithEvents btnCancelarTbp2 As System.Windows.Forms.Button
    Friend WithEvents dgvCampos As System.Windows.Forms.DataGridView
    Friend WithEvents cmbConfiguracion As System.Windows.Forms.ComboBox
    Friend WithEvents lbConfiguracion As System.Windows.Forms.Label
    Friend WithEvents btnGuardarTbp2 As System.Windows.Forms.Button
    Friend WithEvents tbConfiguracion As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnImportarTbp3 As System.Windows.Forms.Button
    Friend WithEvents btnAtrasTbp3 As System.Windows.Forms.Button
    Friend WithEvents btnCancelarTbp3 As System.Windows.Forms.Button
    Friend WithEvents rtbLog As System.Windows.Forms.RichTextBox
    Friend WithEvents pgbBarraProgreso As System.Windows.Forms.ProgressBar
    Friend WithEvents lbImportLog As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
