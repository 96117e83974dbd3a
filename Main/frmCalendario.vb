' Lists calendars in a grid for a chosen year and opens the calendar editor to add, edit, view or
' delete the general, department or user calendar of a row. Each row carries hidden keys: PK1
' (department or user id), PK2 (year, DBNull when no calendar is stored) and a level of "0", "1"
' or "2". The grid's Tag holds "PK1|PK2|level" for the last row pressed, and its middle part is
' the year every reload and dialog falls back on. CellMouseDown must set that Tag and selectedRow
' before the context-menu handlers run, and the role in Aplicacion.Rol decides what rows load,
' which menu items are enabled and which dialog mode opens.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.io
Imports System.Data
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel

Public Class frmCalendario
    ''' <summary>
    ''' Index of the row last pressed in CellMouseDown; the Añadir, Editar and Borrar menu handlers
    ''' read their keys from this row, so it must be set before they run.
    ''' </summary>
    Dim selectedRow As Integer
    ''' <summary>
    ''' True while cargarGrid rebinds the grid, so CellFormatting skips rows whose columns are not
    ''' yet in place.
    ''' </summary>
    Dim bBindingGrid As Boolean

    ''' <summary>
    ''' Sets texts, makes sure a calendar exists for the default year, loads the grid and seeds the
    ''' Tag that later handlers split for the year.
    ''' </summary>
    Private Sub frmCalendario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        Me.TituloForm = LANG.GetTextoLang("titCalendario")
        Me.Text = Me.TituloForm

        ' With no general calendar for the default year, the user is told and a new general
        ' calendar is opened before the grid loads.
        If Calendarios.ExisteCalendarioAño(ConfigApp.AñoDefault) = False Then
            MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Department/user id -1 with GENERAL level, since a general calendar belongs to no
            ' department or user.
            Dim frm As New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo, -1, ConfigApp.AñoDefault, eNivelOrg.GENERAL)

            frm.ShowDialog()

            ' Load, style, then menu: estiloGrid needs the image column that cargarGrid inserts at
            ' index 0.
            CargarGridPorRol(ConfigApp.AñoDefault)
            estiloGrid()
            cargarMenuContextual()

            ' The Tag names the general calendar of the year cargarGrid loaded: the default one once
            ' saved, else the latest.
            Dim anyo As Integer = ConfigApp.AñoDefault
            If Calendarios.ExisteCalendarioAño(anyo) = False Then anyo = Convert.ToInt32(Calendarios.CargarCalendarioGeneral.Rows(0)(0))
            dgvCalendario.Tag = "-1|" & anyo & "|0"

            AddEntradasDiccFiltro()
        Else
            CargarGridPorRol(ConfigApp.AñoDefault)
            estiloGrid()
            cargarMenuContextual()

            ' The first row is the starting selection, so the menu handlers have a row even before
            ' any click; this branch reads row 0 and needs the grid to have at least one row.
            selectedRow = 0
            Dim PK1 As String = dgvCalendario.Rows(0).Cells(gCols.PK1).Value.ToString
            Dim PK2 As String = dgvCalendario.Rows(0).Cells(gCols.PK2).Value.ToString()

            ' A DBNull PK2 converts to "" through ToString, so the Tag falls back to the default
            ' year, the one loaded.
            If PK2 = "" Then
                PK2 = CStr(ConfigApp.AñoDefault)
            End If

            ' Tag example: a department row with PK1 7, year 2024 and level 1 gives "7|2024|1".
            Dim IdNivel As String = dgvCalendario.Rows(0).Cells(gCols.Nivel).Value.ToString()

            dgvCalendario.Tag = PK1 & "|" & PK2 & "|" & IdNivel

            AddEntradasDiccFiltro()
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the title and column headers from LANG, for use after the language changes.
    ''' </summary>
    Public Sub iniLang()
        Me.TituloForm = LANG.GetTextoLang("titCalendario")
        Me.Text = Me.TituloForm

        estiloGrid()
    End Sub

    ''' <summary>
    ''' Column positions in the grid: Imagen is the column cargarGrid inserts at index 0, and the
    ''' rest must follow the column order returned by CargarGridCalendarios.
    ''' </summary>
    Private Enum gCols
        Imagen
        Calendario
        DiasVac
        VacDisfrutadas
        VacPendientes
        PK1
        PK2
        Nivel
    End Enum

    ''' <summary>
    ''' Positions of the items in cmsGrid, in the order they sit in the menu.
    ''' </summary>
    Private Enum itemsCmsGrid
        Añadir
        Editar
        Borrar
    End Enum

    ''' <summary>
    ''' Clears diccFiltroGrid and leaves one entry, keyed by its field name, marking the Calendario
    ''' field as text.
    ''' </summary>
    Public Sub AddEntradasDiccFiltro()
        Dim campoFiltro As New stCampoFiltro

        With diccFiltroGrid
            .Clear()

            With campoFiltro
                .NombreCampo = "Calendario"
                .TipoCampo = myADO.tBDTipo.Texto

                diccFiltroGrid.Add(.NombreCampo, campoFiltro)
            End With
        End With
    End Sub

    ''' <summary>
    ''' A -1 department or user id means the logged-in one from Aplicacion.
    ''' </summary>
    Public Sub CargarGridPorRol(ByVal anyo As Integer, Optional ByVal IdDept As Integer = -1, Optional ByVal idUsuario As Integer = -1)
        If IdDept = -1 Then IdDept = Aplicacion.IdDepartamento
        If idUsuario = -1 Then idUsuario = Aplicacion.IdUsuario

        ' Empleado loads its department and user rows, jefeDept its department rows, and any other
        ' role gets cargarGrid's -1 defaults for both ids.
        Select Case Aplicacion.Rol
            Case Aplicacion.roles.empleado
                cargarGrid(anyo, IdDept, idUsuario)
                ' Runs after cargarGrid, so for an empleado this filter replaces sFiltroGrid and
                ' keeps only the rows whose PK1 is the user's id.
                dvGrid.RowFilter = "PK1=" & idUsuario
            Case Aplicacion.roles.jefeDept
                cargarGrid(anyo, IdDept)
            Case Else
                cargarGrid(anyo)
        End Select
    End Sub

    ''' <summary>
    ''' Rebinds dgvCalendario to a fresh DataView of the year's calendars and reapplies sFiltroGrid,
    ''' so the current filter survives each reload.
    ''' </summary>
    Private Sub cargarGrid(ByVal anyo As Integer, Optional ByVal nDeptId As Integer = -1, Optional ByVal nUserId As Integer = -1)
        Dim colImagen As DataGridViewImageColumn
        ' Static keeps its value across calls on this form, so the image column is inserted only
        ' on the first load and not again on each rebind.
        Static bPrimeraCarga As Boolean = True

        ' A year with no general calendar is swapped for the first value of the first row of
        ' CargarCalendarioGeneral, which needs at least one general calendar to exist.
        If Calendarios.ExisteCalendarioAño(anyo) = False Then
            anyo = Convert.ToInt32(Calendarios.CargarCalendarioGeneral.Rows(0)(0))
        End If

        ' Set before binding and cleared after the filter, so CellFormatting stays idle for the
        ' whole rebind.
        bBindingGrid = True

        Dim mdiMain As frmMain = Me.ParentForm()

        ' dvGrid is replaced on each load, so any RowFilter set before this call is lost until
        ' reapplied below or by CargarGridPorRol.
        dvGrid = Calendarios.CargarGridCalendarios(anyo, nDeptId, nUserId).DefaultView
        dgvCalendario.DataSource = dvGrid

        ' The column's Image is what cells show until CellFormatting gives a row with a stored
        ' calendar its own picture.
        colImagen = New DataGridViewImageColumn
        colImagen.Image = My.Resources.calendar_disabled_2
        If bPrimeraCarga Then
            dgvCalendario.Columns.Insert(0, colImagen)
        End If

        ' sFiltroGrid is applied to the new view before bBindingGrid clears, so formatting starts
        ' on the filtered rows.
        dvGrid.RowFilter = sFiltroGrid
        bBindingGrid = False
        bPrimeraCarga = False
    End Sub

    ''' <summary>
    ''' Indexes columns by gCols, so it fails unless the image column is already at index 0; it
    ''' hides the three key columns that the handlers still read.
    ''' </summary>
    Private Sub estiloGrid()
        dgvCalendario.EnableHeadersVisualStyles = False
        dgvCalendario.ColumnHeadersDefaultCellStyle.BackColor = Constantes.colorCabeceraGrid

        ' The image column gets no caption and a narrow fixed width, as it holds only the icon.
        dgvCalendario.Columns(gCols.Imagen).HeaderText = ""
        dgvCalendario.Columns(gCols.Imagen).Width = 25

        dgvCalendario.Columns(gCols.Calendario).HeaderText = LANG.GetTextoLang("gvcCalendario")
        dgvCalendario.Columns(gCols.Calendario).Width = 300

        dgvCalendario.Columns(gCols.DiasVac).HeaderText = LANG.GetTextoLang("gvcDiasVac")
        dgvCalendario.Columns(gCols.VacDisfrutadas).HeaderText = LANG.GetTextoLang("gvcDiasVacDisfrutadas")
        dgvCalendario.Columns(gCols.VacPendientes).HeaderText = LANG.GetTextoLang("gvcDiasVacPendientes")

        ' The key columns stay in the grid hidden, because every handler reads PK1, PK2 and Nivel
        ' from the row cells.
        dgvCalendario.Columns(gCols.PK1).Visible = False
        dgvCalendario.Columns(gCols.PK2).Visible = False
        dgvCalendario.Columns(gCols.Nivel).Visible = False
    End Sub

    ''' <summary>
    ''' Sets the menu texts; for empleado and jefeDept the whole menu is disabled, whatever the item
    ''' states set later.
    ''' </summary>
    Private Sub cargarMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Text = LANG.GetTextoLang("tsmiAnyadir")
        cmsGrid.Items(itemsCmsGrid.Editar).Text = LANG.GetTextoLang("tsmiEditar")
        cmsGrid.Items(itemsCmsGrid.Borrar).Text = LANG.GetTextoLang("tsmiBorrar")
        ' Roles not named here keep the menu enabled.
        Select Case Aplicacion.Rol
            Case Aplicacion.roles.empleado
                cmsGrid.Enabled = False
            Case Aplicacion.roles.jefeDept
                cmsGrid.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Baseline item states by role: Editar is enabled for every role, Añadir and Borrar are
    ''' enabled for every role but empleado.
    ''' </summary>
    Private Sub habilitarBotonesMenuContextual()
        'añadir'
        If Aplicacion.Rol = Aplicacion.roles.empleado Then
            cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
        Else
            cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = True
        End If

        'editar'
        cmsGrid.Items(itemsCmsGrid.Editar).Enabled = True

        'Borrar'
        If Aplicacion.Rol = Aplicacion.roles.empleado Then
            cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
        Else
            cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = True
        End If
    End Sub

    'Event Handlers'
    'Menú Contextual'
    Private Sub tsmiAñadirGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAñadirGrid.Click
        Dim frm As frmCalendarioMod
        Dim mdiMain As frmMain
        Dim PK1 As String = CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value)
        Dim PK2 As String
        ' A DBNull year becomes the string "-1", the marker the branches below test to take the
        ' year from the Tag instead.
        If TypeOf dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value Is DBNull Then
            PK2 = -1
        Else
            PK2 = dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value
        End If
        Dim IdNivel As String = dgvCalendario.Rows(selectedRow).Cells(gCols.Nivel).Value

        If PK1 <> "" And PK2 <> "" Then
            'verificar si existe calendario para poder crear vacaciones personales
            Select Case IdNivel
                ' Level "0" is the general calendar, "1" a department one and "2" a user one,
                ' mapped to eNivelOrg GENERAL, DEPT and USER.
                Case "0" 'Anyo'
                    If PK2 = -1 Then
                        ' With no stored year the Tag's year is used; for a general calendar the
                        ' id is -1 as it has no owner.
                        frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo, -1, Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|")(1)), eNivelOrg.GENERAL)
                    Else
                        frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo, -1, PK2, eNivelOrg.GENERAL)
                    End If
                Case "1"
                    If PK2 = -1 Then
                        frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo, PK1, Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|")(1)), eNivelOrg.DEPT)
                    Else
                        frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo, PK1, PK2, eNivelOrg.DEPT)
                    End If
                Case "2"
                    If PK2 = -1 Then
                        frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo, PK1, Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|")(1)), eNivelOrg.USER)
                    Else
                        frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo, PK1, PK2, eNivelOrg.USER)
                    End If
            End Select

            ' The wait cursor covers the modal dialog and is reset once it closes.
            Me.Cursor = Cursors.WaitCursor
            frm.ShowDialog()
            Me.Cursor = Cursors.Default

            ' Any result but Cancel reloads the grid for the Tag's year so the icons and values
            ' reflect the change.
            If frm.DialogResult <> Windows.Forms.DialogResult.Cancel Then
                cargarGrid(CInt(dgvCalendario.Tag.ToString.Split("|")(1)))
                mdiMain = Me.ParentForm
            End If
        End If
    End Sub

    Private Sub tsmiEditarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEditarGrid.Click
        Dim frm As frmCalendarioMod
        Dim mdiMain As frmMain
        ' Edit reads the same keys as Añadir: PK1, the year or "-1", and the level, which is
        ' passed through as given.
        Dim PK1 As String = CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value)
        Dim PK2 As String
        If TypeOf dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value Is DBNull Then
            PK2 = -1
        Else
            PK2 = dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value
        End If
        Dim IdNivel As String = dgvCalendario.Rows(selectedRow).Cells(gCols.Nivel).Value

        If PK1 <> "" And PK2 <> "" Then
            'verificar si existe calendario para poder crear vacaciones personales
            If PK2 = -1 Then
                ' Empleado always opens in consulta mode; other roles open in nuevo mode when the
                ' row has no stored year, using the Tag's year.
                If Aplicacion.Rol = Aplicacion.roles.empleado Then
                    frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.consulta, PK1, dgvCalendario.Tag.ToString.Split("|")(1), IdNivel)
                Else
                    frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo, PK1, dgvCalendario.Tag.ToString.Split("|")(1), IdNivel)
                End If
            Else
                ' With a stored year, empleado gets consulta and other roles get edicion on that
                ' year.
                If Aplicacion.Rol = Aplicacion.roles.empleado Then
                    frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.consulta, PK1, PK2, IdNivel)
                Else
                    frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.edicion, PK1, PK2, IdNivel)
                End If
            End If

            Me.Cursor = Cursors.WaitCursor
            frm.ShowDialog()
            Me.Cursor = Cursors.Default

            If frm.DialogResult <> Windows.Forms.DialogResult.Cancel Then
                cargarGrid(CInt(dgvCalendario.Tag.ToString.Split("|")(1)))
                mdiMain = Me.ParentForm
            End If
        End If
    End Sub

    ''' <summary>
    ''' sTextoBorrar here is only the text shown in the confirmation: the year for level "0", or the
    ''' department or user name followed by the year, such as "&lt;name&gt; 2024".
    ''' </summary>
    Private Sub tsmiBorrarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBorrarGrid.Click
        Dim sTextoBorrar As String
        Dim PK2 As String

        If TypeOf dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value Is DBNull Then
            PK2 = -1
        Else
            PK2 = dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value
        End If

        Dim IdNivel As Object = dgvCalendario.Rows(selectedRow).Cells(gCols.Nivel).Value
        Dim nombre As String
        Dim DT As DataTable

        ' Builds only the confirmation text; department and user names come from their first row
        ' and first column of the lookup result.
        Select Case IdNivel
            Case "0"
                If PK2 = -1 Then
                    sTextoBorrar = dgvCalendario.Tag.ToString.Split("|")(1)
                Else
                    sTextoBorrar = dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value.ToString
                End If
            Case "1"
                Dim Dept As String

                ' The department lookup needs a row for PK1, since Rows(0) is read without a
                ' check.
                DT = Departamentos.CargarNombrePorPK(dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value)
                Dept = DT.Rows(0)(0)

                If PK2 = -1 Then
                    sTextoBorrar = Dept & " " & dgvCalendario.Tag.ToString.Split("|")(1)
                Else
                    sTextoBorrar = Dept & " " & dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value.ToString
                End If
            Case "2"
                Dim Usuario As String

                DT = Usuarios.CargarNombreUsuarioPorPK(dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value)
                Usuario = DT.Rows(0)(0)

                If PK2 = -1 Then
                    sTextoBorrar = Usuario & " " & dgvCalendario.Tag.ToString.Split("|")(1)
                Else
                    sTextoBorrar = Usuario & " " & dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value.ToString
                End If
        End Select

        ' The form is created only to call borrarRegistro on it and is never shown.
        Dim frm As New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo)

        ' The level is checked after the user confirms, so for a general calendar the refusal
        ' comes after the Yes answer.
        If MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & sTextoBorrar & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Select Case dgvCalendario.Rows(selectedRow).Cells(gCols.Nivel).Value
                Case "0"
                    ' General calendars (level "0") are never deleted here; Exit Sub also skips
                    ' the reload below.
                    MessageBox.Show("No puede borrar el calendario general", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Case "1"
                    Dim PK1 As Integer = dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value

                    If PK2 = -1 Then
                        ' A department delete passes the department id second and -1 for the user;
                        ' with no stored year the Tag's year is used.
                        frm.borrarRegistro(Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|")(1)), PK1, -1, eNivelOrg.DEPT)
                    Else
                        frm.borrarRegistro(Convert.ToInt32(PK2), PK1, -1, eNivelOrg.DEPT)
                    End If
                Case "2"
                    Dim PK1 As Integer = dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value

                    If PK2 = -1 Then
                        ' A user delete passes -1 for the department and the user id third.
                        frm.borrarRegistro(Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|")(1)), -1, PK1, eNivelOrg.USER)
                    Else
                        frm.borrarRegistro(Convert.ToInt32(PK2), -1, PK1, eNivelOrg.USER)
                    End If
            End Select
        End If

        Dim mdiMain As frmMain = Me.ParentForm

        ' Reloads with the selected row's year whether the user answered Yes or No.
        cargarGrid(dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value)

    End Sub
    ''' <summary>
    ''' Double-click opens the row's calendar; CellMouseDown has already run for the same click, so
    ''' the Tag holds this row's keys.
    ''' </summary>
    Private Sub dgvCalendario_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCalendario.CellDoubleClick
        If e.RowIndex = -1 Then Exit Sub

        Dim frm As frmCalendarioMod
        Dim PK1 As String = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK1).Value)
        Dim PK2 As String
        If TypeOf dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value Is DBNull Then
            PK2 = -1
        Else
            PK2 = dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value
        End If
        Dim IdNivel As String = dgvCalendario.Rows(e.RowIndex).Cells(gCols.Nivel).Value

        ' An empleado may open only the row whose PK1 equals their own user id; PK1 is compared
        ' numerically with it.
        If Aplicacion.Rol = Aplicacion.roles.empleado And PK1 <> Aplicacion.IdUsuario Then
            MsgBox("Solo puede visualizar su calendario.", MsgBoxStyle.Information, Aplicacion.APPName)
            Exit Sub
        End If

        If PK1 <> "" And PK2 <> "" Then
            'verificar si existe calendario para poder crear vacaciones personales
            If PK2 = -1 Then
                ' A row with no stored calendar can be created only by roles other than empleado
                ' and jefeDept, in nuevo mode for the Tag's year.
                Select Case Aplicacion.Rol
                    Case Aplicacion.roles.empleado, Aplicacion.roles.jefeDept
                        MsgBox("No puede visualizar su calendario, el administrador debe crearlo antes.", MsgBoxStyle.Information, Aplicacion.APPName)
                        Exit Sub
                    Case Else
                        frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.nuevo, PK1, dgvCalendario.Tag.ToString.Split("|")(1), IdNivel)
                End Select
            Else
                ' NORMAL and CONSULTA_CARGO open an existing calendar in consulta mode, and other
                ' roles in edicion mode.
                Select Case Aplicacion.Rol
                    Case Aplicacion.roles.empleado, Aplicacion.roles.jefeDept
                        frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.consulta, PK1, PK2, IdNivel)
                    Case Else
                        frm = New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.edicion, PK1, PK2, IdNivel)
                End Select
            End If

            Me.Cursor = Cursors.WaitCursor
            frm.ShowDialog()
            Me.Cursor = Cursors.Default

            If frm.DialogResult <> Windows.Forms.DialogResult.Cancel Then
                ' Reloads through CargarGridPorRol, unlike the menu handlers, so an empleado's PK1
                ' filter is applied again.
                CargarGridPorRol(dgvCalendario.Tag.ToString.Split("|")(1))

                Dim mdiMain As frmMain = Me.ParentForm
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swaps the disabled icon for the calendar icon on rows whose calendar exists, checking the
    ''' data layer once per row.
    ''' </summary>
    Private Sub dgvCalendario_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvCalendario.CellFormatting
        If bBindingGrid Then Exit Sub
        ' The Imagen cell's Tag "x" marks a row as already checked, so repaints do not query the
        ' calendars again.
        If dgvCalendario.Rows(e.RowIndex).Cells(gCols.Imagen).Tag = "x" Then Exit Sub

        Dim PK1 As String = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK1).Value)
        Dim PK2 As String
        If TypeOf dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value Is DBNull Then
            PK2 = -1
        Else
            PK2 = dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value
        End If
        Dim IdNivel As String = dgvCalendario.Rows(e.RowIndex).Cells(gCols.Nivel).Value

        ' Marked before the check, so a row with no calendar is also not checked again and keeps
        ' the column's disabled image.
        dgvCalendario.Rows(e.RowIndex).Cells(gCols.Imagen).Tag = "x"

        If PK1 <> "" And PK2 <> "" Then
            Select Case IdNivel
                Case "0"
                    ' The existence check matches the level: by year for "0", by year and
                    ' department for "1", by year and user for "2".
                    If Calendarios.ExisteCalendarioAño(CInt(PK2)) Then
                        dgvCalendario.Rows(e.RowIndex).Cells(gCols.Imagen).Value = My.Resources.calendar
                    End If
                Case "1"
                    If Calendarios.ExisteCalendarioDept(CInt(PK2), CInt(PK1)) Then
                        dgvCalendario.Rows(e.RowIndex).Cells(gCols.Imagen).Value = My.Resources.calendar
                    End If
                Case "2"
                    If Calendarios.ExisteCalendarioUser(CInt(PK2), CInt(PK1)) Then
                        dgvCalendario.Rows(e.RowIndex).Cells(gCols.Imagen).Value = My.Resources.calendar
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Records the pressed row as the current selection and sets the menu items for it, before any
    ''' context menu or double-click handler runs.
    ''' </summary>
    Private Sub dgvCalendario_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvCalendario.CellMouseDown
        If e.RowIndex = -1 Then Exit Sub

        Dim PK1 As String = dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK1).Value
        Dim PK2 As String
        If TypeOf dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value Is DBNull Then
            ' A row with no stored year takes the year from the previous Tag, so the year carries
            ' over: Tag "-1|2024|0" then a press on a level "2" row for user 15 with DBNull year
            ' gives "15|2024|2".
            PK2 = dgvCalendario.Tag.ToString.Split("|")(1)
        Else
            PK2 = dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value
        End If
        Dim IdNivel As String = dgvCalendario.Rows(e.RowIndex).Cells(gCols.Nivel).Value

        ' This Tag's year is what the menu handlers and the double-click use when the row's PK2 is
        ' DBNull.
        dgvCalendario.Tag = PK1 & "|" & PK2 & "|" & IdNivel

        Dim mdiMain As frmMain = Me.ParentForm

        habilitarBotonesMenuContextual()

        ' Set after the Tag, so the menu handlers read the row that was pressed.
        selectedRow = e.RowIndex

        If e.Button = Windows.Forms.MouseButtons.Right Then
            dgvCalendario.Rows(e.RowIndex).Selected = True
        End If

        ' A right-click first enables all three items, then narrows them by role and by whether
        ' the calendar exists.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = True
            cmsGrid.Items(itemsCmsGrid.Editar).Enabled = True
            cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = True

            Select Case Aplicacion.Rol
                Case Aplicacion.roles.empleado
                    ' An empleado may add only on their own user row (level "2" and PK1 equal to
                    ' their id) and may never delete.
                    If (IdNivel <> "2") Or (PK1 <> Aplicacion.IdUsuario) Then cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
                    cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
                Case Aplicacion.roles.jefeDept
                    ' A jefeDept may add only on user rows whose user is in their own department,
                    ' and may never delete.
                    If (IdNivel <> "2") Or (Usuarios.ObtenerDepartamentoUsuario(PK1) <> Aplicacion.IdDepartamento) Then cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
                    cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
            End Select
        End If

        ' Runs for every button: an existing calendar disables Añadir, and for the general one
        ' Borrar too; a missing one disables Editar and Borrar.
        If PK1 <> "" And PK2 <> "" Then
            Select Case IdNivel
                Case "0"
                    ' PK2 here is always a year, from the row or the Tag, so CInt gets a number
                    ' for the existence checks.
                    If Calendarios.ExisteCalendarioAño(CInt(PK2)) Then
                        cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
                        cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
                    Else
                        cmsGrid.Items(itemsCmsGrid.Editar).Enabled = False
                        cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
                    End If
                Case "1"
                    If Calendarios.ExisteCalendarioDept(CInt(PK2), CInt(PK1)) Then
                        cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
                    Else
                        cmsGrid.Items(itemsCmsGrid.Editar).Enabled = False
                        cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
                    End If
                Case "2"
                    If Calendarios.ExisteCalendarioUser(CInt(PK2), CInt(PK1)) Then
                        cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
                    Else
                        cmsGrid.Items(itemsCmsGrid.Editar).Enabled = False
                        cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
                    End If
            End Select
        End If
    End Sub

End Class
