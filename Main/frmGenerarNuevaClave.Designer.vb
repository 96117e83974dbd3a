<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenerarNuevaClave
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGenerarNuevaClave))
        Me.lbClave = New System.Windows.Forms.Label
        Me.tbClave = New System.Windows.Forms.TextBox
        Me.btAceptar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbClave
        '
        Me.lbClave.AutoSize = True
        Me.lbClave.Location = New System.Drawing.Point(12, 9)
        Me.lbClave.Name = "lbClave"
        Me.lbClave.Size = New System.Drawing.Size(34, 13)
        Me.lbClave.TabIndex = 0
        Me.lbClave.Text = "Clave"
        '
        'tbClave
        '
        Me.tbClave.Location = New System.Drawing.Point(67, 6)
        Me.tbClave.Name = "tbClave"
        Me.tbClave.Size = New System.Drawing.Size(155, 20)
        Me.tbClave.TabIndex = 1
        Me.tbClave.UseSystemPasswordChar = True
        '
        'btAceptar
        '
        Me.btAceptar.Location = New System.Drawing.Point(147, 42)
        Me.btAceptar.Name = "btAceptar"
        Me.btAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btAceptar.TabIndex = 2
        Me.btAceptar.Text = "Aceptar"
        Me.btAceptar.UseVisualStyleBackColor = True
        '
        'frmGenerarNuevaClave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(238, 79)
        Me.Controls.Add(Me.btAceptar)
        Me.Controls.Add(Me.tbClave)
        Me.Controls.Add(Me.lbClave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGenerarNuevaClave"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmGenerarNuevaClave"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbClave As System.Windows.Forms.Label
    Friend WithEvents tbClave As System.Windows.Forms.TextBox
    Friend WithEvents btAceptar As System.Windows.Forms.Button
End Class
