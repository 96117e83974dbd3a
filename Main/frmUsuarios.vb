' Lists employees in a grid bound to a DataView from Usuarios.CargarGridUsuarios, filtered by the
' inherited sFiltroGrid, and lets the user add, edit, delete, import or view a calendar for one.
' Each action uses selectedRow, which a mouse click sets, selectIniItem sets at load, and
' cargarGrid moves to the same employee after every reload. Add, edit, delete and import open
' modal dialogs and then reload the grid, so a list shown after one of these reflects the stored
' data. The calendar button and a double-click read the employee through IdUserSelected.
Option Explicit On

Public Class frmUsuarios
    Inherits frmContainerGrid

    ''' <summary>
    ''' Holds "id|name" for the row last clicked, or for the first row at load.
    ''' </summary>
    Public selectedItem As String
    ''' <summary>
    ''' Index into dgvUsuarios.Rows; a value equal to or above Rows.Count means there is no working
    ''' row.
    ''' </summary>
    Private selectedRow As Integer

#Region "Constantes"
    ''' <summary>
    ''' Column positions in the bound grid; every Columns and Cells lookup here uses them, so they
    ''' must follow the column order of the table CargarGridUsuarios returns.
    ''' </summary>
    Private Enum gCols
        IdUsuario = 0
        Nombre = 1
        Departamento = 2
        Email = 3
        Telefono = 4
        FechaAlta = 5
        FechaBaja = 6
    End Enum

    ''' <summary>
    ''' Positions of the entries in cmsGrid.Items.
    ''' </summary>
    Private Enum itemsCmsGrid
        Añadir = 0
        Editar = 1
        Borrar = 2
    End Enum

#End Region


#Region "Propiedades"

    ''' <summary>
    ''' Returns 0 when selectedRow is past the last row; for example, with 3 rows and selectedRow 3
    ''' it returns 0, which ToolStripButton1_Click treats as no employee selected.
    ''' </summary>
    Public ReadOnly Property IdUserSelected() As Integer
        Get
            If selectedRow >= dgvUsuarios.Rows.Count Then
                Return 0
            End If
            Return CInt(dgvUsuarios.Rows(selectedRow).Cells(gCols.IdUsuario).Value)
        End Get
    End Property

