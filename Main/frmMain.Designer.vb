<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.tsbCalendario = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbWebCalendar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbExportExcelCalDept = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCalIndividualExcel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbEmpleados = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbTurnos = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbConfiguracion = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbAyuda = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lklbAccion6 = New System.Windows.Forms.LinkLabel
        Me.cmsArbol = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiAnyadirArbol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEditarArbol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBorrarArbol = New System.Windows.Forms.ToolStripMenuItem
        Me.imglNodos = New System.Windows.Forms.ImageList(Me.components)
        Me.imglTareas = New System.Windows.Forms.ImageList(Me.components)
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.cmsArbol.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCalendario, Me.ToolStripSeparator5, Me.tsbWebCalendar, Me.ToolStripSeparator10, Me.tsbExportExcelCalDept, Me.ToolStripSeparator9, Me.tsbCalIndividualExcel, Me.ToolStripSeparator6, Me.tsbEmpleados, Me.ToolStripSeparator3, Me.tsbTurnos, Me.ToolStripSeparator7, Me.tsbConfiguracion, Me.ToolStripSeparator8, Me.tsbAyuda, Me.ToolStripSeparator4, Me.tsbSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(908, 35)
        Me.ToolStrip.Stretch = True
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'tsbCalendario
        '
        Me.tsbCalendario.BackColor = System.Drawing.Color.Transparent
        Me.tsbCalendario.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsbCalendario.Image = My.Resources.Resources.Calendario
        Me.tsbCalendario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCalendario.Name = "tsbCalendario"
        Me.tsbCalendario.Size = New System.Drawing.Size(157, 32)
        Me.tsbCalendario.Text = "Abrir calendario anual"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.BackColor = System.Drawing.Color.White
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 35)
        '
        'tsbWebCalendar
        '
        Me.tsbWebCalendar.BackColor = System.Drawing.Color.Transparent
        Me.tsbWebCalendar.Image = CType(resources.GetObject("tsbWebCalendar.Image"), System.Drawing.Image)
        Me.tsbWebCalendar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWebCalendar.Name = "tsbWebCalendar"
        Me.tsbWebCalendar.Size = New System.Drawing.Size(115, 32)
        Me.tsbWebCalendar.Text = "Web Calendar"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 35)
        '
        'tsbExportExcelCalDept
        '
        Me.tsbExportExcelCalDept.BackColor = System.Drawing.Color.Transparent
        Me.tsbExportExcelCalDept.Image = My.Resources.Resources.excelChart
        Me.tsbExportExcelCalDept.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportExcelCalDept.Name = "tsbExportExcelCalDept"
        Me.tsbExportExcelCalDept.Size = New System.Drawing.Size(96, 32)
        Me.tsbExportExcelCalDept.Text = "Dept./Mes"
        Me.tsbExportExcelCalDept.ToolTipText = "Exportar Calendarios agrupados por mes y departamento a Excel"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 35)
        '
        'tsbCalIndividualExcel
        '
        Me.tsbCalIndividualExcel.BackColor = System.Drawing.Color.Transparent
        Me.tsbCalIndividualExcel.Image = My.Resources.Resources.excel
        Me.tsbCalIndividualExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCalIndividualExcel.Name = "tsbCalIndividualExcel"
        Me.tsbCalIndividualExcel.Size = New System.Drawing.Size(94, 32)
        Me.tsbCalIndividualExcel.Text = "Empleado"
        Me.tsbCalIndividualExcel.ToolTipText = "Exportar calendario empleado a Excel"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 35)
        '
        'tsbEmpleados
        '
        Me.tsbEmpleados.BackColor = System.Drawing.Color.Transparent
        Me.tsbEmpleados.Image = CType(resources.GetObject("tsbEmpleados.Image"), System.Drawing.Image)
        Me.tsbEmpleados.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEmpleados.Name = "tsbEmpleados"
        Me.tsbEmpleados.Size = New System.Drawing.Size(99, 32)
        Me.tsbEmpleados.Text = "Empleados"
        Me.tsbEmpleados.ToolTipText = "Gestión de empleados"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        '
        'tsbTurnos
        '
        Me.tsbTurnos.BackColor = System.Drawing.Color.Transparent
        Me.tsbTurnos.Image = CType(resources.GetObject("tsbTurnos.Image"), System.Drawing.Image)
        Me.tsbTurnos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTurnos.Name = "tsbTurnos"
        Me.tsbTurnos.Size = New System.Drawing.Size(78, 32)
        Me.tsbTurnos.Text = "Turnos"
        Me.tsbTurnos.ToolTipText = "Gestión de turnos"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 35)
        '
        'tsbConfiguracion
        '
        Me.tsbConfiguracion.Image = My.Resources.Resources.config32x32
        Me.tsbConfiguracion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConfiguracion.Name = "tsbConfiguracion"
        Me.tsbConfiguracion.Size = New System.Drawing.Size(117, 32)
        Me.tsbConfiguracion.Text = "Configuración"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 35)
        '
        'tsbAyuda
        '
        Me.tsbAyuda.Image = My.Resources.Resources.help
        Me.tsbAyuda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAyuda.Name = "tsbAyuda"
        Me.tsbAyuda.Size = New System.Drawing.Size(75, 32)
        Me.tsbAyuda.Text = "Ayuda"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = My.Resources.Resources._exit
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(73, 34)
        Me.tsbSalir.Text = "Cerrar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(40, 17)
        Me.ToolStripStatusLabel.Text = "Estado"
        '
        'lklbAccion6
        '
        Me.lklbAccion6.Location = New System.Drawing.Point(0, 0)
        Me.lklbAccion6.Name = "lklbAccion6"
        Me.lklbAccion6.Size = New System.Drawing.Size(100, 23)
        Me.lklbAccion6.TabIndex = 0
        '
        'cmsArbol
        '
        Me.cmsArbol.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAnyadirArbol, Me.tsmiEditarArbol, Me.tsmiBorrarArbol})
        Me.cmsArbol.Name = "cmsArbol"
        Me.cmsArbol.Size = New System.Drawing.Size(110, 70)
        '
        'tsmiAnyadirArbol
        '
        Me.tsmiAnyadirArbol.Image = My.Resources.Resources.add
        Me.tsmiAnyadirArbol.Name = "tsmiAnyadirArbol"
        Me.tsmiAnyadirArbol.Size = New System.Drawing.Size(109, 22)
        Me.tsmiAnyadirArbol.Text = "Añadir"
        '
        'tsmiEditarArbol
        '
        Me.tsmiEditarArbol.Image = My.Resources.Resources.edit
        Me.tsmiEditarArbol.Name = "tsmiEditarArbol"
        Me.tsmiEditarArbol.Size = New System.Drawing.Size(109, 22)
        Me.tsmiEditarArbol.Text = "Editar"
        '
        'tsmiBorrarArbol
        '
        Me.tsmiBorrarArbol.Image = My.Resources.Resources.delete
        Me.tsmiBorrarArbol.Name = "tsmiBorrarArbol"
        Me.tsmiBorrarArbol.Size = New System.Drawing.Size(109, 22)
        Me.tsmiBorrarArbol.Text = "Borrar"
        '
        'imglNodos
        '
        Me.imglNodos.ImageStream = CType(resources.GetObject("imglNodos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglNodos.TransparentColor = System.Drawing.Color.Transparent
        Me.imglNodos.Images.SetKeyName(0, "")
        Me.imglNodos.Images.SetKeyName(1, "")
        Me.imglNodos.Images.SetKeyName(2, "")
        Me.imglNodos.Images.SetKeyName(3, "")
        Me.imglNodos.Images.SetKeyName(4, "")
        Me.imglNodos.Images.SetKeyName(5, "device.png")
        Me.imglNodos.Images.SetKeyName(6, "turnos.png")
        Me.imglNodos.Images.SetKeyName(7, "excel 16x16.png")
        Me.imglNodos.Images.SetKeyName(8, "usersAnt.png")
        Me.imglNodos.Images.SetKeyName(9, "userAnt.png")
        '
        'imglTareas
        '
        Me.imglTareas.ImageStream = CType(resources.GetObject("imglTareas.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglTareas.TransparentColor = System.Drawing.Color.Transparent
        Me.imglTareas.Images.SetKeyName(0, "nuevoUsuario.png")
        Me.imglTareas.Images.SetKeyName(1, "transferirUsuarios.png")
        Me.imglTareas.Images.SetKeyName(2, "turnos.png")
        Me.imglTareas.Images.SetKeyName(3, "edit.png")
        Me.imglTareas.Images.SetKeyName(4, "delete.png")
        Me.imglTareas.Images.SetKeyName(5, "excel 16x16.png")
        Me.imglTareas.Images.SetKeyName(6, "excelChart.png")
        Me.imglTareas.Images.SetKeyName(7, "calendar.png")
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "Nuevo"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Abrir"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Guardar"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "Imprimir"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintPreviewToolStripButton.Text = "Vista preliminar"
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "Ayuda"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 15000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(908, 552)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(20, 20)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IxbeRen"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.cmsArbol.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents imglNodos As System.Windows.Forms.ImageList
    Friend WithEvents imglTareas As System.Windows.Forms.ImageList
    Friend WithEvents tsbConfiguracion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAyuda As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmsArbol As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiAnyadirArbol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEditarArbol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBorrarArbol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCalendario As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lklbAccion6 As LinkLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExportExcelCalDept As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tsbEmpleados As ToolStripButton
    Friend WithEvents tsbTurnos As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents tsbWebCalendar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCalIndividualExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator

End Class
