' Hosts the application's main MDI window. On load it settles the default year, reads the plan,
' employee cap and licence expiry from TeltaVik for the customer code, localizes the toolbar and
' context menu, then opens the employees view and, optionally, the calendar editor. Toolbar
' handlers keep one docked child per view in the public f* fields, creating it on the first click
' and activating it afterwards, while editors open as modal dialogs after which the owning list is
' reloaded. The tree context menu branches on seccionActiva, and the calendar actions read the
' selected row from fCalendario's grid Tag. Closing asks for confirmation, saves the configuration
' and exits the application.
Imports ctlIng
Imports System.Globalization.CultureInfo

Public Class frmMain

    Enum Secciones
        Usuario
        Turno
        Calendario
    End Enum
    ''' <summary>
    ''' Picks which branch the add, edit and delete menu handlers take; it holds a Secciones value,
    ''' and ini sets it to Calendario.
    ''' </summary>
    Private seccionActiva As Integer
    ''' <summary>
    ''' Counts the children made by ShowNewForm so each one gets a distinct title number.
    ''' </summary>
    Private m_ChildFormNumber As Int32
    Const FORM_EMPLEADOS As String = "Empleados"
    Const FORM_TURNOS As String = "Turnos"
    Const FORM_OTRO As String = "Otro"
    ''' <summary>
    ''' Holds one of the FORM_ constants, set by each toolbar handler to the view it last brought
    ''' up.
    ''' </summary>
    Dim FormActivo As String

    'Inicio Secciones
    Public fTurnos As frmTurnos
    ''' <summary>
    ''' Each field holds the single docked instance of its view; a handler creates it only while the
    ''' field is Nothing and otherwise activates it. The editing handlers also call into fUsuarios,
    ''' fTurnos and fCalendario to reload their grids.
    ''' </summary>
    Public fUsuarios As frmUsuarios
    Public fCalendario As frmCalendario
    Public fGraficoTurnos As frmGraficoTurnos
    Public fCalendariosRpt As frmCalendariosRpt
    Public fConfiguracion As frmConfiguracion
    ''' <summary>
    ''' Lets FormClosing skip the exit prompt when True; it starts False, so by default closing asks
    ''' first.
    ''' </summary>
    Private cierreObligatorio As Boolean
    ''' <summary>
    ''' Shared so other forms can read it without this instance; Load fills it from TeltaVik, and a
    ''' value above zero suppresses the tips dialog.
    ''' </summary>
    Public Shared PlanContratado As Integer

    Private Enum usuarioDeptCols
        Nombre
        Departamento
    End Enum

    ''' <summary>
    ''' Column positions of the shift grid, counted from 0; each of the four Tramo groups takes four
    ''' consecutive columns.
    ''' </summary>
    Private Enum turnoTodoCols
        IdTurno
        Codigo
        Nombre
        Color
        ColorAux
        NumeroTramos
        Horas
        Tramo1HoraE
        Tramo1HorquillaE
        Tramo1HoraS
        Tramo1HorquillaS
        Tramo2HoraE
        Tramo2HorquillaE
        Tramo2HoraS
        Tramo2HorquillaS
        Tramo3HoraE
        Tramo3HorquillaE
        Tramo3HoraS
        Tramo3HorquillaS
        Tramo4HoraE
        Tramo4HorquillaE
        Tramo4HoraS
        Tramo4HorquillaS
    End Enum

    Enum imgNodos
        Usuarios
        UsuarioItem
        Calendario
        CalendarioItem
        Departamento
        Dispositivo
        Turnos
        Excel
        UsuariosAntiguos
        UsuarioAntiguoItem
    End Enum

    Enum imgTareas
        nuevo
        transferir
        turnos
        edit
        borrar
        excel
        excelChart
        calendario
    End Enum

    ''' <summary>
    ''' The values are positions in cmsArbol.Items, so the menu items must stay in this order: add
    ''' 0, edit 1, delete 2.
    ''' </summary>
    Private Enum itemsCmsArbol
        añadir
        editar
        borrar
    End Enum

    Enum tipoUsu
        Todos
        Activo
        Inactivo
    End Enum

    ''' <summary>
    ''' Order matters here. ini increments NumeroEjecuciones, so the first-run check below already
    ''' counts this run. The employees view opens before the optional calendar dialog, which is
    ''' modal and blocks until it is closed.
    ''' </summary>
    Private Sub MDIParent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        checkAñoDefault()

        ini()

        If ConfigApp.AbrirAppMaximizada Then
            Me.WindowState = FormWindowState.Maximized
        End If

        Dim pv As New TeltaVik.TeltaVik
        ' PlanContratado is filled here and read later by ShowTips when Timer1 fires.
        PlanContratado = pv.GetPlanContratado(ConfigApp.CodCliente)

        ' WebCalendar 
        If ConfigApp.NumeroEjecuciones <= 1 Then
            OpenWebCalendar()
        End If

        checkCaducidad()
        tsbEmpleados_Click(Me, Nothing)

        ' Open calendar 
        If ConfigApp.AbrirCalendarioAuto Then
            tsbCalendario_Click(Me, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Moves a stored default year that lies in the past up to the current year, so a stored year
    ''' one below now becomes now; a future year is kept as it is.
    ''' </summary>
    Public Sub checkAñoDefault()
        If ConfigApp.AñoDefault < Now.Year Then
            ConfigApp.AñoDefault = Now.Year
        End If
    End Sub

    ''' <summary>
    ''' Shows the tips dialog only to customers whose plan value is 0 or less, and only on the 2nd
    ''' and 5th recorded run; Timer1_Tick calls it once.
    ''' </summary>
    Public Sub ShowTips()
        If PlanContratado > 0 Then
            Exit Sub
        End If
        If (ConfigApp.NumeroEjecuciones <> 2) And (ConfigApp.NumeroEjecuciones <> 5) Then
            Exit Sub
        End If
        Dim tips As frmTips = New frmTips
        tips.ShowDialog()
    End Sub

    ''' <summary>
    ''' Warns when fewer than 30 days remain before the licence date from TeltaVik. CInt rounds the
    ''' day count, so 12.6 days shows as 13, and a licence that has already expired gives a negative
    ''' count that still triggers the warning.
    ''' </summary>
    Public Sub checkCaducidad()

        Dim pv As New TeltaVik.TeltaVik
        Dim fechaCaducidad As DateTime = pv.GetFechaCaducidad(ConfigApp.CodCliente)
        Dim portCad As TimeSpan = fechaCaducidad.Subtract(Now)

        If portCad.TotalDays < 30 Then
            Dim msg As String = String.Format("La licencia de la aplicación caducará en {0} días.", CInt(portCad.TotalDays))
            msg += vbCrLf & vbCrLf & "Si desea seguir utilizando la aplicación deberá renovar su licencia en"
            msg += " su zona de cliente desde www.turnosweb.example."
            MessageBox.Show(msg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub showDemoCloudApp()
        Dim demoCloudApp As frmDemoCloudApp = New frmDemoCloudApp()
        demoCloudApp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets the employee cap for the run mode, localizes the toolbar and menu, builds the title and
    ''' bumps the run counter; Load depends on that counter being incremented before its first-run
    ''' check.
    ''' </summary>
    Public Sub ini()

        Select Case ConfigApp.ModoEjecucion
            Case ConfigApp.ModosEjecucion.Cloud
                Dim pv As New TeltaVik.TeltaVik
                ConfigApp.MaxEmpleados = pv.GetMaxEmpleados(ConfigApp.CodCliente)
            Case ConfigApp.ModosEjecucion.Local
                ' Local mode skips the TeltaVik lookup and uses a fixed cap of 99999 employees.
                ' Any other mode leaves MaxEmpleados unchanged.
                ConfigApp.MaxEmpleados = 99999
        End Select

        cargarTextoToolBar()
        toolBar()
        cargarMenuContextual()

        Text = Aplicacion.APPName + " - " + Aplicacion.APPVersion.Split(".")(0) & "." & Aplicacion.APPVersion.Split(".")(1)
        Me.Text = Text + " - " + LANG.GetTextoLang("lbUsuario") + ": " + Admin.ObtenerUserId(Aplicacion.IdUsuario)
        Select Case ConfigApp.ModoEjecucion
            Case ConfigApp.ModosEjecucion.Cloud
                ' Only the first four characters of the customer code are shown, so a code shorter
                ' than four characters would make Substring throw.
                Me.Text += " (" + ConfigApp.CodCliente.Substring(0, 4) + "..)"
            Case ConfigApp.ModosEjecucion.Local
                Me.Text += " (Local)"
        End Select

        seccionActiva = Secciones.Calendario

        ' Applies the language dictionary to this form's controls after the texts the code set
        ' above.
        BDInterfazLink.CargarTextoControles(CType(Me, Form), LANG.diccLANG, Nothing)
        ' Counted once per launch; FormClosed persists the new value through Config.SaveConfig.
        ConfigApp.NumeroEjecuciones += 1

    End Sub

    ''' <summary>
    ''' Returns the whole days of op1 minus op2, truncated, so 3 days and 20 hours gives 3, and a
    ''' negative span gives a negative count.
    ''' </summary>
    Private Function restaDias(ByVal op1 As Date, ByVal op2 As Date) As Integer

        Return op1.Subtract(op2).Days

    End Function

    ''' <summary>
    ''' Only employees and department heads get a dialog here: their own calendar for the current
    ''' year in consulta mode, after which the calendar grid reloads if that view exists. Other
    ''' roles get nothing.
    ''' </summary>
    Private Sub abrirCalendario()

        Dim formCalendario As frmCalendarioMod

        Select Case Aplicacion.Rol
            Case Aplicacion.roles.empleado, Aplicacion.roles.jefeDept  'empleado, jefeDept

                formCalendario = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.consulta, Aplicacion.IdUsuario, Now.Year, eNivelOrg.USER)
                formCalendario.ShowDialog()
                If fCalendario IsNot Nothing Then fCalendario.CargarGridPorRol(Now.Year, -1, -1)

        End Select

    End Sub

    ''' <summary>
    ''' Employees and department heads have the whole tree menu disabled, not single items.
    ''' </summary>
    Private Sub cargarMenuContextual()

        tsmiAnyadirArbol.Text = LANG.GetTextoLang("tsmiAnyadir")
        Me.tsmiEditarArbol.Text = LANG.GetTextoLang("tsmiEditar")
        Me.tsmiBorrarArbol.Text = LANG.GetTextoLang("tsmiBorrar")

        Select Case Aplicacion.Rol
            Case Aplicacion.roles.empleado, Aplicacion.roles.jefeDept  'empleado, jefeDept
                Me.cmsArbol.Enabled = False
        End Select


    End Sub

    ''' <summary>
    ''' Only administrators keep the configuration button; employees and department heads also lose
    ''' help. Roles not listed keep whatever the designer set.
    ''' </summary>
    Private Sub toolBar()

        cargarTextoToolBar()

        Select Case Aplicacion.Rol
            Case Aplicacion.roles.administrador
                Me.tsbConfiguracion.Enabled = True
            Case Aplicacion.roles.operador
                Me.tsbConfiguracion.Enabled = False
            Case Aplicacion.roles.empleado, Aplicacion.roles.jefeDept
                Me.tsbConfiguracion.Enabled = False
                Me.tsbAyuda.Enabled = False
        End Select


    End Sub

    Private Sub cargarTextoToolBar()

        Me.tsbCalendario.Text = LANG.GetTextoLang("tsbCalendario")
        Me.tsbConfiguracion.Text = LANG.GetTextoLang("tsbConfiguracion")
        Me.tsbAyuda.Text = LANG.GetTextoLang("tsbAyuda")

    End Sub

    Private Sub tsbCalendario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCalendario.Click

        Me.Cursor = Cursors.WaitCursor
        ' Opens the general calendar editor for the default year; the wait cursor stays on until
        ' the modal dialog closes.
        Dim frmc = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.edicion, -1, ConfigApp.AñoDefault, eNivelOrg.GENERAL)
        frmc.ShowDialog()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim fAyuda As frmAyuda = New frmAyuda
        fAyuda.Show()

    End Sub

    Private Sub tsbConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbConfiguracion.Click

        FormActivo = FORM_OTRO

        ' One instance per screen: the first click creates and docks the child, and later
        ' clicks bring it to the front (Mono's Focus leaves it behind the others).
        If fConfiguracion Is Nothing Then
            fConfiguracion = New frmConfiguracion
            fConfiguracion.MdiParent = Me
            fConfiguracion.Dock = DockStyle.Fill
            fConfiguracion.Show()
        Else
            fConfiguracion.Activate()
        End If

    End Sub

    Private Sub tsbAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAyuda.Click

        Dim fAyuda As frmAyuda = New frmAyuda
        fAyuda.Show()

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    ''' <summary>
    ''' Demo databases get a notice instead. Otherwise the shift chart view follows the same
    ''' single-instance pattern as the other toolbar views and is created for the default year.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportExcelCalDept.Click

        If ConfigApp.EsDemo Then
            Dim msg As String = "Para exportar calendarios a Excel debe crear un usuario."
            msg += "Si tiene cualquier duda puede realizar una consulta a través de la página web www.turnosweb.example"
            MessageBox.Show(msg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else

            FormActivo = FORM_OTRO

            If fGraficoTurnos Is Nothing Then
                fGraficoTurnos = New frmGraficoTurnos(1, ConfigApp.AñoDefault, -1, -1, 0)
                fGraficoTurnos.MdiParent = Me
                fGraficoTurnos.Dock = DockStyle.Fill
                fGraficoTurnos.Show()
            Else
                fGraficoTurnos.Activate()
            End If
        End If

    End Sub

    ''' <summary>
    ''' An empty or missing token from TeltaVik means there is no web account, so the demo dialog
    ''' appears instead of the browser.
    ''' </summary>
    Private Sub OpenWebCalendar()

        Dim pv As New TeltaVik.TeltaVik
        Dim token As String = pv.GetUserToken(ConfigApp.CodCliente)

        If token = Nothing Or token = "" Then
            showDemoCloudApp()
        Else
            Dim url As String = pv.GetURLApp(ConfigApp.CodCliente)
            ' AbrirConSistema hands the URL to the desktop, which opens the default browser.
            AbrirConSistema(url)
        End If

    End Sub

    ''' <summary>
    ''' Both helpers index cmsArbol.Items by itemsCmsArbol, so they rely on that item order.
    ''' </summary>
    Private Sub habilitarBotonesMenuContextual()

        Me.cmsArbol.Items(itemsCmsArbol.añadir).Enabled = True
        Me.cmsArbol.Items(itemsCmsArbol.editar).Enabled = True
        Me.cmsArbol.Items(itemsCmsArbol.borrar).Enabled = True

    End Sub

    Private Sub deshabilitarBotonesMenuContextual()

        Me.cmsArbol.Items(itemsCmsArbol.añadir).Enabled = False
        Me.cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
        Me.cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False

    End Sub

    ''' <summary>
    ''' After each modal insert dialog closes, the matching list is reloaded whether or not a record
    ''' was added. The calendar branch checks that fCalendario exists, while the user and shift
    ''' branches call their view directly and require it to exist.
    ''' </summary>
    Private Sub tsmiAnyadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAnyadirArbol.Click

        Dim frmc As frmCalendarioMod

        Select Case seccionActiva
            Case Secciones.Usuario
                Dim frmu = New frmUsuariosMod(BDInterfazLink.Modo.Insercion)
                frmu.ShowDialog()
                fUsuarios.cargarGrid(tipoUsu.Todos)

            Case Secciones.Turno
                Dim frmt = New frmTurnosMod(BDInterfazLink.Modo.Insercion)
                frmt.ShowDialog()
                fTurnos.cargarGrid()

            Case Secciones.Calendario
                frmc = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo, -1, Now.Year, eNivelOrg.GENERAL)
                frmc.ShowDialog()
                If fCalendario IsNot Nothing Then fCalendario.CargarGridPorRol(Now.Year, -1, -1)
        End Select

    End Sub

    ''' <summary>
    ''' Employees get consulta mode and other roles edicion mode, and the list reloads after the
    ''' dialog. For calendars the record comes from the grid Tag, and the grid reloads only when the
    ''' dialog was not cancelled, for the year in the Tag's second field.
    ''' </summary>
    Private Sub tsmiEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEditarArbol.Click

        Dim codId As String
        Dim fCal As frmCalendarioMod

        Select Case seccionActiva
            Case Secciones.Usuario
                If Aplicacion.Rol = Aplicacion.roles.empleado Then
                    Dim frmu = New frmUsuariosMod(BDInterfazLink.Modo.Consulta, codId)
                    frmu.ShowDialog()
                Else
                    Dim frmu = New frmUsuariosMod(BDInterfazLink.Modo.Edicion, codId)
                    frmu.ShowDialog()
                End If

                fUsuarios.cargarGrid(tipoUsu.Todos)

            Case Secciones.Turno
                If Aplicacion.Rol = Aplicacion.roles.empleado Then
                    Dim frmt = New frmTurnosMod(BDInterfazLink.Modo.Consulta, codId)
                    Me.Cursor = Cursors.WaitCursor
                    frmt.ShowDialog()
                    Me.Cursor = Cursors.Default
                Else
                    Dim frmt = New frmTurnosMod(BDInterfazLink.Modo.Edicion, codId)
                    Me.Cursor = Cursors.WaitCursor
                    frmt.ShowDialog()
                    Me.Cursor = Cursors.Default
                End If
                fTurnos.cargarGrid()

            Case Secciones.Calendario

                ' The calendar is the row last pressed in fCalendario, whose Tag holds "PK1|PK2|IdNivel".
                If fCalendario Is Nothing Then Exit Sub
                Dim sTag() As String = fCalendario.dgvCalendario.Tag.ToString.Split("|")
                fCal = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.edicion, sTag(0), sTag(1), sTag(2))

                Me.Cursor = Cursors.WaitCursor
                fCal.ShowDialog()
                Me.Cursor = Cursors.Default

                If fCal.DialogResult <> DialogResult.Cancel Then
                    fCalendario.CargarGridPorRol(CInt(fCalendario.dgvCalendario.Tag.ToString.Split("|")(1)), -1, -1)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Each branch confirms with the user before deleting and reloads its list afterwards, even
    ''' when the answer is No.
    ''' </summary>
    Private Sub tsmiBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBorrarArbol.Click

        Dim anyo As Integer
        Dim codId As String
        Dim tipoCalendario As String
        Dim idRegistro As String
        Select Case seccionActiva
            Case Secciones.Usuario

                Dim frmu = New frmUsuariosMod(BDInterfazLink.Modo.Insercion)

                If MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") + " " + codId + "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Deleting a user removes the record first, then the language entry keyed by
                    ' the user id, then the login account; the user id is looked up from
                    ' idRegistro before eliminarUser removes the account.
                    frmu.BorrarRegistroPorPK(idRegistro, Nothing)
                    ' borramos el usuario de la tabla languser
                    Dim u As String = Admin.ObtenerUserId(CInt(idRegistro))
                    Call Usuarios.EliminarUserLang(u)
                    Admin.eliminarUser(CInt(Val(idRegistro)))
                End If
                fUsuarios.cargarGrid(tipoUsu.Todos)
            Case Secciones.Turno
                If ConfigApp.EsDemo Then
                    Dim msg As String = "No puede borrar turnos en la base de datos pública. Para poder gestionar"
                    msg += " turnos debe tener una base de datos privada." & vbCrLf & vbCrLf & "Para más información"
                    msg += " sobre como obtener una base de datos privada visite nuestra web en www.turnosweb.example"
                    MessageBox.Show(msg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    Dim frmt = New frmTurnosMod(BDInterfazLink.Modo.Insercion)

                    ' Turnos.puedoBorrarTurno decides whether the shift may be removed; when it
                    ' refuses, an explanatory message replaces the confirmation prompt.
                    If Turnos.puedoBorrarTurno(CInt(idRegistro)) Then
                        If MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") + " " + codId + "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            frmt.BorrarRegistroPorPK(idRegistro, Nothing)
                        End If
                    Else
                        MessageBox.Show(LANG.GetTextoLang("sMsgNoBorrarTurno"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    fTurnos.cargarGrid()
                End If
            Case Secciones.Calendario

                Dim frmc = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo)

                ' The calendar is the row last pressed in fCalendario, whose Tag holds "PK1|PK2|IdNivel".
                If fCalendario Is Nothing Then Exit Sub
                Dim sTag() As String = fCalendario.dgvCalendario.Tag.ToString.Split("|")
                ' The Tag fields give record id, year and calendar type. For a Tag of "7|<year>|1"
                ' this yields idRegistro "7" and a department calendar, and the prompt names that
                ' department followed by the year.
                idRegistro = sTag(0) : anyo = CInt(sTag(1)) : tipoCalendario = sTag(2)
                codId = sTag(1)
                If tipoCalendario = "1" Then codId = Departamentos.ObtenerNombrePorPK(idRegistro) & " " & codId
                ' A user calendar takes its name from the first cell of the first returned row, so
                ' the lookup must return at least one row.
                If tipoCalendario = "2" Then codId = Usuarios.CargarNombreUsuarioPorPK(idRegistro).Rows(0)(0) & " " & codId

                If MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") + " " + codId + "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    ' Type 0 deletes the general calendar for the year, type 1 the department's
                    ' and type 2 the user's; any other type deletes nothing, though the grid still
                    ' reloads.
                    Select Case tipoCalendario 'borrado en grupos
                        Case "0"

                            frmc.borrarRegistro(anyo, -1, -1, eNivelOrg.GENERAL)

                        Case "1"

                            frmc.borrarRegistro(anyo, CInt(idRegistro), -1, eNivelOrg.DEPT)

                        Case "2"

                            frmc.borrarRegistro(anyo, -1, CInt(idRegistro), eNivelOrg.USER)

                    End Select

                End If
                fCalendario.CargarGridPorRol(anyo, -1, -1)
        End Select

    End Sub

    Private Sub frmMain_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        Dim fAyuda As frmAyuda = New frmAyuda
        fAyuda.Show()

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' AyudaConF1 gets the first chance at the key; when it returns True, OrElse skips the base
        ' processing, so the key goes no further.
        Return AyudaConF1(Me, keyData, AddressOf OnHelpRequested) OrElse MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When cierreObligatorio is True, the window closes without the confirmation prompt.
        If cierreObligatorio Then

        Else
            ' Answering No cancels the close, so FormClosed, the config save and Application.Exit
            ' do not run.
            If MessageBox.Show(LANG.GetTextoLang("sMsgCerrarApp"), Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
            End If
        End If


    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Saves the configuration, including the run counter and default year changed during load,
        ' before ending the application.
        Config.SaveConfig()
        Application.Exit()

    End Sub

    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles NewToolStripButton.Click
        ' Create a new instance of the form to be created.
        Dim ChildForm As New System.Windows.Forms.Form
        ' Make it a child of this MDI form before showing it.
        ChildForm.WindowState = FormWindowState.Maximized
        ChildForm.MdiParent = Me

        ' The counter only increments, so titles run Ventana 1, Ventana 2 and so on through the
        ' session.
        m_ChildFormNumber += 1
        ChildForm.Text = "Ventana " & m_ChildFormNumber

        ChildForm.Show()
    End Sub

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripButton.Click
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog.Filter = "Archivos de texto (*.txt)|*.txt|Todos los archivos (*.*)|*.*"
        If (OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim FileName As String = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SaveFileDialog As New SaveFileDialog
        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog.Filter = "Archivos de texto (*.txt)|*.txt|Todos los archivos (*.*)|*.*"
        If (SaveFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim FileName As String = SaveFileDialog.FileName
        End If
    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The layout handlers rearrange the current MDI children using the chosen LayoutMdi mode.
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub
    ''' <summary>
    ''' Guards Timer1_Tick so the tips check runs at most once per window.
    ''' </summary>
    Dim openOnce As Boolean

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled on its first tick and openOnce is also checked, so ShowTips runs
        ' on that first tick only.
        Timer1.Enabled = False
        If openOnce Then Exit Sub
        openOnce = True
        ShowTips()

    End Sub

    ''' <summary>
    ''' Load calls this directly, so the employees view is the first child shown; later clicks only
    ''' activate it.
    ''' </summary>
    Private Sub tsbEmpleados_Click(sender As Object, e As EventArgs) Handles tsbEmpleados.Click
        FormActivo = FORM_EMPLEADOS

        If fUsuarios Is Nothing Then
            fUsuarios = New frmUsuarios
            fUsuarios.MdiParent = Me
            fUsuarios.Dock = DockStyle.Fill
            fUsuarios.WindowState = FormWindowState.Normal
            fUsuarios.Show()
        Else
            fUsuarios.Activate()
        End If

    End Sub

    ''' <summary>
    ''' Same single-instance pattern as the employees view, applied to the shift list.
    ''' </summary>
    Private Sub tsbTurnos_Click(sender As Object, e As EventArgs) Handles tsbTurnos.Click
        FormActivo = FORM_TURNOS

        If fTurnos Is Nothing Then
            fTurnos = New frmTurnos
            fTurnos.MdiParent = Me
            fTurnos.WindowState = FormWindowState.Normal
            fTurnos.Dock = DockStyle.Fill
            fTurnos.Show()
        Else
            fTurnos.Activate()
        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles tsbWebCalendar.Click
        ' Uses the same token check as the first launch: the demo dialog without a token, the
        ' browser otherwise.
        OpenWebCalendar()
    End Sub

    Private Sub tsbCalIndividualExcel_Click(sender As Object, e As EventArgs) Handles tsbCalIndividualExcel.Click
        ' Blocked for demo databases, as the chart export is. Otherwise the calendar report view
        ' opens once for the default year and is reactivated on later clicks.
        If ConfigApp.EsDemo Then
            Dim msg As String = "Para exportar calendarios a Excel debe crear un usuario."
            msg += "Si tiene cualquier duda puede realizar una consulta a través de la página web www.turnosweb.example"
            MessageBox.Show(msg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            FormActivo = FORM_OTRO

            If fCalendariosRpt Is Nothing Then
                fCalendariosRpt = New frmCalendariosRpt(1, ConfigApp.AñoDefault, -1, -1, 0)
                fCalendariosRpt.MdiParent = Me
                fCalendariosRpt.Dock = DockStyle.Fill
                fCalendariosRpt.Show()
            Else
                fCalendariosRpt.Activate()
            End If
        End If

    End Sub
End Class
