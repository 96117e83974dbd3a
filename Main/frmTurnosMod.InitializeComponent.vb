Partial Class frmTurnosMod

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTurnosMod))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbDiasVac = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lbComentarios = New System.Windows.Forms.Label
        Me.tbComentarios = New ctlIng.tbBD
        Me.chkVacaciones = New ctlIng.chkBD
        Me.gbTramoHoras = New System.Windows.Forms.GroupBox
        Me.lbNTramos = New System.Windows.Forms.Label
        Me.nudNTramos = New System.Windows.Forms.NumericUpDown
        Me.lbHoras = New System.Windows.Forms.Label
        Me.nudHorasHora = New System.Windows.Forms.NumericUpDown
        Me.nudHorasMin = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbRangoExtraHasta = New ctlIng.tbBD
        Me.tbRangoExtraDesde = New ctlIng.tbBD
        Me.btCancelar = New System.Windows.Forms.Button
        Me.gbTramos = New System.Windows.Forms.GroupBox
        Me.nudT2HoraSMin = New System.Windows.Forms.NumericUpDown
        Me.nudT1HoraSMin = New System.Windows.Forms.NumericUpDown
        Me.nudT1HoraEMin = New System.Windows.Forms.NumericUpDown
        Me.lbEntre2T2 = New System.Windows.Forms.Label
        Me.lbEntre2T1 = New System.Windows.Forms.Label
        Me.lbEntre1T2 = New System.Windows.Forms.Label
        Me.lbEntre1T1 = New System.Windows.Forms.Label
        Me.lbY2T2 = New System.Windows.Forms.Label
        Me.lbY2T1 = New System.Windows.Forms.Label
        Me.nudT2HorqSMin = New System.Windows.Forms.NumericUpDown
        Me.nudT2HorqSHora = New System.Windows.Forms.NumericUpDown
        Me.nudT1HorqSMin = New System.Windows.Forms.NumericUpDown
        Me.nudT1HorqSHora = New System.Windows.Forms.NumericUpDown
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.nudT2HoraSHora = New System.Windows.Forms.NumericUpDown
        Me.nudT1HoraSHora = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.nudT2HorqEMin = New System.Windows.Forms.NumericUpDown
        Me.nudT2HorqEHora = New System.Windows.Forms.NumericUpDown
        Me.nudT1HorqEMin = New System.Windows.Forms.NumericUpDown
        Me.nudT1HorqEHora = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudT2HoraEMin = New System.Windows.Forms.NumericUpDown
        Me.nudT2HoraEHora = New System.Windows.Forms.NumericUpDown
        Me.nudT1HoraEHora = New System.Windows.Forms.NumericUpDown
        Me.lbHoraSalida = New System.Windows.Forms.Label
        Me.lbHoraEntrada = New System.Windows.Forms.Label
        Me.lbY1T2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lbY1T1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbTramo2 = New System.Windows.Forms.Label
        Me.lbTramo1 = New System.Windows.Forms.Label
        Me.tbHoras = New ctlIng.tbBD
        Me.tbRGB = New System.Windows.Forms.TextBox
        Me.btColor = New System.Windows.Forms.Button
        Me.lbColor = New System.Windows.Forms.Label
        Me.tbTramo2HorquillaE = New ctlIng.tbBD
        Me.tbTramo2HoraE = New ctlIng.tbBD
        Me.tbTramo1HorquillaS = New ctlIng.tbBD
        Me.tbTramo4HorquillaS = New ctlIng.tbBD
        Me.tbTramo3HoraS = New ctlIng.tbBD
        Me.tbTramo1HoraS = New ctlIng.tbBD
        Me.tbTramo4HoraS = New ctlIng.tbBD
        Me.tbTramo4HorquillaE = New ctlIng.tbBD
        Me.tbTramo4HoraE = New ctlIng.tbBD
        Me.tbTramo3HorquillaS = New ctlIng.tbBD
        Me.tbTramo3HorquillaE = New ctlIng.tbBD
        Me.tbTramo3HoraE = New ctlIng.tbBD
        Me.tbTramo2HorquillaS = New ctlIng.tbBD
        Me.tbTramo2HoraS = New ctlIng.tbBD
        Me.tbTramo1HorquillaE = New ctlIng.tbBD
        Me.tbTramo1HoraE = New ctlIng.tbBD
        Me.tbTramos = New ctlIng.tbBD
        Me.tbColor = New ctlIng.tbBD
        Me.btGuardar = New System.Windows.Forms.Button
        Me.lbNombre = New System.Windows.Forms.Label
        Me.lbCodigo = New System.Windows.Forms.Label
        Me.tbNombre = New ctlIng.tbBD
        Me.tbCodigo = New ctlIng.tbBD
        Me.tbPK = New ctlIng.tbBD
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        CType(Me.pbDiasVac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTramoHoras.SuspendLayout()
        CType(Me.nudNTramos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHorasHora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHorasMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTramos.SuspendLayout()
        CType(Me.nudT2HoraSMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT1HoraSMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT1HoraEMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT2HorqSMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT2HorqSHora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT1HorqSMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT1HorqSHora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT2HoraSHora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT1HoraSHora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT2HorqEMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT2HorqEHora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT1HorqEMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT1HorqEHora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT2HoraEMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT2HoraEHora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudT1HoraEHora, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbDiasVac
        '
        Me.pbDiasVac.Image = My.Resources.help_16x16
        Me.pbDiasVac.Location = New System.Drawing.Point(135, 168)
        Me.pbDiasVac.Name = "pbDiasVac"
        Me.pbDiasVac.Size = New System.Drawing.Size(16, 16)
        Me.pbDiasVac.TabIndex = 189
        Me.pbDiasVac.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbDiasVac, "Si esta casilla está marcada, cada día asignado a este turno en el calendario, co" & _
                "ntará como un día de vacaciones.")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.help_16x16
        Me.PictureBox1.Location = New System.Drawing.Point(53, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 192
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "El código de un turno es informativo, no obstante existen determinados códigos qu" & _
                "e dan un comportamiento especial a los turnos, más información en la web (click" & _
                " en link Ayuda turnos en la web)")
        '
        'lbComentarios
        '
        Me.lbComentarios.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbComentarios.Location = New System.Drawing.Point(9, 187)
        Me.lbComentarios.Name = "lbComentarios"
        Me.lbComentarios.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbComentarios.Size = New System.Drawing.Size(69, 13)
        Me.lbComentarios.TabIndex = 190
        Me.lbComentarios.Text = "Comentarios"
        Me.lbComentarios.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbComentarios
        '
        Me.tbComentarios.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbComentarios.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbComentarios.BDAllowNull = True
        Me.tbComentarios.BDAutonumeric = False
        Me.tbComentarios.BDCampo = "Comentarios"
        Me.tbComentarios.BDDefaultValue = Nothing
        Me.tbComentarios.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbComentarios.BDValidated = True
        Me.tbComentarios.BDValorModificado = True
        Me.tbComentarios.BDValue = ""
        Me.tbComentarios.Location = New System.Drawing.Point(9, 203)
        Me.tbComentarios.Multiline = True
        Me.tbComentarios.Name = "tbComentarios"
        Me.tbComentarios.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbComentarios.Size = New System.Drawing.Size(758, 97)
        Me.tbComentarios.TabIndex = 36
        Me.tbComentarios.ValueFiltroBD = Nothing
        '
        'chkVacaciones
        '
        Me.chkVacaciones.AutoSize = True
        Me.chkVacaciones.BDCampo = "EsVacaciones"
        Me.chkVacaciones.BDTipo = ctlIng.All.tBDTipo.tBBoolean
        Me.chkVacaciones.BDValue = Nothing
        Me.chkVacaciones.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVacaciones.Location = New System.Drawing.Point(11, 167)
        Me.chkVacaciones.Name = "chkVacaciones"
        Me.chkVacaciones.Size = New System.Drawing.Size(118, 17)
        Me.chkVacaciones.TabIndex = 188
        Me.chkVacaciones.Text = "Turno de vacaciones"
        Me.chkVacaciones.UseVisualStyleBackColor = True
        '
        'gbTramoHoras
        '
        Me.gbTramoHoras.Controls.Add(Me.lbNTramos)
        Me.gbTramoHoras.Controls.Add(Me.nudNTramos)
        Me.gbTramoHoras.Controls.Add(Me.lbHoras)
        Me.gbTramoHoras.Controls.Add(Me.nudHorasHora)
        Me.gbTramoHoras.Controls.Add(Me.nudHorasMin)
        Me.gbTramoHoras.Controls.Add(Me.Label5)
        Me.gbTramoHoras.Location = New System.Drawing.Point(368, -2)
        Me.gbTramoHoras.Name = "gbTramoHoras"
        Me.gbTramoHoras.Size = New System.Drawing.Size(226, 37)
        Me.gbTramoHoras.TabIndex = 2
        Me.gbTramoHoras.TabStop = False
        '
        'lbNTramos
        '
        Me.lbNTramos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbNTramos.Location = New System.Drawing.Point(6, 16)
        Me.lbNTramos.Name = "lbNTramos"
        Me.lbNTramos.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbNTramos.Size = New System.Drawing.Size(43, 13)
        Me.lbNTramos.TabIndex = 176
        Me.lbNTramos.Text = "Tramos"
        '
        'nudNTramos
        '
        Me.nudNTramos.Location = New System.Drawing.Point(53, 12)
        Me.nudNTramos.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudNTramos.Name = "nudNTramos"
        Me.nudNTramos.Size = New System.Drawing.Size(32, 20)
        Me.nudNTramos.TabIndex = 3
        '
        'lbHoras
        '
        Me.lbHoras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbHoras.Location = New System.Drawing.Point(90, 16)
        Me.lbHoras.Name = "lbHoras"
        Me.lbHoras.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbHoras.Size = New System.Drawing.Size(39, 15)
        Me.lbHoras.TabIndex = 27
        Me.lbHoras.Text = "Horas"
        '
        'nudHorasHora
        '
        Me.nudHorasHora.Location = New System.Drawing.Point(131, 12)
        Me.nudHorasHora.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudHorasHora.Name = "nudHorasHora"
        Me.nudHorasHora.Size = New System.Drawing.Size(40, 20)
        Me.nudHorasHora.TabIndex = 4
        '
        'nudHorasMin
        '
        Me.nudHorasMin.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudHorasMin.Location = New System.Drawing.Point(178, 12)
        Me.nudHorasMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudHorasMin.Name = "nudHorasMin"
        Me.nudHorasMin.Size = New System.Drawing.Size(38, 20)
        Me.nudHorasMin.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(168, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 13)
        Me.Label5.TabIndex = 147
        Me.Label5.Tag = "0"
        Me.Label5.Text = ":"
        '
        'tbRangoExtraHasta
        '
        Me.tbRangoExtraHasta.BackColor = System.Drawing.Color.Black
        Me.tbRangoExtraHasta.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbRangoExtraHasta.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbRangoExtraHasta.BDAllowNull = False
        Me.tbRangoExtraHasta.BDAutonumeric = False
        Me.tbRangoExtraHasta.BDCampo = "rangoExtraHasta"
        Me.tbRangoExtraHasta.BDDefaultValue = "0"
        Me.tbRangoExtraHasta.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbRangoExtraHasta.BDValidated = True
        Me.tbRangoExtraHasta.BDValorModificado = False
        Me.tbRangoExtraHasta.BDValue = ""
        Me.tbRangoExtraHasta.ForeColor = System.Drawing.Color.White
        Me.tbRangoExtraHasta.Location = New System.Drawing.Point(422, 164)
        Me.tbRangoExtraHasta.Name = "tbRangoExtraHasta"
        Me.tbRangoExtraHasta.Size = New System.Drawing.Size(10, 20)
        Me.tbRangoExtraHasta.TabIndex = 187
        Me.tbRangoExtraHasta.TabStop = False
        Me.tbRangoExtraHasta.ValueFiltroBD = Nothing
        Me.tbRangoExtraHasta.Visible = False
        '
        'tbRangoExtraDesde
        '
        Me.tbRangoExtraDesde.BackColor = System.Drawing.Color.Black
        Me.tbRangoExtraDesde.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbRangoExtraDesde.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbRangoExtraDesde.BDAllowNull = False
        Me.tbRangoExtraDesde.BDAutonumeric = False
        Me.tbRangoExtraDesde.BDCampo = "rangoExtraDesde"
        Me.tbRangoExtraDesde.BDDefaultValue = "0"
        Me.tbRangoExtraDesde.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbRangoExtraDesde.BDValidated = True
        Me.tbRangoExtraDesde.BDValorModificado = False
        Me.tbRangoExtraDesde.BDValue = ""
        Me.tbRangoExtraDesde.ForeColor = System.Drawing.Color.White
        Me.tbRangoExtraDesde.Location = New System.Drawing.Point(438, 164)
        Me.tbRangoExtraDesde.Name = "tbRangoExtraDesde"
        Me.tbRangoExtraDesde.Size = New System.Drawing.Size(10, 20)
        Me.tbRangoExtraDesde.TabIndex = 186
        Me.tbRangoExtraDesde.TabStop = False
        Me.tbRangoExtraDesde.ValueFiltroBD = Nothing
        Me.tbRangoExtraDesde.Visible = False
        '
        'btCancelar
        '
        Me.btCancelar.BackColor = System.Drawing.Color.Red
        Me.btCancelar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btCancelar.ForeColor = System.Drawing.Color.White
        Me.btCancelar.Location = New System.Drawing.Point(673, 315)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(94, 30)
        Me.btCancelar.TabIndex = 58
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = False
        '
        'gbTramos
        '
        Me.gbTramos.Controls.Add(Me.nudT2HoraSMin)
        Me.gbTramos.Controls.Add(Me.nudT1HoraSMin)
        Me.gbTramos.Controls.Add(Me.nudT1HoraEMin)
        Me.gbTramos.Controls.Add(Me.lbEntre2T2)
        Me.gbTramos.Controls.Add(Me.lbEntre2T1)
        Me.gbTramos.Controls.Add(Me.lbEntre1T2)
        Me.gbTramos.Controls.Add(Me.lbEntre1T1)
        Me.gbTramos.Controls.Add(Me.lbY2T2)
        Me.gbTramos.Controls.Add(Me.lbY2T1)
        Me.gbTramos.Controls.Add(Me.nudT2HorqSMin)
        Me.gbTramos.Controls.Add(Me.nudT2HorqSHora)
        Me.gbTramos.Controls.Add(Me.nudT1HorqSMin)
        Me.gbTramos.Controls.Add(Me.nudT1HorqSHora)
        Me.gbTramos.Controls.Add(Me.Label23)
        Me.gbTramos.Controls.Add(Me.Label24)
        Me.gbTramos.Controls.Add(Me.nudT2HoraSHora)
        Me.gbTramos.Controls.Add(Me.nudT1HoraSHora)
        Me.gbTramos.Controls.Add(Me.Label17)
        Me.gbTramos.Controls.Add(Me.Label18)
        Me.gbTramos.Controls.Add(Me.nudT2HorqEMin)
        Me.gbTramos.Controls.Add(Me.nudT2HorqEHora)
        Me.gbTramos.Controls.Add(Me.nudT1HorqEMin)
        Me.gbTramos.Controls.Add(Me.nudT1HorqEHora)
        Me.gbTramos.Controls.Add(Me.Label4)
        Me.gbTramos.Controls.Add(Me.Label8)
        Me.gbTramos.Controls.Add(Me.nudT2HoraEMin)
        Me.gbTramos.Controls.Add(Me.nudT2HoraEHora)
        Me.gbTramos.Controls.Add(Me.nudT1HoraEHora)
        Me.gbTramos.Controls.Add(Me.lbHoraSalida)
        Me.gbTramos.Controls.Add(Me.lbHoraEntrada)
        Me.gbTramos.Controls.Add(Me.lbY1T2)
        Me.gbTramos.Controls.Add(Me.Label9)
        Me.gbTramos.Controls.Add(Me.lbY1T1)
        Me.gbTramos.Controls.Add(Me.Label1)
        Me.gbTramos.Controls.Add(Me.lbTramo2)
        Me.gbTramos.Controls.Add(Me.lbTramo1)
        Me.gbTramos.Location = New System.Drawing.Point(12, 41)
        Me.gbTramos.Name = "gbTramos"
        Me.gbTramos.Size = New System.Drawing.Size(755, 117)
        Me.gbTramos.TabIndex = 29
        Me.gbTramos.TabStop = False
        '
        'nudT2HoraSMin
        '
        Me.nudT2HoraSMin.Enabled = False
        Me.nudT2HoraSMin.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudT2HoraSMin.Location = New System.Drawing.Point(541, 65)
        Me.nudT2HoraSMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudT2HoraSMin.Name = "nudT2HoraSMin"
        Me.nudT2HoraSMin.Size = New System.Drawing.Size(41, 20)
        Me.nudT2HoraSMin.TabIndex = 33
        '
        'nudT1HoraSMin
        '
        Me.nudT1HoraSMin.Enabled = False
        Me.nudT1HoraSMin.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudT1HoraSMin.Location = New System.Drawing.Point(541, 36)
        Me.nudT1HoraSMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudT1HoraSMin.Name = "nudT1HoraSMin"
        Me.nudT1HoraSMin.Size = New System.Drawing.Size(41, 20)
        Me.nudT1HoraSMin.TabIndex = 25
        '
        'nudT1HoraEMin
        '
        Me.nudT1HoraEMin.Enabled = False
        Me.nudT1HoraEMin.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudT1HoraEMin.Location = New System.Drawing.Point(180, 36)
        Me.nudT1HoraEMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudT1HoraEMin.Name = "nudT1HoraEMin"
        Me.nudT1HoraEMin.Size = New System.Drawing.Size(41, 20)
        Me.nudT1HoraEMin.TabIndex = 21
        '
        'lbEntre2T2
        '
        Me.lbEntre2T2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbEntre2T2.Location = New System.Drawing.Point(429, 69)
        Me.lbEntre2T2.Name = "lbEntre2T2"
        Me.lbEntre2T2.Size = New System.Drawing.Size(52, 13)
        Me.lbEntre2T2.TabIndex = 144
        Me.lbEntre2T2.Tag = "0"
        Me.lbEntre2T2.Text = "Entre"
        Me.lbEntre2T2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbEntre2T1
        '
        Me.lbEntre2T1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbEntre2T1.Location = New System.Drawing.Point(429, 39)
        Me.lbEntre2T1.Name = "lbEntre2T1"
        Me.lbEntre2T1.Size = New System.Drawing.Size(52, 13)
        Me.lbEntre2T1.TabIndex = 143
        Me.lbEntre2T1.Tag = "0"
        Me.lbEntre2T1.Text = "Entre"
        Me.lbEntre2T1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbEntre1T2
        '
        Me.lbEntre1T2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbEntre1T2.Location = New System.Drawing.Point(71, 69)
        Me.lbEntre1T2.Name = "lbEntre1T2"
        Me.lbEntre1T2.Size = New System.Drawing.Size(52, 13)
        Me.lbEntre1T2.TabIndex = 140
        Me.lbEntre1T2.Tag = "0"
        Me.lbEntre1T2.Text = "Entre"
        Me.lbEntre1T2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbEntre1T1
        '
        Me.lbEntre1T1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbEntre1T1.Location = New System.Drawing.Point(68, 39)
        Me.lbEntre1T1.Name = "lbEntre1T1"
        Me.lbEntre1T1.Size = New System.Drawing.Size(56, 13)
        Me.lbEntre1T1.TabIndex = 139
        Me.lbEntre1T1.Tag = "0"
        Me.lbEntre1T1.Text = "Entre"
        Me.lbEntre1T1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbY2T2
        '
        Me.lbY2T2.BackColor = System.Drawing.Color.Transparent
        Me.lbY2T2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbY2T2.Location = New System.Drawing.Point(579, 69)
        Me.lbY2T2.Name = "lbY2T2"
        Me.lbY2T2.Size = New System.Drawing.Size(29, 13)
        Me.lbY2T2.TabIndex = 136
        Me.lbY2T2.Tag = "0"
        Me.lbY2T2.Text = "y"
        Me.lbY2T2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbY2T1
        '
        Me.lbY2T1.BackColor = System.Drawing.Color.Transparent
        Me.lbY2T1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbY2T1.Location = New System.Drawing.Point(579, 39)
        Me.lbY2T1.Name = "lbY2T1"
        Me.lbY2T1.Size = New System.Drawing.Size(29, 13)
        Me.lbY2T1.TabIndex = 135
        Me.lbY2T1.Tag = "0"
        Me.lbY2T1.Text = "y"
        Me.lbY2T1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudT2HorqSMin
        '
        Me.nudT2HorqSMin.Enabled = False
        Me.nudT2HorqSMin.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudT2HorqSMin.Location = New System.Drawing.Point(661, 65)
        Me.nudT2HorqSMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudT2HorqSMin.Name = "nudT2HorqSMin"
        Me.nudT2HorqSMin.Size = New System.Drawing.Size(41, 20)
        Me.nudT2HorqSMin.TabIndex = 35
        '
        'nudT2HorqSHora
        '
        Me.nudT2HorqSHora.Enabled = False
        Me.nudT2HorqSHora.Location = New System.Drawing.Point(611, 65)
        Me.nudT2HorqSHora.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudT2HorqSHora.Name = "nudT2HorqSHora"
        Me.nudT2HorqSHora.Size = New System.Drawing.Size(41, 20)
        Me.nudT2HorqSHora.TabIndex = 34
        '
        'nudT1HorqSMin
        '
        Me.nudT1HorqSMin.Enabled = False
        Me.nudT1HorqSMin.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudT1HorqSMin.Location = New System.Drawing.Point(661, 36)
        Me.nudT1HorqSMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudT1HorqSMin.Name = "nudT1HorqSMin"
        Me.nudT1HorqSMin.Size = New System.Drawing.Size(41, 20)
        Me.nudT1HorqSMin.TabIndex = 27
        '
        'nudT1HorqSHora
        '
        Me.nudT1HorqSHora.Enabled = False
        Me.nudT1HorqSHora.Location = New System.Drawing.Point(611, 36)
        Me.nudT1HorqSHora.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudT1HorqSHora.Name = "nudT1HorqSHora"
        Me.nudT1HorqSHora.Size = New System.Drawing.Size(41, 20)
        Me.nudT1HorqSHora.TabIndex = 26
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(652, 68)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(10, 13)
        Me.Label23.TabIndex = 125
        Me.Label23.Tag = "0"
        Me.Label23.Text = ":"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(652, 38)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(10, 13)
        Me.Label24.TabIndex = 123
        Me.Label24.Tag = "0"
        Me.Label24.Text = ":"
        '
        'nudT2HoraSHora
        '
        Me.nudT2HoraSHora.Enabled = False
        Me.nudT2HoraSHora.Location = New System.Drawing.Point(491, 65)
        Me.nudT2HoraSHora.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudT2HoraSHora.Name = "nudT2HoraSHora"
        Me.nudT2HoraSHora.Size = New System.Drawing.Size(41, 20)
        Me.nudT2HoraSHora.TabIndex = 32
        '
        'nudT1HoraSHora
        '
        Me.nudT1HoraSHora.Enabled = False
        Me.nudT1HoraSHora.Location = New System.Drawing.Point(491, 36)
        Me.nudT1HoraSHora.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudT1HoraSHora.Name = "nudT1HoraSHora"
        Me.nudT1HoraSHora.Size = New System.Drawing.Size(41, 20)
        Me.nudT1HoraSHora.TabIndex = 24
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(532, 68)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(10, 13)
        Me.Label17.TabIndex = 113
        Me.Label17.Tag = "0"
        Me.Label17.Text = ":"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(532, 38)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(10, 13)
        Me.Label18.TabIndex = 111
        Me.Label18.Tag = "0"
        Me.Label18.Text = ":"
        '
        'nudT2HorqEMin
        '
        Me.nudT2HorqEMin.Enabled = False
        Me.nudT2HorqEMin.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudT2HorqEMin.Location = New System.Drawing.Point(295, 65)
        Me.nudT2HorqEMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudT2HorqEMin.Name = "nudT2HorqEMin"
        Me.nudT2HorqEMin.Size = New System.Drawing.Size(41, 20)
        Me.nudT2HorqEMin.TabIndex = 31
        '
        'nudT2HorqEHora
        '
        Me.nudT2HorqEHora.Enabled = False
        Me.nudT2HorqEHora.Location = New System.Drawing.Point(245, 65)
        Me.nudT2HorqEHora.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudT2HorqEHora.Name = "nudT2HorqEHora"
        Me.nudT2HorqEHora.Size = New System.Drawing.Size(41, 20)
        Me.nudT2HorqEHora.TabIndex = 30
        '
        'nudT1HorqEMin
        '
        Me.nudT1HorqEMin.Enabled = False
        Me.nudT1HorqEMin.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudT1HorqEMin.Location = New System.Drawing.Point(295, 36)
        Me.nudT1HorqEMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudT1HorqEMin.Name = "nudT1HorqEMin"
        Me.nudT1HorqEMin.Size = New System.Drawing.Size(41, 20)
        Me.nudT1HorqEMin.TabIndex = 23
        '
        'nudT1HorqEHora
        '
        Me.nudT1HorqEHora.Enabled = False
        Me.nudT1HorqEHora.Location = New System.Drawing.Point(245, 36)
        Me.nudT1HorqEHora.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudT1HorqEHora.Name = "nudT1HorqEHora"
        Me.nudT1HorqEHora.Size = New System.Drawing.Size(41, 20)
        Me.nudT1HorqEHora.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(286, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 101
        Me.Label4.Tag = "0"
        Me.Label4.Text = ":"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(286, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(10, 13)
        Me.Label8.TabIndex = 99
        Me.Label8.Tag = "0"
        Me.Label8.Text = ":"
        '
        'nudT2HoraEMin
        '
        Me.nudT2HoraEMin.Enabled = False
        Me.nudT2HoraEMin.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudT2HoraEMin.Location = New System.Drawing.Point(180, 65)
        Me.nudT2HoraEMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudT2HoraEMin.Name = "nudT2HoraEMin"
        Me.nudT2HoraEMin.Size = New System.Drawing.Size(41, 20)
        Me.nudT2HoraEMin.TabIndex = 29
        '
        'nudT2HoraEHora
        '
        Me.nudT2HoraEHora.Enabled = False
        Me.nudT2HoraEHora.Location = New System.Drawing.Point(130, 65)
        Me.nudT2HoraEHora.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudT2HoraEHora.Name = "nudT2HoraEHora"
        Me.nudT2HoraEHora.Size = New System.Drawing.Size(41, 20)
        Me.nudT2HoraEHora.TabIndex = 28
        '
        'nudT1HoraEHora
        '
        Me.nudT1HoraEHora.Enabled = False
        Me.nudT1HoraEHora.Location = New System.Drawing.Point(130, 36)
        Me.nudT1HoraEHora.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudT1HoraEHora.Name = "nudT1HoraEHora"
        Me.nudT1HoraEHora.Size = New System.Drawing.Size(41, 20)
        Me.nudT1HoraEHora.TabIndex = 20
        '
        'lbHoraSalida
        '
        Me.lbHoraSalida.AutoSize = True
        Me.lbHoraSalida.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHoraSalida.Location = New System.Drawing.Point(560, 16)
        Me.lbHoraSalida.Name = "lbHoraSalida"
        Me.lbHoraSalida.Size = New System.Drawing.Size(58, 13)
        Me.lbHoraSalida.TabIndex = 91
        Me.lbHoraSalida.Text = "Hora Salida"
        '
        'lbHoraEntrada
        '
        Me.lbHoraEntrada.AutoSize = True
        Me.lbHoraEntrada.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHoraEntrada.Location = New System.Drawing.Point(195, 16)
        Me.lbHoraEntrada.Name = "lbHoraEntrada"
        Me.lbHoraEntrada.Size = New System.Drawing.Size(66, 13)
        Me.lbHoraEntrada.TabIndex = 90
        Me.lbHoraEntrada.Text = "Hora Entrada"
        '
        'lbY1T2
        '
        Me.lbY1T2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbY1T2.Location = New System.Drawing.Point(195, 69)
        Me.lbY1T2.Name = "lbY1T2"
        Me.lbY1T2.Size = New System.Drawing.Size(48, 13)
        Me.lbY1T2.TabIndex = 54
        Me.lbY1T2.Tag = "0"
        Me.lbY1T2.Text = "y"
        Me.lbY1T2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(171, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 13)
        Me.Label9.TabIndex = 50
        Me.Label9.Tag = "0"
        Me.Label9.Text = ":"
        '
        'lbY1T1
        '
        Me.lbY1T1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbY1T1.Location = New System.Drawing.Point(195, 39)
        Me.lbY1T1.Name = "lbY1T1"
        Me.lbY1T1.Size = New System.Drawing.Size(48, 13)
        Me.lbY1T1.TabIndex = 46
        Me.lbY1T1.Tag = "0"
        Me.lbY1T1.Text = "y"
        Me.lbY1T1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(171, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Tag = "0"
        Me.Label1.Text = ":"
        '
        'lbTramo2
        '
        Me.lbTramo2.AutoSize = True
        Me.lbTramo2.Enabled = False
        Me.lbTramo2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbTramo2.Location = New System.Drawing.Point(11, 67)
        Me.lbTramo2.Name = "lbTramo2"
        Me.lbTramo2.Size = New System.Drawing.Size(46, 13)
        Me.lbTramo2.TabIndex = 31
        Me.lbTramo2.Text = "Tramo 2"
        '
        'lbTramo1
        '
        Me.lbTramo1.AutoSize = True
        Me.lbTramo1.Enabled = False
        Me.lbTramo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbTramo1.Location = New System.Drawing.Point(11, 39)
        Me.lbTramo1.Name = "lbTramo1"
        Me.lbTramo1.Size = New System.Drawing.Size(46, 13)
        Me.lbTramo1.TabIndex = 30
        Me.lbTramo1.Text = "Tramo 1"
        '
        'tbHoras
        '
        Me.tbHoras.BackColor = System.Drawing.Color.Black
        Me.tbHoras.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbHoras.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbHoras.BDAllowNull = False
        Me.tbHoras.BDAutonumeric = False
        Me.tbHoras.BDCampo = "horas"
        Me.tbHoras.BDDefaultValue = "0"
        Me.tbHoras.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbHoras.BDValidated = True
        Me.tbHoras.BDValorModificado = False
        Me.tbHoras.BDValue = ""
        Me.tbHoras.ForeColor = System.Drawing.Color.White
        Me.tbHoras.Location = New System.Drawing.Point(654, 166)
        Me.tbHoras.Name = "tbHoras"
        Me.tbHoras.Size = New System.Drawing.Size(10, 20)
        Me.tbHoras.TabIndex = 4
        Me.tbHoras.TabStop = False
        Me.tbHoras.ValueFiltroBD = Nothing
        Me.tbHoras.Visible = False
        '
        'tbRGB
        '
        Me.tbRGB.Location = New System.Drawing.Point(638, 10)
        Me.tbRGB.Name = "tbRGB"
        Me.tbRGB.Size = New System.Drawing.Size(90, 20)
        Me.tbRGB.TabIndex = 6
        Me.tbRGB.TabStop = False
        '
        'btColor
        '
        Me.btColor.Location = New System.Drawing.Point(739, 7)
        Me.btColor.Name = "btColor"
        Me.btColor.Size = New System.Drawing.Size(28, 23)
        Me.btColor.TabIndex = 7
        Me.btColor.Text = "..."
        Me.btColor.UseVisualStyleBackColor = True
        '
        'lbColor
        '
        Me.lbColor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbColor.Location = New System.Drawing.Point(601, 13)
        Me.lbColor.Name = "lbColor"
        Me.lbColor.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbColor.Size = New System.Drawing.Size(31, 13)
        Me.lbColor.TabIndex = 24
        Me.lbColor.Text = "Color"
        '
        'tbTramo2HorquillaE
        '
        Me.tbTramo2HorquillaE.BackColor = System.Drawing.Color.Black
        Me.tbTramo2HorquillaE.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo2HorquillaE.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo2HorquillaE.BDAllowNull = False
        Me.tbTramo2HorquillaE.BDAutonumeric = False
        Me.tbTramo2HorquillaE.BDCampo = "tramo2HorquillaE"
        Me.tbTramo2HorquillaE.BDDefaultValue = Nothing
        Me.tbTramo2HorquillaE.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo2HorquillaE.BDValidated = True
        Me.tbTramo2HorquillaE.BDValorModificado = False
        Me.tbTramo2HorquillaE.BDValue = Nothing
        Me.tbTramo2HorquillaE.ForeColor = System.Drawing.Color.White
        Me.tbTramo2HorquillaE.Location = New System.Drawing.Point(408, 164)
        Me.tbTramo2HorquillaE.Name = "tbTramo2HorquillaE"
        Me.tbTramo2HorquillaE.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo2HorquillaE.TabIndex = 23
        Me.tbTramo2HorquillaE.TabStop = False
        Me.tbTramo2HorquillaE.ValueFiltroBD = Nothing
        Me.tbTramo2HorquillaE.Visible = False
        '
        'tbTramo2HoraE
        '
        Me.tbTramo2HoraE.BackColor = System.Drawing.Color.Black
        Me.tbTramo2HoraE.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo2HoraE.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo2HoraE.BDAllowNull = False
        Me.tbTramo2HoraE.BDAutonumeric = False
        Me.tbTramo2HoraE.BDCampo = "tramo2HoraE"
        Me.tbTramo2HoraE.BDDefaultValue = Nothing
        Me.tbTramo2HoraE.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo2HoraE.BDValidated = True
        Me.tbTramo2HoraE.BDValorModificado = False
        Me.tbTramo2HoraE.BDValue = Nothing
        Me.tbTramo2HoraE.ForeColor = System.Drawing.Color.White
        Me.tbTramo2HoraE.Location = New System.Drawing.Point(392, 164)
        Me.tbTramo2HoraE.Name = "tbTramo2HoraE"
        Me.tbTramo2HoraE.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo2HoraE.TabIndex = 22
        Me.tbTramo2HoraE.TabStop = False
        Me.tbTramo2HoraE.ValueFiltroBD = Nothing
        Me.tbTramo2HoraE.Visible = False
        '
        'tbTramo1HorquillaS
        '
        Me.tbTramo1HorquillaS.BackColor = System.Drawing.Color.Black
        Me.tbTramo1HorquillaS.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo1HorquillaS.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo1HorquillaS.BDAllowNull = False
        Me.tbTramo1HorquillaS.BDAutonumeric = False
        Me.tbTramo1HorquillaS.BDCampo = "tramo1HorquillaS"
        Me.tbTramo1HorquillaS.BDDefaultValue = Nothing
        Me.tbTramo1HorquillaS.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo1HorquillaS.BDValidated = True
        Me.tbTramo1HorquillaS.BDValorModificado = False
        Me.tbTramo1HorquillaS.BDValue = Nothing
        Me.tbTramo1HorquillaS.ForeColor = System.Drawing.Color.White
        Me.tbTramo1HorquillaS.Location = New System.Drawing.Point(376, 164)
        Me.tbTramo1HorquillaS.Name = "tbTramo1HorquillaS"
        Me.tbTramo1HorquillaS.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo1HorquillaS.TabIndex = 21
        Me.tbTramo1HorquillaS.TabStop = False
        Me.tbTramo1HorquillaS.ValueFiltroBD = Nothing
        Me.tbTramo1HorquillaS.Visible = False
        '
        'tbTramo4HorquillaS
        '
        Me.tbTramo4HorquillaS.BackColor = System.Drawing.Color.Black
        Me.tbTramo4HorquillaS.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo4HorquillaS.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo4HorquillaS.BDAllowNull = False
        Me.tbTramo4HorquillaS.BDAutonumeric = False
        Me.tbTramo4HorquillaS.BDCampo = "tramo4HorquillaS"
        Me.tbTramo4HorquillaS.BDDefaultValue = Nothing
        Me.tbTramo4HorquillaS.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo4HorquillaS.BDValidated = True
        Me.tbTramo4HorquillaS.BDValorModificado = False
        Me.tbTramo4HorquillaS.BDValue = Nothing
        Me.tbTramo4HorquillaS.ForeColor = System.Drawing.Color.White
        Me.tbTramo4HorquillaS.Location = New System.Drawing.Point(638, 166)
        Me.tbTramo4HorquillaS.Name = "tbTramo4HorquillaS"
        Me.tbTramo4HorquillaS.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo4HorquillaS.TabIndex = 20
        Me.tbTramo4HorquillaS.TabStop = False
        Me.tbTramo4HorquillaS.ValueFiltroBD = Nothing
        Me.tbTramo4HorquillaS.Visible = False
        '
        'tbTramo3HoraS
        '
        Me.tbTramo3HoraS.BackColor = System.Drawing.Color.Black
        Me.tbTramo3HoraS.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo3HoraS.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo3HoraS.BDAllowNull = False
        Me.tbTramo3HoraS.BDAutonumeric = False
        Me.tbTramo3HoraS.BDCampo = "tramo3HoraS"
        Me.tbTramo3HoraS.BDDefaultValue = Nothing
        Me.tbTramo3HoraS.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo3HoraS.BDValidated = True
        Me.tbTramo3HoraS.BDValorModificado = False
        Me.tbTramo3HoraS.BDValue = Nothing
        Me.tbTramo3HoraS.ForeColor = System.Drawing.Color.White
        Me.tbTramo3HoraS.Location = New System.Drawing.Point(733, 165)
        Me.tbTramo3HoraS.Name = "tbTramo3HoraS"
        Me.tbTramo3HoraS.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo3HoraS.TabIndex = 19
        Me.tbTramo3HoraS.TabStop = False
        Me.tbTramo3HoraS.ValueFiltroBD = Nothing
        Me.tbTramo3HoraS.Visible = False
        '
        'tbTramo1HoraS
        '
        Me.tbTramo1HoraS.BackColor = System.Drawing.Color.Black
        Me.tbTramo1HoraS.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo1HoraS.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo1HoraS.BDAllowNull = False
        Me.tbTramo1HoraS.BDAutonumeric = False
        Me.tbTramo1HoraS.BDCampo = "tramo1HoraS"
        Me.tbTramo1HoraS.BDDefaultValue = Nothing
        Me.tbTramo1HoraS.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo1HoraS.BDValidated = True
        Me.tbTramo1HoraS.BDValorModificado = False
        Me.tbTramo1HoraS.BDValue = Nothing
        Me.tbTramo1HoraS.ForeColor = System.Drawing.Color.White
        Me.tbTramo1HoraS.Location = New System.Drawing.Point(360, 164)
        Me.tbTramo1HoraS.Name = "tbTramo1HoraS"
        Me.tbTramo1HoraS.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo1HoraS.TabIndex = 18
        Me.tbTramo1HoraS.TabStop = False
        Me.tbTramo1HoraS.ValueFiltroBD = Nothing
        Me.tbTramo1HoraS.Visible = False
        '
        'tbTramo4HoraS
        '
        Me.tbTramo4HoraS.BackColor = System.Drawing.Color.Black
        Me.tbTramo4HoraS.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo4HoraS.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo4HoraS.BDAllowNull = False
        Me.tbTramo4HoraS.BDAutonumeric = False
        Me.tbTramo4HoraS.BDCampo = "tramo4HoraS"
        Me.tbTramo4HoraS.BDDefaultValue = Nothing
        Me.tbTramo4HoraS.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo4HoraS.BDValidated = True
        Me.tbTramo4HoraS.BDValorModificado = False
        Me.tbTramo4HoraS.BDValue = Nothing
        Me.tbTramo4HoraS.ForeColor = System.Drawing.Color.White
        Me.tbTramo4HoraS.Location = New System.Drawing.Point(622, 166)
        Me.tbTramo4HoraS.Name = "tbTramo4HoraS"
        Me.tbTramo4HoraS.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo4HoraS.TabIndex = 17
        Me.tbTramo4HoraS.TabStop = False
        Me.tbTramo4HoraS.ValueFiltroBD = Nothing
        Me.tbTramo4HoraS.Visible = False
        '
        'tbTramo4HorquillaE
        '
        Me.tbTramo4HorquillaE.BackColor = System.Drawing.Color.Black
        Me.tbTramo4HorquillaE.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo4HorquillaE.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo4HorquillaE.BDAllowNull = False
        Me.tbTramo4HorquillaE.BDAutonumeric = False
        Me.tbTramo4HorquillaE.BDCampo = "tramo4HorquillaE"
        Me.tbTramo4HorquillaE.BDDefaultValue = Nothing
        Me.tbTramo4HorquillaE.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo4HorquillaE.BDValidated = True
        Me.tbTramo4HorquillaE.BDValorModificado = False
        Me.tbTramo4HorquillaE.BDValue = Nothing
        Me.tbTramo4HorquillaE.ForeColor = System.Drawing.Color.White
        Me.tbTramo4HorquillaE.Location = New System.Drawing.Point(606, 166)
        Me.tbTramo4HorquillaE.Name = "tbTramo4HorquillaE"
        Me.tbTramo4HorquillaE.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo4HorquillaE.TabIndex = 16
        Me.tbTramo4HorquillaE.TabStop = False
        Me.tbTramo4HorquillaE.ValueFiltroBD = Nothing
        Me.tbTramo4HorquillaE.Visible = False
        '
        'tbTramo4HoraE
        '
        Me.tbTramo4HoraE.BackColor = System.Drawing.Color.Black
        Me.tbTramo4HoraE.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo4HoraE.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo4HoraE.BDAllowNull = False
        Me.tbTramo4HoraE.BDAutonumeric = False
        Me.tbTramo4HoraE.BDCampo = "tramo4HoraE"
        Me.tbTramo4HoraE.BDDefaultValue = Nothing
        Me.tbTramo4HoraE.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo4HoraE.BDValidated = True
        Me.tbTramo4HoraE.BDValorModificado = False
        Me.tbTramo4HoraE.BDValue = Nothing
        Me.tbTramo4HoraE.ForeColor = System.Drawing.Color.White
        Me.tbTramo4HoraE.Location = New System.Drawing.Point(590, 166)
        Me.tbTramo4HoraE.Name = "tbTramo4HoraE"
        Me.tbTramo4HoraE.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo4HoraE.TabIndex = 15
        Me.tbTramo4HoraE.TabStop = False
        Me.tbTramo4HoraE.ValueFiltroBD = Nothing
        Me.tbTramo4HoraE.Visible = False
        '
        'tbTramo3HorquillaS
        '
        Me.tbTramo3HorquillaS.BackColor = System.Drawing.Color.Black
        Me.tbTramo3HorquillaS.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo3HorquillaS.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo3HorquillaS.BDAllowNull = False
        Me.tbTramo3HorquillaS.BDAutonumeric = False
        Me.tbTramo3HorquillaS.BDCampo = "tramo3HorquillaS"
        Me.tbTramo3HorquillaS.BDDefaultValue = Nothing
        Me.tbTramo3HorquillaS.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo3HorquillaS.BDValidated = True
        Me.tbTramo3HorquillaS.BDValorModificado = False
        Me.tbTramo3HorquillaS.BDValue = Nothing
        Me.tbTramo3HorquillaS.ForeColor = System.Drawing.Color.White
        Me.tbTramo3HorquillaS.Location = New System.Drawing.Point(749, 165)
        Me.tbTramo3HorquillaS.Name = "tbTramo3HorquillaS"
        Me.tbTramo3HorquillaS.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo3HorquillaS.TabIndex = 14
        Me.tbTramo3HorquillaS.TabStop = False
        Me.tbTramo3HorquillaS.ValueFiltroBD = Nothing
        Me.tbTramo3HorquillaS.Visible = False
        '
        'tbTramo3HorquillaE
        '
        Me.tbTramo3HorquillaE.BackColor = System.Drawing.Color.Black
        Me.tbTramo3HorquillaE.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo3HorquillaE.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo3HorquillaE.BDAllowNull = False
        Me.tbTramo3HorquillaE.BDAutonumeric = False
        Me.tbTramo3HorquillaE.BDCampo = "tramo3HorquillaE"
        Me.tbTramo3HorquillaE.BDDefaultValue = Nothing
        Me.tbTramo3HorquillaE.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo3HorquillaE.BDValidated = True
        Me.tbTramo3HorquillaE.BDValorModificado = False
        Me.tbTramo3HorquillaE.BDValue = Nothing
        Me.tbTramo3HorquillaE.ForeColor = System.Drawing.Color.White
        Me.tbTramo3HorquillaE.Location = New System.Drawing.Point(717, 165)
        Me.tbTramo3HorquillaE.Name = "tbTramo3HorquillaE"
        Me.tbTramo3HorquillaE.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo3HorquillaE.TabIndex = 13
        Me.tbTramo3HorquillaE.TabStop = False
        Me.tbTramo3HorquillaE.ValueFiltroBD = Nothing
        Me.tbTramo3HorquillaE.Visible = False
        '
        'tbTramo3HoraE
        '
        Me.tbTramo3HoraE.BackColor = System.Drawing.Color.Black
        Me.tbTramo3HoraE.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo3HoraE.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo3HoraE.BDAllowNull = False
        Me.tbTramo3HoraE.BDAutonumeric = False
        Me.tbTramo3HoraE.BDCampo = "tramo3HoraE"
        Me.tbTramo3HoraE.BDDefaultValue = Nothing
        Me.tbTramo3HoraE.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo3HoraE.BDValidated = True
        Me.tbTramo3HoraE.BDValorModificado = False
        Me.tbTramo3HoraE.BDValue = Nothing
        Me.tbTramo3HoraE.ForeColor = System.Drawing.Color.White
        Me.tbTramo3HoraE.Location = New System.Drawing.Point(701, 165)
        Me.tbTramo3HoraE.Name = "tbTramo3HoraE"
        Me.tbTramo3HoraE.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo3HoraE.TabIndex = 12
        Me.tbTramo3HoraE.TabStop = False
        Me.tbTramo3HoraE.ValueFiltroBD = Nothing
        Me.tbTramo3HoraE.Visible = False
        '
        'tbTramo2HorquillaS
        '
        Me.tbTramo2HorquillaS.BackColor = System.Drawing.Color.Black
        Me.tbTramo2HorquillaS.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo2HorquillaS.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo2HorquillaS.BDAllowNull = False
        Me.tbTramo2HorquillaS.BDAutonumeric = False
        Me.tbTramo2HorquillaS.BDCampo = "tramo2HorquillaS"
        Me.tbTramo2HorquillaS.BDDefaultValue = Nothing
        Me.tbTramo2HorquillaS.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo2HorquillaS.BDValidated = True
        Me.tbTramo2HorquillaS.BDValorModificado = False
        Me.tbTramo2HorquillaS.BDValue = Nothing
        Me.tbTramo2HorquillaS.ForeColor = System.Drawing.Color.White
        Me.tbTramo2HorquillaS.Location = New System.Drawing.Point(685, 165)
        Me.tbTramo2HorquillaS.Name = "tbTramo2HorquillaS"
        Me.tbTramo2HorquillaS.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo2HorquillaS.TabIndex = 11
        Me.tbTramo2HorquillaS.TabStop = False
        Me.tbTramo2HorquillaS.ValueFiltroBD = Nothing
        Me.tbTramo2HorquillaS.Visible = False
        '
        'tbTramo2HoraS
        '
        Me.tbTramo2HoraS.BackColor = System.Drawing.Color.Black
        Me.tbTramo2HoraS.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo2HoraS.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo2HoraS.BDAllowNull = False
        Me.tbTramo2HoraS.BDAutonumeric = False
        Me.tbTramo2HoraS.BDCampo = "tramo2HoraS"
        Me.tbTramo2HoraS.BDDefaultValue = Nothing
        Me.tbTramo2HoraS.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo2HoraS.BDValidated = True
        Me.tbTramo2HoraS.BDValorModificado = False
        Me.tbTramo2HoraS.BDValue = Nothing
        Me.tbTramo2HoraS.ForeColor = System.Drawing.Color.White
        Me.tbTramo2HoraS.Location = New System.Drawing.Point(669, 165)
        Me.tbTramo2HoraS.Name = "tbTramo2HoraS"
        Me.tbTramo2HoraS.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo2HoraS.TabIndex = 10
        Me.tbTramo2HoraS.TabStop = False
        Me.tbTramo2HoraS.ValueFiltroBD = Nothing
        Me.tbTramo2HoraS.Visible = False
        '
        'tbTramo1HorquillaE
        '
        Me.tbTramo1HorquillaE.BackColor = System.Drawing.Color.Black
        Me.tbTramo1HorquillaE.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo1HorquillaE.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo1HorquillaE.BDAllowNull = False
        Me.tbTramo1HorquillaE.BDAutonumeric = False
        Me.tbTramo1HorquillaE.BDCampo = "tramo1HorquillaE"
        Me.tbTramo1HorquillaE.BDDefaultValue = Nothing
        Me.tbTramo1HorquillaE.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo1HorquillaE.BDValidated = True
        Me.tbTramo1HorquillaE.BDValorModificado = False
        Me.tbTramo1HorquillaE.BDValue = Nothing
        Me.tbTramo1HorquillaE.ForeColor = System.Drawing.Color.White
        Me.tbTramo1HorquillaE.Location = New System.Drawing.Point(572, 164)
        Me.tbTramo1HorquillaE.Name = "tbTramo1HorquillaE"
        Me.tbTramo1HorquillaE.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo1HorquillaE.TabIndex = 9
        Me.tbTramo1HorquillaE.TabStop = False
        Me.tbTramo1HorquillaE.ValueFiltroBD = Nothing
        Me.tbTramo1HorquillaE.Visible = False
        '
        'tbTramo1HoraE
        '
        Me.tbTramo1HoraE.BackColor = System.Drawing.Color.Black
        Me.tbTramo1HoraE.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramo1HoraE.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramo1HoraE.BDAllowNull = False
        Me.tbTramo1HoraE.BDAutonumeric = False
        Me.tbTramo1HoraE.BDCampo = "tramo1HoraE"
        Me.tbTramo1HoraE.BDDefaultValue = Nothing
        Me.tbTramo1HoraE.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbTramo1HoraE.BDValidated = True
        Me.tbTramo1HoraE.BDValorModificado = False
        Me.tbTramo1HoraE.BDValue = Nothing
        Me.tbTramo1HoraE.ForeColor = System.Drawing.Color.White
        Me.tbTramo1HoraE.Location = New System.Drawing.Point(556, 164)
        Me.tbTramo1HoraE.Name = "tbTramo1HoraE"
        Me.tbTramo1HoraE.Size = New System.Drawing.Size(10, 20)
        Me.tbTramo1HoraE.TabIndex = 8
        Me.tbTramo1HoraE.TabStop = False
        Me.tbTramo1HoraE.ValueFiltroBD = Nothing
        Me.tbTramo1HoraE.Visible = False
        '
        'tbTramos
        '
        Me.tbTramos.BackColor = System.Drawing.Color.Black
        Me.tbTramos.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTramos.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTramos.BDAllowNull = False
        Me.tbTramos.BDAutonumeric = False
        Me.tbTramos.BDCampo = "nTramos"
        Me.tbTramos.BDDefaultValue = "0"
        Me.tbTramos.BDTipo = ctlIng.All.tBDTipo.tBNumero
        Me.tbTramos.BDValidated = True
        Me.tbTramos.BDValorModificado = False
        Me.tbTramos.BDValue = Nothing
        Me.tbTramos.ForeColor = System.Drawing.Color.White
        Me.tbTramos.Location = New System.Drawing.Point(540, 164)
        Me.tbTramos.Name = "tbTramos"
        Me.tbTramos.Size = New System.Drawing.Size(10, 20)
        Me.tbTramos.TabIndex = 7
        Me.tbTramos.TabStop = False
        Me.tbTramos.ValueFiltroBD = Nothing
        Me.tbTramos.Visible = False
        '
        'tbColor
        '
        Me.tbColor.BackColor = System.Drawing.Color.Black
        Me.tbColor.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbColor.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbColor.BDAllowNull = False
        Me.tbColor.BDAutonumeric = False
        Me.tbColor.BDCampo = "color"
        Me.tbColor.BDDefaultValue = Nothing
        Me.tbColor.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbColor.BDValidated = True
        Me.tbColor.BDValorModificado = False
        Me.tbColor.BDValue = Nothing
        Me.tbColor.ForeColor = System.Drawing.Color.White
        Me.tbColor.Location = New System.Drawing.Point(524, 164)
        Me.tbColor.Name = "tbColor"
        Me.tbColor.Size = New System.Drawing.Size(10, 20)
        Me.tbColor.TabIndex = 6
        Me.tbColor.TabStop = False
        Me.tbColor.ValueFiltroBD = Nothing
        Me.tbColor.Visible = False
        '
        'btGuardar
        '
        Me.btGuardar.BackColor = System.Drawing.Color.Green
        Me.btGuardar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btGuardar.ForeColor = System.Drawing.Color.White
        Me.btGuardar.Location = New System.Drawing.Point(569, 315)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(94, 30)
        Me.btGuardar.TabIndex = 57
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = False
        '
        'lbNombre
        '
        Me.lbNombre.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNombre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbNombre.Location = New System.Drawing.Point(120, 14)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbNombre.Size = New System.Drawing.Size(53, 13)
        Me.lbNombre.TabIndex = 4
        Me.lbNombre.Text = "Nombre"
        '
        'lbCodigo
        '
        Me.lbCodigo.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCodigo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbCodigo.Location = New System.Drawing.Point(9, 15)
        Me.lbCodigo.Name = "lbCodigo"
        Me.lbCodigo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbCodigo.Size = New System.Drawing.Size(46, 13)
        Me.lbCodigo.TabIndex = 3
        Me.lbCodigo.Text = "Código"
        '
        'tbNombre
        '
        Me.tbNombre.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbNombre.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbNombre.BDAllowNull = False
        Me.tbNombre.BDAutonumeric = False
        Me.tbNombre.BDCampo = "nombre"
        Me.tbNombre.BDDefaultValue = Nothing
        Me.tbNombre.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbNombre.BDValidated = True
        Me.tbNombre.BDValorModificado = True
        Me.tbNombre.BDValue = ""
        Me.tbNombre.Location = New System.Drawing.Point(179, 11)
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(183, 20)
        Me.tbNombre.TabIndex = 1
        Me.tbNombre.ValueFiltroBD = Nothing
        '
        'tbCodigo
        '
        Me.tbCodigo.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbCodigo.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbCodigo.BDAllowNull = False
        Me.tbCodigo.BDAutonumeric = False
        Me.tbCodigo.BDCampo = "codigo"
        Me.tbCodigo.BDDefaultValue = Nothing
        Me.tbCodigo.BDTipo = ctlIng.All.tBDTipo.tBTexto
        Me.tbCodigo.BDValidated = True
        Me.tbCodigo.BDValorModificado = True
        Me.tbCodigo.BDValue = ""
        Me.tbCodigo.Location = New System.Drawing.Point(75, 11)
        Me.tbCodigo.Name = "tbCodigo"
        Me.tbCodigo.Size = New System.Drawing.Size(39, 20)
        Me.tbCodigo.TabIndex = 0
        Me.tbCodigo.ValueFiltroBD = Nothing
        '
        'tbPK
        '
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = True
        Me.tbPK.BDCampo = "idTurno"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.tBNumero
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = True
        Me.tbPK.BDValue = ""
        Me.tbPK.Location = New System.Drawing.Point(454, 164)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.ReadOnly = True
        Me.tbPK.Size = New System.Drawing.Size(10, 20)
        Me.tbPK.TabIndex = 0
        Me.tbPK.TabStop = False
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(9, 323)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(118, 13)
        Me.LinkLabel1.TabIndex = 191
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda turnos en la web"
        '
        'frmTurnosMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(791, 359)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lbComentarios)
        Me.Controls.Add(Me.tbComentarios)
        Me.Controls.Add(Me.pbDiasVac)
        Me.Controls.Add(Me.chkVacaciones)
        Me.Controls.Add(Me.gbTramoHoras)
        Me.Controls.Add(Me.tbRangoExtraHasta)
        Me.Controls.Add(Me.tbRangoExtraDesde)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.gbTramos)
        Me.Controls.Add(Me.tbHoras)
        Me.Controls.Add(Me.tbRGB)
        Me.Controls.Add(Me.btColor)
        Me.Controls.Add(Me.lbColor)
        Me.Controls.Add(Me.tbTramo2HorquillaE)
        Me.Controls.Add(Me.tbTramo2HoraE)
        Me.Controls.Add(Me.tbTramo1HorquillaS)
        Me.Controls.Add(Me.tbTramo4HorquillaS)
        Me.Controls.Add(Me.tbTramo3HoraS)
        Me.Controls.Add(Me.tbTramo1HoraS)
        Me.Controls.Add(Me.tbTramo4HoraS)
        Me.Controls.Add(Me.tbTramo4HorquillaE)
        Me.Controls.Add(Me.tbTramo4HoraE)
        Me.Controls.Add(Me.tbTramo3HorquillaS)
        Me.Controls.Add(Me.tbTramo3HorquillaE)
        Me.Controls.Add(Me.tbTramo3HoraE)
        Me.Controls.Add(Me.tbTramo2HorquillaS)
        Me.Controls.Add(Me.tbTramo2HoraS)
        Me.Controls.Add(Me.tbTramo1HorquillaE)
        Me.Controls.Add(Me.tbTramo1HoraE)
        Me.Controls.Add(Me.tbTramos)
        Me.Controls.Add(Me.tbColor)
        Me.Controls.Add(Me.btGuardar)
        Me.Controls.Add(Me.lbNombre)
        Me.Controls.Add(Me.lbCodigo)
        Me.Controls.Add(Me.tbNombre)
        Me.Controls.Add(Me.tbCodigo)
        Me.Controls.Add(Me.tbPK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTurnosMod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTurnosMod"
        CType(Me.pbDiasVac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTramoHoras.ResumeLayout(False)
        Me.gbTramoHoras.PerformLayout()
        CType(Me.nudNTramos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHorasHora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHorasMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTramos.ResumeLayout(False)
        Me.gbTramos.PerformLayout()
        CType(Me.nudT2HoraSMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT1HoraSMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT1HoraEMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT2HorqSMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT2HorqSHora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT1HorqSMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT1HorqSHora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT2HoraSHora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT1HoraSHora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT2HorqEMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT2HorqEHora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT1HorqEMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT1HorqEHora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT2HoraEMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT2HoraEHora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudT1HoraEHora, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
