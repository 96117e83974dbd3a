<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContainerGrid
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlFiltro = New System.Windows.Forms.Panel
        Me.pbFiltroUsuario = New System.Windows.Forms.PictureBox
        Me.tbFiltro = New System.Windows.Forms.TextBox
        Me.lbCaptionForm = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.pnlFiltro.SuspendLayout()
        CType(Me.pbFiltroUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.Controls.Add(Me.pnlFiltro)
        Me.Panel1.Controls.Add(Me.lbCaptionForm)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1018, 23)
        Me.Panel1.TabIndex = 0
        '
        'pnlFiltro
        '
        Me.pnlFiltro.BackColor = System.Drawing.Color.Transparent
        Me.pnlFiltro.Controls.Add(Me.pbFiltroUsuario)
        Me.pnlFiltro.Controls.Add(Me.tbFiltro)
        Me.pnlFiltro.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlFiltro.Location = New System.Drawing.Point(800, 0)
        Me.pnlFiltro.Name = "pnlFiltro"
        Me.pnlFiltro.Size = New System.Drawing.Size(218, 23)
        Me.pnlFiltro.TabIndex = 1
        '
        'pbFiltroUsuario
        '
        Me.pbFiltroUsuario.Image = My.Resources.Resources.search
        Me.pbFiltroUsuario.Location = New System.Drawing.Point(198, 1)
        Me.pbFiltroUsuario.Name = "pbFiltroUsuario"
        Me.pbFiltroUsuario.Size = New System.Drawing.Size(20, 20)
        Me.pbFiltroUsuario.TabIndex = 12
        Me.pbFiltroUsuario.TabStop = False
        '
        'tbFiltro
        '
        Me.tbFiltro.Location = New System.Drawing.Point(3, 1)
        Me.tbFiltro.Name = "tbFiltro"
        Me.tbFiltro.Size = New System.Drawing.Size(200, 21)
        Me.tbFiltro.TabIndex = 11
        '
        'lbCaptionForm
        '
        Me.lbCaptionForm.AutoSize = True
        Me.lbCaptionForm.BackColor = System.Drawing.Color.Transparent
        Me.lbCaptionForm.Font = New System.Drawing.Font("Calibri", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCaptionForm.ForeColor = System.Drawing.Color.White
        Me.lbCaptionForm.Location = New System.Drawing.Point(7, 4)
        Me.lbCaptionForm.Name = "lbCaptionForm"
        Me.lbCaptionForm.Size = New System.Drawing.Size(33, 14)
        Me.lbCaptionForm.TabIndex = 0
        Me.lbCaptionForm.Text = "Form"
        Me.lbCaptionForm.Visible = False
        '
        'frmContainerGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1018, 578)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContainerGrid"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlFiltro.ResumeLayout(False)
        Me.pnlFiltro.PerformLayout()
        CType(Me.pbFiltroUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbCaptionForm As System.Windows.Forms.Label
    Friend WithEvents pnlFiltro As System.Windows.Forms.Panel
    Friend WithEvents pbFiltroUsuario As System.Windows.Forms.PictureBox
    Friend WithEvents tbFiltro As System.Windows.Forms.TextBox
End Class
