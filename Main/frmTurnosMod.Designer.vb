<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTurnosMod
    Inherits frmLinkTableBase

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

    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents tbCodigo As ctlIng.tbBD
    Friend WithEvents tbNombre As ctlIng.tbBD
    Friend WithEvents lbCodigo As System.Windows.Forms.Label
    Friend WithEvents lbNombre As System.Windows.Forms.Label
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents tbColor As ctlIng.tbBD
    Friend WithEvents tbTramos As ctlIng.tbBD
    Friend WithEvents tbTramo1HoraE As ctlIng.tbBD
    Friend WithEvents tbTramo1HorquillaE As ctlIng.tbBD
    Friend WithEvents tbTramo2HoraS As ctlIng.tbBD
    Friend WithEvents tbTramo2HorquillaS As ctlIng.tbBD
    Friend WithEvents tbTramo3HoraE As ctlIng.tbBD
    Friend WithEvents tbTramo3HorquillaE As ctlIng.tbBD
    Friend WithEvents tbTramo3HorquillaS As ctlIng.tbBD
    Friend WithEvents tbTramo4HoraE As ctlIng.tbBD
    Friend WithEvents tbTramo4HorquillaE As ctlIng.tbBD
    Friend WithEvents tbTramo4HoraS As ctlIng.tbBD
    Friend WithEvents tbTramo1HoraS As ctlIng.tbBD
    Friend WithEvents tbTramo3HoraS As ctlIng.tbBD
    Friend WithEvents tbTramo4HorquillaS As ctlIng.tbBD
    Friend WithEvents tbTramo1HorquillaS As ctlIng.tbBD
    Friend WithEvents tbTramo2HoraE As ctlIng.tbBD
    Friend WithEvents tbTramo2HorquillaE As ctlIng.tbBD
    Friend WithEvents lbColor As System.Windows.Forms.Label
    Friend WithEvents btColor As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents tbRGB As System.Windows.Forms.TextBox
    Friend WithEvents lbHoras As System.Windows.Forms.Label
    Friend WithEvents tbHoras As ctlIng.tbBD
    Friend WithEvents gbTramos As System.Windows.Forms.GroupBox
    Friend WithEvents lbTramo2 As System.Windows.Forms.Label
    Friend WithEvents lbTramo1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbHoraEntrada As System.Windows.Forms.Label
    Friend WithEvents lbY1T2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbY1T1 As System.Windows.Forms.Label
    Friend WithEvents lbHoraSalida As System.Windows.Forms.Label
    Friend WithEvents nudT1HoraEHora As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbY2T2 As System.Windows.Forms.Label
    Friend WithEvents lbY2T1 As System.Windows.Forms.Label
    Friend WithEvents nudT2HorqSMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT2HorqSHora As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT1HorqSMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT1HorqSHora As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents nudT2HoraSMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT2HoraSHora As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT1HoraSMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT1HoraSHora As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nudT2HorqEMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT2HorqEHora As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT1HorqEMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT1HorqEHora As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudT2HoraEMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT2HoraEHora As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudT1HoraEMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbEntre2T2 As System.Windows.Forms.Label
    Friend WithEvents lbEntre2T1 As System.Windows.Forms.Label
    Friend WithEvents lbEntre1T2 As System.Windows.Forms.Label
    Friend WithEvents lbEntre1T1 As System.Windows.Forms.Label
    Friend WithEvents nudHorasHora As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbNTramos As System.Windows.Forms.Label
    Friend WithEvents nudNTramos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHorasMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents tbRangoExtraDesde As ctlIng.tbBD
    Friend WithEvents tbRangoExtraHasta As ctlIng.tbBD
    Friend WithEvents gbTramoHoras As System.Windows.Forms.GroupBox
    Friend WithEvents chkVacaciones As ctlIng.chkBD
    Friend WithEvents pbDiasVac As System.Windows.Forms.PictureBox
    Friend WithEvents tbComentarios As ctlIng.tbBD
    Friend WithEvents lbComentarios As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
