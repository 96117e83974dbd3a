''' <summary>
''' Lists shifts in a grid bound to a DataView from Turnos.CargarGridTurnos and opens frmTurnosMod
''' to view, edit, insert or delete them. The shared dvGrid and sFiltroGrid carry the grid data and
''' its row filter, and diccFiltroGrid lists the fields that may be filtered. A mouse press records
''' selectedRow and selectedItem, and the edit and delete handlers act on that row. Each shift keeps
''' its colour as an "R|G|B" string, which is painted into the visible colour cell and the row's
''' selection colour. After a dialog or a deletion, cargarGrid reloads the grid and applies its
''' styling again.
''' </summary>
Public Class frmTurnos

    ''' <summary>
    ''' Column positions in the bound table, used as integer indexes, so their order must match the
    ''' column order returned by Turnos.CargarGridTurnos.
    ''' </summary>
    Private Enum gCols
        IdTurno
        Codigo
        Nombre
        Color
        ColorAux
        NumeroTramos
        horas
        Tramo1HoraE
        Tramo1HoraS
        Tramo2HoraE
        Tramo2HoraS
        Tramo3HoraE
    End Enum

    ''' <summary>
    ''' Indexes into cmsGrid.Items, so this order must match the order of the menu's items.
    ''' </summary>
    Private Enum itemsCmsGrid
        Añadir
        Editar
        Borrar
    End Enum

    Public selectedItem As String 'Variable para guardar el item seleccionado.
    ''' <summary>
    ''' Index of the last pressed row, starting at 0. Edit and delete compare it with Rows.Count
    ''' first, because a reload can leave fewer rows.
    ''' </summary>
    Dim selectedRow As Integer

    Private Sub frmTurnos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        TituloForm = "Turnos"
        Me.Text = TituloForm
        cargarGrid()
        estiloGrid()
        cargarMenuContextual()
        selectIniItem()
        AddEntradasDiccFiltro()
    End Sub

    ''' <summary>
    ''' Sets the title and column headers again after a language change. The tramos header is the
    ''' only one read from LANG.
    ''' </summary>
    Sub iniLang()
        TituloForm = "Turnos"
        Me.Text = TituloForm
        estiloGrid()
    End Sub

    Sub cargarGrid()
        dvGrid = Turnos.CargarGridTurnos.DefaultView
        dgvTurnos.DataSource = dvGrid
        ' The filter is applied again to the new view, so a reload keeps the user's current
        ' filter.
        dvGrid.RowFilter = sFiltroGrid
        ' Rebinding regenerates the columns, so their headers and formats are set again.
        estiloGrid()
    End Sub

    Sub AddEntradasDiccFiltro()
        Dim CampoFiltro As New stCampoFiltro
        ' Clearing first means a second call does not add the "nombre" key twice. After this,
        ' "nombre" is the only field registered, and it is filtered as text.
        diccFiltroGrid.Clear()
        CampoFiltro.NombreCampo = "nombre"
        CampoFiltro.TipoCampo = myADO.tBDTipo.Texto
        diccFiltroGrid.Add(CampoFiltro.NombreCampo, CampoFiltro)
    End Sub

    Private Sub estiloGrid()
        ' Header visual styles must be off, or WinForms ignores the header BackColor set on the
        ' next line.
        dgvTurnos.EnableHeadersVisualStyles = False
        dgvTurnos.ColumnHeadersDefaultCellStyle.BackColor = Constantes.colorCabeceraGrid
        dgvTurnos.Columns(gCols.IdTurno).HeaderText = "Id" : dgvTurnos.Columns(gCols.IdTurno).Visible = False
        dgvTurnos.Columns(gCols.Codigo).HeaderText = "Código" : dgvTurnos.Columns(gCols.Codigo).Width = 45
        dgvTurnos.Columns(gCols.Nombre).HeaderText = "Nombre" : dgvTurnos.Columns(gCols.Nombre).Width = 270
        dgvTurnos.Columns(gCols.Color).Visible = False
        dgvTurnos.Columns(gCols.ColorAux).HeaderText = "Color" : dgvTurnos.Columns(gCols.ColorAux).Width = 45
        dgvTurnos.Columns(gCols.NumeroTramos).HeaderText = LANG.GetTextoLang("gvcNumTramos") : dgvTurnos.Columns(gCols.NumeroTramos).Width = 40
        dgvTurnos.Columns(gCols.horas).HeaderText = "Horas" : dgvTurnos.Columns(gCols.horas).DefaultCellStyle.Format = "hh:mm"
        dgvTurnos.Columns(gCols.Tramo1HoraE).HeaderText = "H.T1 E." : dgvTurnos.Columns(gCols.Tramo1HoraE).DefaultCellStyle.Format = "hh:mm"
        dgvTurnos.Columns(gCols.Tramo1HoraS).HeaderText = "H.T1 S." : dgvTurnos.Columns(gCols.Tramo1HoraS).DefaultCellStyle.Format = "hh:mm"
        dgvTurnos.Columns(gCols.Tramo2HoraE).HeaderText = "H.T2 E." : dgvTurnos.Columns(gCols.Tramo2HoraE).DefaultCellStyle.Format = "hh:mm"
        dgvTurnos.Columns(gCols.Tramo2HoraS).HeaderText = "H.T2 S." : dgvTurnos.Columns(gCols.Tramo2HoraS).DefaultCellStyle.Format = "hh:mm"
    End Sub

    Private Sub cargarMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Text = "Añadir"
        cmsGrid.Items(itemsCmsGrid.Editar).Text = "Modificar"
        cmsGrid.Items(itemsCmsGrid.Borrar).Text = "Borrar"
    End Sub

    ''' <summary>
    ''' Selects the first row at load, so edit and delete have a target before any click. On an
    ''' empty grid, selectedItem keeps its old value. Example: id 7 with name "Mañana" gives
    ''' "7|Mañana".
    ''' </summary>
    Private Sub selectIniItem()
        Dim id As String
        Dim item As String
        If dgvTurnos.Rows.Count() = 0 Then Exit Sub
        id = dgvTurnos.Rows(0).Cells(gCols.IdTurno).Value.ToString
        item = dgvTurnos.Rows(0).Cells(gCols.Nombre).Value.ToString
        selectedItem = id & "|" & item
        selectedRow = 0
    End Sub

    Private Sub habilitarBotonesMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = True
        cmsGrid.Items(itemsCmsGrid.Editar).Enabled = True
        cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = True
    End Sub

    ''' <summary>
    ''' Runs once for every cell that is painted, so the colour string is parsed again for each cell
    ''' of the row. "255|200|0" becomes Color.FromArgb(255, 200, 0) and fills the visible colour
    ''' cell. Integer.Parse throws if a part is missing or not a number, and FromArgb throws for
    ''' values outside 0 to 255.
    ''' </summary>
    Private Sub dgvTurnos_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvTurnos.CellFormatting
        Dim strColor As String = dgvTurnos.Rows(e.RowIndex).Cells(gCols.Color).Value.ToString
        Dim color As Color
        Dim atrColor() As String
        Dim numTramos As String
        atrColor = strColor.Split("|"c) : color = Color.FromArgb(Integer.Parse(atrColor(0)), Integer.Parse(atrColor(1)), Integer.Parse(atrColor(2)))
        dgvTurnos.Rows(e.RowIndex).Cells(gCols.ColorAux).Style.BackColor = color
        numTramos = Format(dgvTurnos.Rows(e.RowIndex).Cells(gCols.NumeroTramos).Value, "00")
    End Sub

    ''' <summary>
    ''' Gives every cell of the entered row its shift colour as the selection background, so a
    ''' highlighted row keeps its own colour instead of the default blue.
    ''' </summary>
    Private Sub dgvTurnos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTurnos.RowEnter
        Dim strColor As String = dgvTurnos.Rows(e.RowIndex).Cells(gCols.Color).Value.ToString
        Dim color As Color
        Dim atrColor() As String
        atrColor = strColor.Split("|"c) : color = Color.FromArgb(Integer.Parse(atrColor(0)), Integer.Parse(atrColor(1)), Integer.Parse(atrColor(2)))
        For Each column As DataGridViewColumn In dgvTurnos.Columns()
            dgvTurnos.Rows(e.RowIndex).Cells(column.Name).Style.SelectionBackColor = color
        Next
    End Sub

    Private Sub dgvTurnos_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTurnos.CellDoubleClick
        ' Row index -1 is the header row, which has no shift to open.
        If e.RowIndex = -1 Then Exit Sub
        Dim frm As frmTurnosMod
        Dim IdTurno As String
        Dim frmM As Main.frmMain
        IdTurno = dgvTurnos.Rows(e.RowIndex).Cells(gCols.IdTurno).Value
        If IdTurno <> "" Then
            ' Users with the empleado role get the form in Consulta mode, and all other roles get
            ' Edicion mode.
            If Aplicacion.Rol = Aplicacion.roles.empleado Then
                frm = New frmTurnosMod(BDInterfazLink.Modo.Consulta, IdTurno)
            Else
                frm = New frmTurnosMod(BDInterfazLink.Modo.Edicion, IdTurno)
            End If
            Me.Cursor = Cursors.WaitCursor : frm.ShowDialog() : Me.Cursor = Cursors.Default
            ' The grid is reloaded only when the dialog did not end with Cancel.
            If frm.DialogResult <> Windows.Forms.DialogResult.Cancel Then
                cargarGrid()
                frmM = CType(Me.ParentForm, frmMain)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any mouse button first re-enables all three menu items. A right press then removes Añadir
    ''' and Borrar for empleado, so only Modificar stays available to that role.
    ''' </summary>
    Private Sub dgvTurnos_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvTurnos.CellMouseDown
        If e.RowIndex = -1 Then Exit Sub
        Dim strColor As String
        Dim color As Color
        Dim atrColor() As String
        Dim item As String    ' Variable para guardar el item seleccionado
        Dim id As String
        Dim frmM As Main.frmMain
        frmM = CType(Me.ParentForm, frmMain)
        habilitarBotonesMenuContextual()
        selectedRow = e.RowIndex
        ' A right press does not change the row selection by default. Selecting the row here makes
        ' the context menu visibly act on the row under the pointer.
        If e.Button = Windows.Forms.MouseButtons.Right Then dgvTurnos.Rows(e.RowIndex).Selected = True
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case Aplicacion.Rol
                Case Aplicacion.roles.empleado
                    cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False : cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
            End Select
        End If
        ' Stores the same "id|name" form as selectIniItem and paints the selection colour the same
        ' way RowEnter does.
        id = dgvTurnos.Rows(e.RowIndex).Cells(gCols.IdTurno).Value.ToString
        item = dgvTurnos.Rows(e.RowIndex).Cells(gCols.Nombre).Value.ToString
        selectedItem = id & "|" & item
        strColor = dgvTurnos.Rows(e.RowIndex).Cells(gCols.Color).Value.ToString
        atrColor = strColor.Split("|"c) : color = Color.FromArgb(Integer.Parse(atrColor(0)), Integer.Parse(atrColor(1)), Integer.Parse(atrColor(2)))
        For Each column As DataGridViewColumn In dgvTurnos.Columns()
            dgvTurnos.Rows(e.RowIndex).Cells(column.Name).Style.SelectionBackColor = color
        Next
    End Sub

    Private Sub tsmiAñadirGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAñadirGrid.Click, tsbNuevo.Click
        Dim frm As frmTurnosMod
        Dim frmM As Main.frmMain
        ' Insertion mode takes no id. The grid is reloaded whatever the dialog result, unlike the
        ' edit path, which skips the reload on Cancel.
        frm = New frmTurnosMod(BDInterfazLink.Modo.Insercion)
        frm.ShowDialog()
        cargarGrid()
        frmM = CType(Me.ParentForm, frmMain)
    End Sub

    Private Sub tsmiEditarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEditarGrid.Click, tsbEdit.Click
        Dim IdTurno As String
        Dim frm As frmTurnosMod
        Dim frmM As Main.frmMain
        ' Guards against a selectedRow left stale after a reload or a filter change.
        If selectedRow >= dgvTurnos.Rows.Count Then Exit Sub
        IdTurno = dgvTurnos.Rows(selectedRow).Cells(gCols.IdTurno).Value
        If IdTurno <> "" Then
            If Aplicacion.Rol = Aplicacion.roles.empleado Then
                frm = New frmTurnosMod(BDInterfazLink.Modo.Consulta, IdTurno)
            Else
                frm = New frmTurnosMod(BDInterfazLink.Modo.Edicion, IdTurno)
            End If
            Me.Cursor = Cursors.WaitCursor : frm.ShowDialog() : Me.Cursor = Cursors.Default
            If frm.DialogResult <> Windows.Forms.DialogResult.Cancel Then
                cargarGrid()
                frmM = CType(Me.ParentForm, frmMain)
            End If
        End If
    End Sub

    Private Sub tsmiBorrarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBorrarGrid.Click, tsbBorrar.Click
        Dim textoMens As String
        Dim nombre As String
        Dim id As String
        Dim frm As frmTurnosMod
        Dim frmM As Main.frmMain
        ' In a demo configuration, deletion stops here with a message, before any row is read.
        If ConfigApp.EsDemo Then
            textoMens = "Para borrar turnos debe crear un usuario."
            textoMens = textoMens & "Si tiene cualquier duda puede realizar una consulta a través de la página web www.soporte-app.example"
            MessageBox.Show(textoMens, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If selectedRow >= dgvTurnos.Rows.Count Then Exit Sub
        id = dgvTurnos.Rows(selectedRow).Cells(gCols.IdTurno).Value.ToString
        nombre = dgvTurnos.Rows(selectedRow).Cells(gCols.Nombre).Value.ToString
        frm = New frmTurnosMod(BDInterfazLink.Modo.Insercion)
        ' The id is converted to Integer, which throws if the cell is not numeric.
        ' Turnos.puedoBorrarTurno decides whether deletion is allowed, and the user must confirm
        ' before BorrarRegistroPorPK removes the record by its key.
        If Turnos.puedoBorrarTurno(CType(id, Integer)) Then
            If MessageBox.Show("Borrar " & nombre & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                frm.BorrarRegistroPorPK(id, Nothing)
            End If
        Else
            MessageBox.Show(LANG.GetTextoLang("sMsgNoBorrarTurno"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        frmM = CType(Me.ParentForm, frmMain)
        ' The grid is reloaded after a deletion, a refusal or a declined confirmation alike.
        cargarGrid()
    End Sub

End Class
