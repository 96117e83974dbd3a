<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.lbxIzquierda = New System.Windows.Forms.ListBox
        Me.lbLbxIzquierda = New System.Windows.Forms.Label
        Me.lbxDerecha = New System.Windows.Forms.ListBox
        Me.lbLbxDerecha = New System.Windows.Forms.Label
        Me.btMoverDerecha = New System.Windows.Forms.Button
        Me.btMoverTodosDerecha = New System.Windows.Forms.Button
        Me.btMoverIzquierda = New System.Windows.Forms.Button
        Me.btMoverTodosIzquierda = New System.Windows.Forms.Button
        Me.btMoverArriba = New System.Windows.Forms.Button
        Me.btMoverAbajo = New System.Windows.Forms.Button
        Me.btExaminarDirectorio = New System.Windows.Forms.Button
        Me.tbDirectorio = New System.Windows.Forms.TextBox
        Me.lbCarpeta = New System.Windows.Forms.Label
        Me.tbNombre = New System.Windows.Forms.TextBox
        Me.lbNombre = New System.Windows.Forms.Label
        Me.lbSeparador = New System.Windows.Forms.Label
        Me.tbSeparador = New System.Windows.Forms.TextBox
        Me.btExportar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbxIzquierda
        '
        Me.lbxIzquierda.FormattingEnabled = True
        Me.lbxIzquierda.Location = New System.Drawing.Point(26, 48)
        Me.lbxIzquierda.Name = "lbxIzquierda"
        Me.lbxIzquierda.Size = New System.Drawing.Size(205, 212)
        Me.lbxIzquierda.TabIndex = 0
        '
        'lbLbxIzquierda
        '
        Me.lbLbxIzquierda.AutoSize = True
        Me.lbLbxIzquierda.Location = New System.Drawing.Point(26, 23)
        Me.lbLbxIzquierda.Name = "lbLbxIzquierda"
        Me.lbLbxIzquierda.Size = New System.Drawing.Size(153, 13)
        Me.lbLbxIzquierda.TabIndex = 1
        Me.lbLbxIzquierda.Text = "[Deseleccionar lista de Campo]"
        '
        'lbxDerecha
        '
        Me.lbxDerecha.FormattingEnabled = True
        Me.lbxDerecha.Location = New System.Drawing.Point(319, 48)
        Me.lbxDerecha.Name = "lbxDerecha"
        Me.lbxDerecha.Size = New System.Drawing.Size(205, 212)
        Me.lbxDerecha.TabIndex = 2
        '
        'lbLbxDerecha
        '
        Me.lbLbxDerecha.AutoSize = True
        Me.lbLbxDerecha.Location = New System.Drawing.Point(319, 23)
        Me.lbLbxDerecha.Name = "lbLbxDerecha"
        Me.lbLbxDerecha.Size = New System.Drawing.Size(141, 13)
        Me.lbLbxDerecha.TabIndex = 3
        Me.lbLbxDerecha.Text = "[Seleccionar lista de Campo]"
        '
        'btMoverDerecha
        '
        Me.btMoverDerecha.Location = New System.Drawing.Point(258, 98)
        Me.btMoverDerecha.Name = "btMoverDerecha"
        Me.btMoverDerecha.Size = New System.Drawing.Size(37, 23)
        Me.btMoverDerecha.TabIndex = 3
        Me.btMoverDerecha.Text = ">"
        Me.btMoverDerecha.UseVisualStyleBackColor = True
        '
        'btMoverTodosDerecha
        '
        Me.btMoverTodosDerecha.Location = New System.Drawing.Point(258, 130)
        Me.btMoverTodosDerecha.Name = "btMoverTodosDerecha"
        Me.btMoverTodosDerecha.Size = New System.Drawing.Size(37, 23)
        Me.btMoverTodosDerecha.TabIndex = 4
        Me.btMoverTodosDerecha.Text = ">>"
        Me.btMoverTodosDerecha.UseVisualStyleBackColor = True
        '
        'btMoverIzquierda
        '
        Me.btMoverIzquierda.Location = New System.Drawing.Point(258, 194)
        Me.btMoverIzquierda.Name = "btMoverIzquierda"
        Me.btMoverIzquierda.Size = New System.Drawing.Size(37, 23)
        Me.btMoverIzquierda.TabIndex = 6
        Me.btMoverIzquierda.Text = "<"
        Me.btMoverIzquierda.UseVisualStyleBackColor = True
        '
        'btMoverTodosIzquierda
        '
        Me.btMoverTodosIzquierda.Location = New System.Drawing.Point(258, 162)
        Me.btMoverTodosIzquierda.Name = "btMoverTodosIzquierda"
        Me.btMoverTodosIzquierda.Size = New System.Drawing.Size(37, 23)
        Me.btMoverTodosIzquierda.TabIndex = 5
        Me.btMoverTodosIzquierda.Text = "<<"
        Me.btMoverTodosIzquierda.UseVisualStyleBackColor = True
        '
        'btMoverArriba
        '
        Me.btMoverArriba.Location = New System.Drawing.Point(537, 130)
        Me.btMoverArriba.Name = "btMoverArriba"
        Me.btMoverArriba.Size = New System.Drawing.Size(37, 23)
        Me.btMoverArriba.TabIndex = 7
        Me.btMoverArriba.Text = "/\"
        Me.btMoverArriba.UseVisualStyleBackColor = True
        '
        'btMoverAbajo
        '
        Me.btMoverAbajo.Location = New System.Drawing.Point(537, 162)
        Me.btMoverAbajo.Name = "btMoverAbajo"
        Me.btMoverAbajo.Size = New System.Drawing.Size(37, 23)
        Me.btMoverAbajo.TabIndex = 8
        Me.btMoverAbajo.Text = "\/"
        Me.btMoverAbajo.UseVisualStyleBackColor = True
        '
        'btExaminarDirectorio
        '
        Me.btExaminarDirectorio.Location = New System.Drawing.Point(448, 295)
        Me.btExaminarDirectorio.Name = "btExaminarDirectorio"
        Me.btExaminarDirectorio.Size = New System.Drawing.Size(25, 20)
        Me.btExaminarDirectorio.TabIndex = 10
        Me.btExaminarDirectorio.Text = "..."
        Me.btExaminarDirectorio.UseVisualStyleBackColor = True
        '
        'tbDirectorio
        '
        Me.tbDirectorio.Location = New System.Drawing.Point(88, 295)
        Me.tbDirectorio.Name = "tbDirectorio"
        Me.tbDirectorio.ReadOnly = True
        Me.tbDirectorio.Size = New System.Drawing.Size(354, 20)
        Me.tbDirectorio.TabIndex = 9
        '
        'lbCarpeta
        '
        Me.lbCarpeta.AutoSize = True
        Me.lbCarpeta.Location = New System.Drawing.Point(26, 298)
        Me.lbCarpeta.Name = "lbCarpeta"
        Me.lbCarpeta.Size = New System.Drawing.Size(44, 13)
        Me.lbCarpeta.TabIndex = 11
        Me.lbCarpeta.Text = "Carpeta"
        '
        'tbNombre
        '
        Me.tbNombre.Location = New System.Drawing.Point(88, 321)
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(224, 20)
        Me.tbNombre.TabIndex = 11
        '
        'lbNombre
        '
        Me.lbNombre.AutoSize = True
        Me.lbNombre.Location = New System.Drawing.Point(26, 324)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.Size = New System.Drawing.Size(44, 13)
        Me.lbNombre.TabIndex = 13
        Me.lbNombre.Text = "Nombre"
        '
        'lbSeparador
        '
        Me.lbSeparador.AutoSize = True
        Me.lbSeparador.Location = New System.Drawing.Point(361, 324)
        Me.lbSeparador.Name = "lbSeparador"
        Me.lbSeparador.Size = New System.Drawing.Size(56, 13)
        Me.lbSeparador.TabIndex = 14
        Me.lbSeparador.Text = "Separador"
        '
        'tbSeparador
        '
        Me.tbSeparador.Location = New System.Drawing.Point(423, 321)
        Me.tbSeparador.Name = "tbSeparador"
        Me.tbSeparador.Size = New System.Drawing.Size(19, 20)
        Me.tbSeparador.TabIndex = 12
        '
        'btExportar
        '
        Me.btExportar.Location = New System.Drawing.Point(499, 353)
        Me.btExportar.Name = "btExportar"
        Me.btExportar.Size = New System.Drawing.Size(75, 23)
        Me.btExportar.TabIndex = 13
        Me.btExportar.Text = "Exportar"
        Me.btExportar.UseVisualStyleBackColor = True
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 388)
        Me.Controls.Add(Me.btExportar)
        Me.Controls.Add(Me.tbSeparador)
        Me.Controls.Add(Me.lbSeparador)
        Me.Controls.Add(Me.lbNombre)
        Me.Controls.Add(Me.tbNombre)
        Me.Controls.Add(Me.lbCarpeta)
        Me.Controls.Add(Me.tbDirectorio)
        Me.Controls.Add(Me.btExaminarDirectorio)
        Me.Controls.Add(Me.btMoverAbajo)
        Me.Controls.Add(Me.btMoverArriba)
        Me.Controls.Add(Me.btMoverTodosIzquierda)
        Me.Controls.Add(Me.btMoverIzquierda)
        Me.Controls.Add(Me.btMoverTodosDerecha)
        Me.Controls.Add(Me.btMoverDerecha)
        Me.Controls.Add(Me.lbLbxDerecha)
        Me.Controls.Add(Me.lbxDerecha)
        Me.Controls.Add(Me.lbLbxIzquierda)
        Me.Controls.Add(Me.lbxIzquierda)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmExport"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbxIzquierda As System.Windows.Forms.ListBox
    Friend WithEvents lbLbxIzquierda As System.Windows.Forms.Label
    Friend WithEvents lbxDerecha As System.Windows.Forms.ListBox
    Friend WithEvents lbLbxDerecha As System.Windows.Forms.Label
    Friend WithEvents btMoverDerecha As System.Windows.Forms.Button
    Friend WithEvents btMoverTodosDerecha As System.Windows.Forms.Button
    Friend WithEvents btMoverIzquierda As System.Windows.Forms.Button
    Friend WithEvents btMoverTodosIzquierda As System.Windows.Forms.Button
    Friend WithEvents btMoverArriba As System.Windows.Forms.Button
    Friend WithEvents btMoverAbajo As System.Windows.Forms.Button
    Friend WithEvents btExaminarDirectorio As System.Windows.Forms.Button
    Friend WithEvents tbDirectorio As System.Windows.Forms.TextBox
    Friend WithEvents lbCarpeta As System.Windows.Forms.Label
    Friend WithEvents tbNombre As System.Windows.Forms.TextBox
    Friend WithEvents lbNombre As System.Windows.Forms.Label
    Friend WithEvents lbSeparador As System.Windows.Forms.Label
    Friend WithEvents tbSeparador As System.Windows.Forms.TextBox
    Friend WithEvents btExportar As System.Windows.Forms.Button
End Class
