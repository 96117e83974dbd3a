Imports Microsoft.Office.Interop
Imports BDInterfazLink

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCalendariosRpt
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer, and then managed objects such as
        ' components must not be touched. components stays Nothing if the designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whatever disposing is, so the base form still releases its handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalendariosRpt))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAbrir = New System.Windows.Forms.ToolStripButton()
        Me.tsbPlantilla = New System.Windows.Forms.ToolStripButton()
        Me.nudAnyo = New System.Windows.Forms.NumericUpDown()
        Me.lbAnyo = New System.Windows.Forms.Label()
        Me.lbDepartamento = New System.Windows.Forms.Label()
        Me.lbUsuario = New System.Windows.Forms.Label()
        Me.cmbDepartamento = New System.Windows.Forms.ComboBox()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.dgvUsuarios = New System.Windows.Forms.DataGridView()
        Me.gbFiltro = New System.Windows.Forms.GroupBox()
        Me.chkCalendarioDepartamento = New System.Windows.Forms.CheckBox()
        Me.chkCalendarioGeneral = New System.Windows.Forms.CheckBox()
        Me.chkEnviarMail = New System.Windows.Forms.CheckBox()
        Me.chkIncluirTurnos = New System.Windows.Forms.CheckBox()
        Me.pbFiltroUsuarios = New System.Windows.Forms.PictureBox()
        Me.btCrearInforme = New System.Windows.Forms.Button()
        Me.stbEstado = New System.Windows.Forms.StatusStrip()
        Me.lbEstado = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.nudAnyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFiltro.SuspendLayout()
        CType(Me.pbFiltroUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stbEstado.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAbrir, Me.tsbPlantilla})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(463, 37)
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
        'tsbPlantilla
        '
        Me.tsbPlantilla.AutoSize = False
        Me.tsbPlantilla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPlantilla.Image = My.Resources.Resources.page_edit
        Me.tsbPlantilla.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPlantilla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPlantilla.Name = "tsbPlantilla"
        Me.tsbPlantilla.Size = New System.Drawing.Size(37, 37)
        Me.tsbPlantilla.Text = "ToolStripButton1"
        '
        'nudAnyo
        '
        Me.nudAnyo.Location = New System.Drawing.Point(98, 19)
        Me.nudAnyo.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudAnyo.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudAnyo.Name = "nudAnyo"
        Me.nudAnyo.Size = New System.Drawing.Size(59, 20)
        Me.nudAnyo.TabIndex = 1
        Me.nudAnyo.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lbAnyo
        '
        Me.lbAnyo.AutoSize = True
        Me.lbAnyo.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbAnyo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbAnyo.Location = New System.Drawing.Point(59, 22)
        Me.lbAnyo.Name = "lbAnyo"
        Me.lbAnyo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbAnyo.Size = New System.Drawing.Size(26, 13)
        Me.lbAnyo.TabIndex = 2
        Me.lbAnyo.Text = "Año"
        '
        'lbDepartamento
        '
        Me.lbDepartamento.AutoSize = True
        Me.lbDepartamento.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbDepartamento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbDepartamento.Location = New System.Drawing.Point(6, 72)
        Me.lbDepartamento.Name = "lbDepartamento"
        Me.lbDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbDepartamento.Size = New System.Drawing.Size(79, 14)
        Me.lbDepartamento.TabIndex = 3
        Me.lbDepartamento.Text = "Departamento"
        '
        'lbUsuario
        '
        Me.lbUsuario.AutoSize = True
        Me.lbUsuario.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbUsuario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbUsuario.Location = New System.Drawing.Point(40, 122)
        Me.lbUsuario.Name = "lbUsuario"
        Me.lbUsuario.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbUsuario.Size = New System.Drawing.Size(45, 14)
        Me.lbUsuario.TabIndex = 4
        Me.lbUsuario.Text = "Usuario"
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(98, 72)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(323, 21)
        Me.cmbDepartamento.TabIndex = 5
        '
        'tbUsuario
        '
        Me.tbUsuario.Location = New System.Drawing.Point(98, 119)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.Size = New System.Drawing.Size(297, 20)
        Me.tbUsuario.TabIndex = 6
        '
        'dgvUsuarios
        '
        Me.dgvUsuarios.AllowUserToAddRows = False
        Me.dgvUsuarios.AllowUserToDeleteRows = False
        Me.dgvUsuarios.AllowUserToResizeColumns = False
        Me.dgvUsuarios.AllowUserToResizeRows = False
        Me.dgvUsuarios.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvUsuarios.BackgroundColor = System.Drawing.Color.White
        Me.dgvUsuarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUsuarios.ColumnHeadersVisible = False
        Me.dgvUsuarios.Location = New System.Drawing.Point(98, 145)
        Me.dgvUsuarios.Name = "dgvUsuarios"
        Me.dgvUsuarios.ReadOnly = True
        Me.dgvUsuarios.RowHeadersVisible = False
        Me.dgvUsuarios.Size = New System.Drawing.Size(323, 214)
        Me.dgvUsuarios.TabIndex = 9
        '
        'gbFiltro
        '
        Me.gbFiltro.Controls.Add(Me.chkCalendarioDepartamento)
        Me.gbFiltro.Controls.Add(Me.chkCalendarioGeneral)
        Me.gbFiltro.Controls.Add(Me.chkEnviarMail)
        Me.gbFiltro.Controls.Add(Me.chkIncluirTurnos)
        Me.gbFiltro.Controls.Add(Me.lbAnyo)
        Me.gbFiltro.Controls.Add(Me.dgvUsuarios)
        Me.gbFiltro.Controls.Add(Me.nudAnyo)
        Me.gbFiltro.Controls.Add(Me.pbFiltroUsuarios)
        Me.gbFiltro.Controls.Add(Me.lbDepartamento)
        Me.gbFiltro.Controls.Add(Me.tbUsuario)
        Me.gbFiltro.Controls.Add(Me.lbUsuario)
        Me.gbFiltro.Controls.Add(Me.cmbDepartamento)
        Me.gbFiltro.Location = New System.Drawing.Point(12, 40)
        Me.gbFiltro.Name = "gbFiltro"
        Me.gbFiltro.Size = New System.Drawing.Size(439, 398)
        Me.gbFiltro.TabIndex = 10
        Me.gbFiltro.TabStop = False
        '
        'chkCalendarioDepartamento
        '
        Me.chkCalendarioDepartamento.AutoSize = True
        Me.chkCalendarioDepartamento.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkCalendarioDepartamento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkCalendarioDepartamento.Location = New System.Drawing.Point(98, 99)
        Me.chkCalendarioDepartamento.Name = "chkCalendarioDepartamento"
        Me.chkCalendarioDepartamento.Size = New System.Drawing.Size(169, 18)
        Me.chkCalendarioDepartamento.TabIndex = 13
        Me.chkCalendarioDepartamento.Text = "Calendario del departamento"
        Me.chkCalendarioDepartamento.UseVisualStyleBackColor = True
        '
        'chkCalendarioGeneral
        '
        Me.chkCalendarioGeneral.AutoSize = True
        Me.chkCalendarioGeneral.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkCalendarioGeneral.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkCalendarioGeneral.Location = New System.Drawing.Point(98, 45)
        Me.chkCalendarioGeneral.Name = "chkCalendarioGeneral"
        Me.chkCalendarioGeneral.Size = New System.Drawing.Size(118, 18)
        Me.chkCalendarioGeneral.TabIndex = 12
        Me.chkCalendarioGeneral.Text = "Calendario general"
        Me.chkCalendarioGeneral.UseVisualStyleBackColor = True
        '
        'chkEnviarMail
        '
        Me.chkEnviarMail.AutoSize = True
        Me.chkEnviarMail.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkEnviarMail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkEnviarMail.Location = New System.Drawing.Point(339, 365)
        Me.chkEnviarMail.Name = "chkEnviarMail"
        Me.chkEnviarMail.Size = New System.Drawing.Size(82, 18)
        Me.chkEnviarMail.TabIndex = 11
        Me.chkEnviarMail.Text = "Enviar Mail"
        Me.chkEnviarMail.UseVisualStyleBackColor = True
        '
        'chkIncluirTurnos
        '
        Me.chkIncluirTurnos.AutoSize = True
        Me.chkIncluirTurnos.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkIncluirTurnos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkIncluirTurnos.Location = New System.Drawing.Point(98, 365)
        Me.chkIncluirTurnos.Name = "chkIncluirTurnos"
        Me.chkIncluirTurnos.Size = New System.Drawing.Size(131, 18)
        Me.chkIncluirTurnos.TabIndex = 10
        Me.chkIncluirTurnos.Text = "Incluir Horario Turnos"
        Me.chkIncluirTurnos.UseVisualStyleBackColor = True
        '
        'pbFiltroUsuarios
        '
        Me.pbFiltroUsuarios.Image = My.Resources.Resources.search
        Me.pbFiltroUsuarios.Location = New System.Drawing.Point(401, 119)
        Me.pbFiltroUsuarios.Name = "pbFiltroUsuarios"
        Me.pbFiltroUsuarios.Size = New System.Drawing.Size(20, 20)
        Me.pbFiltroUsuarios.TabIndex = 8
        Me.pbFiltroUsuarios.TabStop = False
        '
        'btCrearInforme
        '
        Me.btCrearInforme.BackColor = System.Drawing.Color.Green
        Me.btCrearInforme.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btCrearInforme.ForeColor = System.Drawing.Color.White
        Me.btCrearInforme.Location = New System.Drawing.Point(336, 444)
        Me.btCrearInforme.Name = "btCrearInforme"
        Me.btCrearInforme.Size = New System.Drawing.Size(115, 33)
        Me.btCrearInforme.TabIndex = 11
        Me.btCrearInforme.Text = "Crear Informe"
        Me.btCrearInforme.UseVisualStyleBackColor = False
        '
        'stbEstado
        '
        Me.stbEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbEstado})
        Me.stbEstado.Location = New System.Drawing.Point(0, 480)
        Me.stbEstado.Name = "stbEstado"
        Me.stbEstado.Size = New System.Drawing.Size(463, 22)
        Me.stbEstado.TabIndex = 13
        '
        'lbEstado
        '
        Me.lbEstado.Name = "lbEstado"
        Me.lbEstado.Size = New System.Drawing.Size(0, 17)
        '
        'frmCalendariosRpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(463, 502)
        Me.ControlBox = False
        Me.Controls.Add(Me.stbEstado)
        Me.Controls.Add(Me.btCrearInforme)
        Me.Controls.Add(Me.gbFiltro)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalendariosRpt"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCalendariosRpt"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.nudAnyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFiltro.ResumeLayout(False)
        Me.gbFiltro.PerformLayout()
        CType(Me.pbFiltroUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stbEstado.ResumeLayout(False)
        Me.stbEstado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAbrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPlantilla As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The designer limits the year to 1000–9999 and starts it at 1000, so 1000 shows until another
    ''' value is set.
    ''' </summary>
    Friend WithEvents nudAnyo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbAnyo As System.Windows.Forms.Label
    Friend WithEvents lbDepartamento As System.Windows.Forms.Label
    Friend WithEvents lbUsuario As System.Windows.Forms.Label
    Friend WithEvents cmbDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents pbFiltroUsuarios As System.Windows.Forms.PictureBox
    Friend WithEvents dgvUsuarios As System.Windows.Forms.DataGridView
    Friend WithEvents gbFiltro As System.Windows.Forms.GroupBox
    Friend WithEvents chkIncluirTurnos As System.Windows.Forms.CheckBox
    Friend WithEvents btCrearInforme As System.Windows.Forms.Button
    Friend WithEvents stbEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents lbEstado As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkEnviarMail As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Both calendar options are check boxes, so the controls themselves never stop both being
    ''' ticked at once.
    ''' </summary>
    Friend WithEvents chkCalendarioDepartamento As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalendarioGeneral As System.Windows.Forms.CheckBox

    Private Excel As Microsoft.Office.Interop.Excel.Application
    Private sheet As Microsoft.Office.Interop.Excel.Worksheet

    Private dvUsuarios As DataView
    Private modoForm As Modo ' Indica el estado del formulario

    ' Parámetros pasados al formulario que se deja preseleccionados
    Private AnyoPK As String
    Private idDeptPK As String
    Private idUserPK As String
    Private sNivel As String
End Class
