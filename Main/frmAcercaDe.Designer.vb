<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcercaDe
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAcercaDe))
        Me.lbNombreProducto = New System.Windows.Forms.Label
        Me.lbVersion = New System.Windows.Forms.Label
        Me.lbCopyright = New System.Windows.Forms.Label
        Me.lbNombreCompañia = New System.Windows.Forms.Label
        Me.tbNombreProducto = New System.Windows.Forms.TextBox
        Me.tbVersion = New System.Windows.Forms.TextBox
        Me.tbCopyright = New System.Windows.Forms.TextBox
        Me.tbNombreCompañia = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lbDesarrolladores = New System.Windows.Forms.Label
        Me.tbDesarrolladores = New System.Windows.Forms.TextBox
        Me.btOK = New System.Windows.Forms.Button
        Me.lnkVacacional = New System.Windows.Forms.LinkLabel
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbNombreProducto
        '
        Me.lbNombreProducto.AutoSize = True
        Me.lbNombreProducto.Location = New System.Drawing.Point(154, 13)
        Me.lbNombreProducto.Name = "lbNombreProducto"
        Me.lbNombreProducto.Size = New System.Drawing.Size(106, 13)
        Me.lbNombreProducto.TabIndex = 1
        Me.lbNombreProducto.Text = "Nombre del producto"
        '
        'lbVersion
        '
        Me.lbVersion.AutoSize = True
        Me.lbVersion.Location = New System.Drawing.Point(154, 43)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(42, 13)
        Me.lbVersion.TabIndex = 2
        Me.lbVersion.Text = "Versión"
        '
        'lbCopyright
        '
        Me.lbCopyright.AutoSize = True
        Me.lbCopyright.Location = New System.Drawing.Point(154, 73)
        Me.lbCopyright.Name = "lbCopyright"
        Me.lbCopyright.Size = New System.Drawing.Size(51, 13)
        Me.lbCopyright.TabIndex = 3
        Me.lbCopyright.Text = "Copyright"
        '
        'lbNombreCompañia
        '
        Me.lbNombreCompañia.AutoSize = True
        Me.lbNombreCompañia.Location = New System.Drawing.Point(154, 103)
        Me.lbNombreCompañia.Name = "lbNombreCompañia"
        Me.lbNombreCompañia.Size = New System.Drawing.Size(121, 13)
        Me.lbNombreCompañia.TabIndex = 4
        Me.lbNombreCompañia.Text = "Nombre de la compañía"
        '
        'tbNombreProducto
        '
        Me.tbNombreProducto.Location = New System.Drawing.Point(289, 10)
        Me.tbNombreProducto.Name = "tbNombreProducto"
        Me.tbNombreProducto.ReadOnly = True
        Me.tbNombreProducto.Size = New System.Drawing.Size(190, 20)
        Me.tbNombreProducto.TabIndex = 5
        '
        'tbVersion
        '
        Me.tbVersion.Location = New System.Drawing.Point(289, 40)
        Me.tbVersion.Name = "tbVersion"
        Me.tbVersion.ReadOnly = True
        Me.tbVersion.Size = New System.Drawing.Size(190, 20)
        Me.tbVersion.TabIndex = 6
        '
        'tbCopyright
        '
        Me.tbCopyright.Location = New System.Drawing.Point(289, 70)
        Me.tbCopyright.Name = "tbCopyright"
        Me.tbCopyright.ReadOnly = True
        Me.tbCopyright.Size = New System.Drawing.Size(190, 20)
        Me.tbCopyright.TabIndex = 7
        '
        'tbNombreCompañia
        '
        Me.tbNombreCompañia.Location = New System.Drawing.Point(289, 100)
        Me.tbNombreCompañia.Name = "tbNombreCompañia"
        Me.tbNombreCompañia.ReadOnly = True
        Me.tbNombreCompañia.Size = New System.Drawing.Size(190, 20)
        Me.tbNombreCompañia.TabIndex = 8
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo
        Me.PictureBox1.Location = New System.Drawing.Point(12, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 209)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lbDesarrolladores
        '
        Me.lbDesarrolladores.AutoSize = True
        Me.lbDesarrolladores.Location = New System.Drawing.Point(154, 133)
        Me.lbDesarrolladores.Name = "lbDesarrolladores"
        Me.lbDesarrolladores.Size = New System.Drawing.Size(80, 13)
        Me.lbDesarrolladores.TabIndex = 11
        Me.lbDesarrolladores.Text = "Desarrolladores"
        '
        'tbDesarrolladores
        '
        Me.tbDesarrolladores.Location = New System.Drawing.Point(289, 130)
        Me.tbDesarrolladores.Multiline = True
        Me.tbDesarrolladores.Name = "tbDesarrolladores"
        Me.tbDesarrolladores.ReadOnly = True
        Me.tbDesarrolladores.Size = New System.Drawing.Size(190, 46)
        Me.tbDesarrolladores.TabIndex = 12
        '
        'btOK
        '
        Me.btOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOK.Location = New System.Drawing.Point(404, 204)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 23)
        Me.btOK.TabIndex = 14
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'lnkVacacional
        '
        Me.lnkVacacional.AutoSize = True
        Me.lnkVacacional.Location = New System.Drawing.Point(154, 209)
        Me.lnkVacacional.Name = "lnkVacacional"
        Me.lnkVacacional.Size = New System.Drawing.Size(148, 13)
        Me.lnkVacacional.TabIndex = 19
        Me.lnkVacacional.TabStop = True
        Me.lnkVacacional.Text = "www.club-reservas.example"
        '
        'frmAcercaDe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 239)
        Me.Controls.Add(Me.lnkVacacional)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.tbDesarrolladores)
        Me.Controls.Add(Me.lbDesarrolladores)
        Me.Controls.Add(Me.tbNombreCompañia)
        Me.Controls.Add(Me.tbCopyright)
        Me.Controls.Add(Me.tbVersion)
        Me.Controls.Add(Me.tbNombreProducto)
        Me.Controls.Add(Me.lbNombreCompañia)
        Me.Controls.Add(Me.lbCopyright)
        Me.Controls.Add(Me.lbVersion)
        Me.Controls.Add(Me.lbNombreProducto)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAcercaDe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAcercaDe"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbNombreProducto As System.Windows.Forms.Label
    Friend WithEvents lbVersion As System.Windows.Forms.Label
    Friend WithEvents lbCopyright As System.Windows.Forms.Label
    Friend WithEvents lbNombreCompañia As System.Windows.Forms.Label
    Friend WithEvents tbNombreProducto As System.Windows.Forms.TextBox
    Friend WithEvents tbVersion As System.Windows.Forms.TextBox
    Friend WithEvents tbCopyright As System.Windows.Forms.TextBox
    Friend WithEvents tbNombreCompañia As System.Windows.Forms.TextBox
    Friend WithEvents lbDesarrolladores As System.Windows.Forms.Label
    Friend WithEvents tbDesarrolladores As System.Windows.Forms.TextBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents lnkVacacional As System.Windows.Forms.LinkLabel
End Class
