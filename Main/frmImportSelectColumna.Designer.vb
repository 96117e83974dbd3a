<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportSelectColumna
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportSelectColumna))
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.cmbCampos = New System.Windows.Forms.ComboBox()
        Me.lbSeleccionarColumna = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(14, 80)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(100, 27)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(138, 80)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(100, 27)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnBorrar
        '
        Me.btnBorrar.Location = New System.Drawing.Point(261, 80)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(100, 27)
        Me.btnBorrar.TabIndex = 4
        Me.btnBorrar.Text = "Borrar Campo"
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'cmbCampos
        '
        Me.cmbCampos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCampos.FormattingEnabled = True
        Me.cmbCampos.Items.AddRange(New Object() {"Nombre", "Email", "Telefono/Extension", "FechaAlta", "FechaBaja", "DNI", "NUSS"})
        Me.cmbCampos.Location = New System.Drawing.Point(14, 36)
        Me.cmbCampos.Name = "cmbCampos"
        Me.cmbCampos.Size = New System.Drawing.Size(347, 23)
        Me.cmbCampos.TabIndex = 1
        '
        'lbSeleccionarColumna
        '
        Me.lbSeleccionarColumna.AutoSize = True
        Me.lbSeleccionarColumna.Location = New System.Drawing.Point(14, 17)
        Me.lbSeleccionarColumna.Name = "lbSeleccionarColumna"
        Me.lbSeleccionarColumna.Size = New System.Drawing.Size(175, 15)
        Me.lbSeleccionarColumna.TabIndex = 4
        Me.lbSeleccionarColumna.Text = "Seleccionar columna a importar"
        '
        'frmImportSelectColumna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(376, 120)
        Me.Controls.Add(Me.lbSeleccionarColumna)
        Me.Controls.Add(Me.cmbCampos)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnOk)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportSelectColumna"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmImportMod"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents cmbCampos As System.Windows.Forms.ComboBox
    Friend WithEvents lbSeleccionarColumna As System.Windows.Forms.Label
End Class
