<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicencia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicencia))
        Me.tbClave = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btValidarContraclave = New System.Windows.Forms.Button()
        Me.tbContraclave2 = New System.Windows.Forms.TextBox()
        Me.tbContraclave3 = New System.Windows.Forms.TextBox()
        Me.tbContraclave4 = New System.Windows.Forms.TextBox()
        Me.tbContraclave5 = New System.Windows.Forms.TextBox()
        Me.tbContraclave1 = New System.Windows.Forms.TextBox()
        Me.lbClave = New System.Windows.Forms.Label()
        Me.lbContraclave = New System.Windows.Forms.Label()
        Me.lbTextoInfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tbClave
        '
        Me.tbClave.Location = New System.Drawing.Point(101, 75)
        Me.tbClave.MaxLength = 29
        Me.tbClave.Name = "tbClave"
        Me.tbClave.ReadOnly = True
        Me.tbClave.Size = New System.Drawing.Size(197, 20)
        Me.tbClave.TabIndex = 27
        Me.tbClave.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(378, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 17)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(304, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 17)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "-"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(230, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 17)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "-"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(157, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 17)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "-"
        '
        'btValidarContraclave
        '
        Me.btValidarContraclave.Location = New System.Drawing.Point(332, 160)
        Me.btValidarContraclave.Name = "btValidarContraclave"
        Me.btValidarContraclave.Size = New System.Drawing.Size(116, 23)
        Me.btValidarContraclave.TabIndex = 22
        Me.btValidarContraclave.Text = "Validar Contraclave"
        Me.btValidarContraclave.UseVisualStyleBackColor = True
        '
        'tbContraclave2
        '
        Me.tbContraclave2.Location = New System.Drawing.Point(177, 123)
        Me.tbContraclave2.MaxLength = 5
        Me.tbContraclave2.Name = "tbContraclave2"
        Me.tbContraclave2.Size = New System.Drawing.Size(50, 20)
        Me.tbContraclave2.TabIndex = 18
        Me.tbContraclave2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbContraclave3
        '
        Me.tbContraclave3.Location = New System.Drawing.Point(250, 123)
        Me.tbContraclave3.MaxLength = 5
        Me.tbContraclave3.Name = "tbContraclave3"
        Me.tbContraclave3.Size = New System.Drawing.Size(50, 20)
        Me.tbContraclave3.TabIndex = 19
        Me.tbContraclave3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbContraclave4
        '
        Me.tbContraclave4.Location = New System.Drawing.Point(324, 123)
        Me.tbContraclave4.MaxLength = 5
        Me.tbContraclave4.Name = "tbContraclave4"
        Me.tbContraclave4.Size = New System.Drawing.Size(50, 20)
        Me.tbContraclave4.TabIndex = 20
        Me.tbContraclave4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbContraclave5
        '
        Me.tbContraclave5.Location = New System.Drawing.Point(398, 123)
        Me.tbContraclave5.MaxLength = 5
        Me.tbContraclave5.Name = "tbContraclave5"
        Me.tbContraclave5.Size = New System.Drawing.Size(50, 20)
        Me.tbContraclave5.TabIndex = 21
        Me.tbContraclave5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbContraclave1
        '
        Me.tbContraclave1.Location = New System.Drawing.Point(101, 123)
        Me.tbContraclave1.MaxLength = 5
        Me.tbContraclave1.Name = "tbContraclave1"
        Me.tbContraclave1.Size = New System.Drawing.Size(50, 20)
        Me.tbContraclave1.TabIndex = 17
        Me.tbContraclave1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbClave
        '
        Me.lbClave.AutoSize = True
        Me.lbClave.Location = New System.Drawing.Point(13, 78)
        Me.lbClave.Name = "lbClave"
        Me.lbClave.Size = New System.Drawing.Size(34, 13)
        Me.lbClave.TabIndex = 28
        Me.lbClave.Text = "Clave"
        '
        'lbContraclave
        '
        Me.lbContraclave.AutoSize = True
        Me.lbContraclave.Location = New System.Drawing.Point(13, 126)
        Me.lbContraclave.Name = "lbContraclave"
        Me.lbContraclave.Size = New System.Drawing.Size(64, 13)
        Me.lbContraclave.TabIndex = 41
        Me.lbContraclave.Text = "Contraclave"
        '
        'lbTextoInfo
        '
        Me.lbTextoInfo.Location = New System.Drawing.Point(13, 9)
        Me.lbTextoInfo.Name = "lbTextoInfo"
        Me.lbTextoInfo.Size = New System.Drawing.Size(419, 42)
        Me.lbTextoInfo.TabIndex = 42
        Me.lbTextoInfo.Text = "Texto informativo"
        '
        'frmLicencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 199)
        Me.Controls.Add(Me.lbTextoInfo)
        Me.Controls.Add(Me.lbContraclave)
        Me.Controls.Add(Me.lbClave)
        Me.Controls.Add(Me.tbClave)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btValidarContraclave)
        Me.Controls.Add(Me.tbContraclave2)
        Me.Controls.Add(Me.tbContraclave3)
        Me.Controls.Add(Me.tbContraclave4)
        Me.Controls.Add(Me.tbContraclave5)
        Me.Controls.Add(Me.tbContraclave1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicencia"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLicencia"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbClave As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btValidarContraclave As System.Windows.Forms.Button
    Friend WithEvents tbContraclave2 As System.Windows.Forms.TextBox
    Friend WithEvents tbContraclave3 As System.Windows.Forms.TextBox
    Friend WithEvents tbContraclave4 As System.Windows.Forms.TextBox
    Friend WithEvents tbContraclave5 As System.Windows.Forms.TextBox
    Friend WithEvents tbContraclave1 As System.Windows.Forms.TextBox
    Friend WithEvents lbClave As System.Windows.Forms.Label
    Friend WithEvents lbContraclave As System.Windows.Forms.Label
    Friend WithEvents lbTextoInfo As System.Windows.Forms.Label
End Class