#End Region

    Private Sub frmUsuarios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TituloForm = "Empleados "
        Me.Text = TituloForm
        ' The grid is bound before the other steps because estiloGrid and selectIniItem read its
        ' columns and rows.
        cargarGrid(0)
        estiloGrid()
        cargarMenuContextual()
        selectIniItem()
        AddEntradasDiccFiltro()
    End Sub
    ''' <summary>
    ''' Reapplies the title and column headers without reloading the data.
    ''' </summary>
    Public Sub iniLang()
        TituloForm = "Empleados"
        Me.Text = TituloForm
        estiloGrid()
    End Sub

    Public Sub cargarGrid(ByVal tipo As Integer)
        ' The working row follows its employee to its place in the reloaded grid; once that employee is
        ' gone, no row is the working one until another is clicked.
        Dim sIDUser As String = ""
        If selectedRow < dgvUsuarios.Rows.Count Then sIDUser = CStr(dgvUsuarios.Rows(selectedRow).Cells(gCols.IdUsuario).Value)
        ' tipo is passed straight to CargarGridUsuarios; every caller in this form passes 0.
        Me.dvGrid = Usuarios.CargarGridUsuarios(tipo).DefaultView
        dgvUsuarios.DataSource = dvGrid
        ' The new view has no filter of its own, so the current filter text is applied to it
        ' again.
        Me.dvGrid.RowFilter = sFiltroGrid
        ' Rebinding regenerates the columns, so their headers and formats are set again.
        estiloGrid()
        ' If no ID was captured before the reload, selectedRow keeps its old value.
        If sIDUser = "" Then Exit Sub
        ' The default of Rows.Count marks no working row; for example, if employee 7 moves from
        ' index 2 to index 4, selectedRow becomes 4, and if 7 is gone it stays at Count.
        selectedRow = dgvUsuarios.Rows.Count
        For Each fila As DataGridViewRow In dgvUsuarios.Rows
            If CStr(fila.Cells(gCols.IdUsuario).Value) = sIDUser Then selectedRow = fila.Index
        Next
    End Sub

    Public Sub AddEntradasDiccFiltro()
        Dim stcampofiltro As New frmContainerGrid.stCampoFiltro

        ' Cleared first so each call rebuilds the same two entries, keyed by field name.
        diccFiltroGrid.Clear()

        stcampofiltro.NombreCampo = "sUserName"
        stcampofiltro.TipoCampo = myADO.tBDTipo.Texto
        diccFiltroGrid.Add(stcampofiltro.NombreCampo, stcampofiltro)

        stcampofiltro.NombreCampo = "sName"
        stcampofiltro.TipoCampo = myADO.tBDTipo.Texto
        diccFiltroGrid.Add(stcampofiltro.NombreCampo, stcampofiltro)

    End Sub
    Private Sub estiloGrid()
        dgvUsuarios.EnableHeadersVisualStyles = False
        dgvUsuarios.ColumnHeadersDefaultCellStyle.BackColor = Constantes.colorCabeceraGrid

        dgvUsuarios.Columns(gCols.IdUsuario).HeaderText = "Id"
        dgvUsuarios.Columns(gCols.IdUsuario).Width = 70
        dgvUsuarios.Columns(gCols.Nombre).HeaderText = "Nombre"
        dgvUsuarios.Columns(gCols.Nombre).Width = 250
        dgvUsuarios.Columns(gCols.Departamento).HeaderText = "Departamento"
        dgvUsuarios.Columns(gCols.Departamento).Width = 180
        dgvUsuarios.Columns(gCols.Email).HeaderText = "Email"
        dgvUsuarios.Columns(gCols.Email).Width = 180
        dgvUsuarios.Columns(gCols.Telefono).HeaderText = "Teléfono"
        ' Telefono gets a header but no width, so it keeps the grid's default width.
        dgvUsuarios.Columns(gCols.FechaAlta).HeaderText = "Fecha alta"
        dgvUsuarios.Columns(gCols.FechaAlta).DefaultCellStyle.Format = "dd/MM/yyyy"
        dgvUsuarios.Columns(gCols.FechaBaja).HeaderText = "Fecha baja"
        dgvUsuarios.Columns(gCols.FechaBaja).DefaultCellStyle.Format = "dd/MM/yyyy"

    End Sub

    Private Sub cargarMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Text = "Añadir"
        cmsGrid.Items(itemsCmsGrid.Editar).Text = "Modificar"
        cmsGrid.Items(itemsCmsGrid.Borrar).Text = "Borrar"
    End Sub

    Private Sub selectIniItem()
        ' With an empty grid, selectedItem and selectedRow are left unchanged.
        If dgvUsuarios.Rows.Count = 0 Then Exit Sub
        Dim sIDUser As String = dgvUsuarios.Rows(0).Cells(gCols.IdUsuario).Value.ToString
        Dim sNameUser As String = dgvUsuarios.Rows(0).Cells(gCols.Nombre).Value.ToString
        selectedItem = sIDUser & "|" & sNameUser
        selectedRow = 0
    End Sub

    Private Sub habilitarBotonesMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = True
        cmsGrid.Items(itemsCmsGrid.Editar).Enabled = True
        cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = True
    End Sub

    Private Sub dgvUsuarios_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvUsuarios.CellDoubleClick
        ' Opens the calendar for the row that the preceding CellMouseDown made the working row.
        ToolStripButton1_Click(Me, Nothing)
    End Sub

    Private Sub dgvUsuarios_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvUsuarios.CellMouseDown
        ' Clicks on the column header row are ignored, so they leave the working row as it was.
        If e.RowIndex = -1 Then Exit Sub
        Dim frmprin As frmMain = CType(Me.ParentForm, frmMain)
        Dim sIDUser As String
        Dim sNameUser As String

        ' Every menu entry is enabled on any button press; only a right-click then applies the
        ' role limits below.
        habilitarBotonesMenuContextual()
        selectedRow = e.RowIndex
        If e.Button = MouseButtons.Right Then
            ' A right-click does not select a row in a DataGridView by itself, so the row is
            ' selected here before the menu opens.
            dgvUsuarios.Rows(e.RowIndex).Selected = True
        End If
        If e.Button = MouseButtons.Right Then
            cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = True
            cmsGrid.Items(itemsCmsGrid.Editar).Enabled = True
            cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = True

            ' The empleado and jefeDept roles may only edit from the context menu. Adding and
            ' deleting are disabled for them.
            Select Case Aplicacion.Rol
                Case Aplicacion.roles.empleado
                    cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
                    cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
                Case Aplicacion.roles.jefeDept
                    cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
                    cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
            End Select
        End If
        sIDUser = dgvUsuarios.Rows(e.RowIndex).Cells(gCols.IdUsuario).Value.ToString
        sNameUser = dgvUsuarios.Rows(e.RowIndex).Cells(gCols.Nombre).Value.ToString
        selectedItem = sIDUser & "|" & sNameUser
    End Sub

    ''' <summary>
    ''' Handles both the menu entry and the toolbar button; the grid reloads after the dialog
    ''' closes, whatever its result.
    ''' </summary>
    Private Sub tsmiAñadirGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAñadirGrid.Click, tsbNuevo.Click
        Dim frmprin As frmMain
        Dim frmUs As New frmUsuariosMod(BDInterfazLink.Modo.Insercion)
        frmUs.ShowDialog()
        cargarGrid(0)
        frmprin = CType(Me.ParentForm, frmMain)
    End Sub

    Private Sub tsmiEditarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEditarGrid.Click, tsbEdit.Click
        Dim frmprin As frmMain
        Dim frmUs As frmUsuariosMod
        ' A filter can leave selectedRow past the last row, and a reload does once its employee is gone.
        If selectedRow >= dgvUsuarios.Rows.Count Then Exit Sub
        Dim sIDUser As String
        sIDUser = CStr(dgvUsuarios.Rows(selectedRow).Cells(gCols.IdUsuario).Value)
        If sIDUser = "" Then Exit Sub

        ' The empleado and jefeDept roles open the editor in view mode. All other roles open it in
        ' edit mode.
        If Aplicacion.Rol = Aplicacion.roles.empleado Or Aplicacion.Rol = Aplicacion.roles.jefeDept Then
            frmUs = New frmUsuariosMod(BDInterfazLink.Modo.Consulta, sIDUser)
        Else
            frmUs = New frmUsuariosMod(BDInterfazLink.Modo.Edicion, sIDUser)
        End If
        ' The wait cursor covers the time the dialog takes to open; it is reset after ShowDialog
        ' returns.
        Me.Cursor = Cursors.WaitCursor
        frmUs.ShowDialog()
        Me.Cursor = Cursors.Default
        cargarGrid(0)
        frmprin = CType(Me.ParentForm, frmMain)
    End Sub

    Private Sub tsmiBorrarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBorrarGrid.Click, tsbBorrar.Click
        Dim frmprin As frmMain
        Dim frmUs As frmUsuariosMod
        Dim sIDUser As String
        Dim sNameUser As String
        ' In demo mode deletion only shows a warning, and the grid is not reloaded.
        If ConfigApp.EsDemo Then
            Dim sMsg As String
            sMsg = "Para borrar empleados debe crear un usuario."
            sMsg &= "Si tiene cualquier duda puede realizar una consulta a través de la página web www.ejemplo.example"
            MessageBox.Show(sMsg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If selectedRow >= dgvUsuarios.Rows.Count Then Exit Sub
            sIDUser = dgvUsuarios.Rows(selectedRow).Cells(gCols.IdUsuario).Value.ToString
            sNameUser = dgvUsuarios.Rows(selectedRow).Cells(gCols.Nombre).Value.ToString
            ' This editor is never shown; it is created only to call BorrarRegistroPorPK.
            frmUs = New frmUsuariosMod(BDInterfazLink.Modo.Insercion)
            If MessageBox.Show("Borrar " & sNameUser & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Runs three deletions in turn: the record by its key, then the language entries
                ' for the id that Admin.ObtenerUserId returns, then the user through
                ' Admin.eliminarUser.
                frmUs.BorrarRegistroPorPK(sIDUser, Nothing)
                Usuarios.EliminarUserLang(Admin.ObtenerUserId(CInt(sIDUser)))
                Admin.eliminarUser(CInt(Val(sIDUser)))
            End If
            frmprin = CType(Me.ParentForm, frmMain)
            ' Runs whether or not the deletion was confirmed.
            cargarGrid(0)
        End If

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' A value of 0 covers both an empty grid and a working row that was filtered or deleted
        ' away.
        If IdUserSelected = 0 Then
            MessageBox.Show("No hay ningún empleado seleccionado.", "No se puede abrir el calendario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.Cursor = Cursors.WaitCursor
            ' Opens the calendar read-only, at user level, for the configured default year.
            Dim frmCal As New frmCalendarioMod(frmCalendarioMod.ModalidadPantalla.consulta, IdUserSelected, ConfigApp.AñoDefault, eNivelOrg.USER)
            frmCal.ShowDialog()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Counts the rows the grid currently shows under the active filter; for example, with
        ' MaxEmpleados 50 and 50 rows shown, the import is refused.
        If dgvUsuarios.Rows.Count >= ConfigApp.MaxEmpleados Then
            MessageBox.Show("No puede importar más empleados porque ya ha llegado al máximo numero permitido de empleados para su plan.")
            Exit Sub
        End If
        Dim frmImp As New frmImport("TB_USER", "")
        ' The current count and the maximum are passed on so the import dialog can apply the same
        ' limit.
        frmImp.NumRegistros = Me.dgvUsuarios.Rows.Count
        frmImp.NumMaximoRegistros = ConfigApp.MaxEmpleados

        frmImp.ShowDialog()
        cargarGrid(0)
    End Sub
End Class
