''' <summary>
''' Shows help for the application. On load it opens the online help page through the system and
''' closes itself at once. Its other members drive a section combo, a keyword grid and a browser
''' pane. Choosing a section reloads the grid's keyword view and sends the browser to that section's
''' local HTML page at an anchor. Typing in the filter box narrows the keywords, and clicking a row
''' jumps to that row's anchor. The keyword view set by cargarGrid is what buscar filters, so a
''' section must be loaded before filtering.
''' </summary>
Public Class frmAyuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' View over the current section's keyword table. cargarGrid replaces it and buscar sets its
    ''' RowFilter.
    ''' </summary>
    Private dvKeywords As DataView

    ''' <summary>
    ''' Combo item that displays the description through ToString while carrying the section code in
    ''' value.
    ''' </summary>
    Class ValueDescriptionPair
        Public value As Object
        Public description As String
        Public Sub New(ByVal newValue As Object, ByVal newDescription As String)
            value = newValue
            description = newDescription
        End Sub

        Public Overrides Function ToString() As String
            Return description
        End Function

    End Class
    'Diccionario con todas las paginas de la ayuda
    Private diccAyuda As New Dictionary(Of Integer, String)


    ''' <summary>
    ''' Column positions in the table from Ayuda.cargarCombobox: the section code, then the key
    ''' passed to LANG.GetTextoLang.
    ''' </summary>
    Private Enum comboAyuda
        codigo
        lang
    End Enum

    ''' <summary>
    ''' Grid column positions. The marcador column holds the page anchor and is hidden.
    ''' </summary>
    Private Enum gridCols
        keyword
        marcador
    End Enum

    Private Sub frmAyuda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AbrirConSistema("http://www.help-portal.example/ayuda.aspx")
        Me.Close()
        ' Mono refuses Close while another form is modal (F1 in the admin-account editor).
        If Not IsDisposed Then Dispose()
    End Sub

#Region " METODOS PRIVADOS"
    Private Sub cambiarIdiomaToolBar()
        tsbImprimir.Text = LANG.GetTextoLang("tsbImprimir")
    End Sub

    ''' <summary>
    ''' Maps each help subsection to its anchor name inside the section page. cargarPaginaInicial
    ''' looks up Aplicacion.subSeccionAyuda here, so a missing key throws KeyNotFoundException.
    ''' Clear lets this run again without Add failing on existing keys.
    ''' </summary>
    Private Sub crearDiccionario()
        diccAyuda.Clear()
        With diccAyuda
            .Add(subSeccionesAyuda.calendario_borrar, "Borrar")
            .Add(subSeccionesAyuda.calendario_edicion, "Edicion")
            .Add(subSeccionesAyuda.calendario_nuevo, "Nuevo")
            .Add(subSeccionesAyuda.calendario_turnos, "Turnos")
            .Add(subSeccionesAyuda.configuracion_administracion, "Administracion")
            .Add(subSeccionesAyuda.configuracion_conexion, "Conexion")
            .Add(subSeccionesAyuda.configuracion_correo, "Correo")
            .Add(subSeccionesAyuda.configuracion_general, "General")
            .Add(subSeccionesAyuda.turnos_horas, "Horas")
            .Add(subSeccionesAyuda.turnos_horasExtra, "HExtra")
            .Add(subSeccionesAyuda.turnos_horquilla, "Horquilla")
            .Add(subSeccionesAyuda.turnos_nuevo, "Nuevo")
            .Add(subSeccionesAyuda.turnos_tramos, "Tramos")
            .Add(subSeccionesAyuda.trabajador_edicion, "Edicion")
            .Add(subSeccionesAyuda.trabajador_exportar, "Exportar")
            .Add(subSeccionesAyuda.trabajador_importar, "Importar")
        End With
    End Sub
#End Region


    ''' <summary>
    ''' Setting SelectedIndex raises SelectedValueChanged, which loads the grid and page for the
    ''' first section.
    ''' </summary>
    Private Sub cargarCombobox()
        Dim codigo As Object
        Dim secciones As String

        Dim dt As DataTable
        dt = Ayuda.cargarCombobox

        For Each dr As DataRow In dt.Rows
            codigo = dr.Item(comboAyuda.codigo)
            secciones = LANG.GetTextoLang(dr.Item(comboAyuda.lang))
            cmbSecciones.Items.Add(New ValueDescriptionPair(codigo, secciones))
        Next

        cmbSecciones.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' The grid is bound to the table's default view, so later RowFilter changes on dvKeywords show
    ''' in the grid straight away.
    ''' </summary>
    Private Sub cargarGrid(ByVal codigo As String)

        dvKeywords = Ayuda.cargarGrid(codigo, LANG.LangApp).DefaultView

        dgvKeywords.DataSource = dvKeywords
        estiloGrid()

    End Sub

    ''' <summary>
    ''' Hides the anchor column and drops the automatic first-row selection, so no keyword appears
    ''' chosen.
    ''' </summary>
    Private Sub estiloGrid()
        dgvKeywords.Columns(gridCols.marcador).Visible = False

        If dgvKeywords.Rows.Count = 0 Then
        Else
            dgvKeywords.SelectedRows(0).Selected = False
        End If
    End Sub

    Private Sub cargarValoresIniciales()

        ' Changing the index fires the same reload as a user's choice of section.
        cmbSecciones.SelectedIndex = Aplicacion.seccionAyuda
    End Sub

    Private Sub cargarPaginaInicial()
        Dim ruta As System.Uri
        ruta = New Uri("file:///" & Aplicacion.CarpetaEjecutable & "\HELP\HTML\" & CType(cmbSecciones.SelectedItem, ValueDescriptionPair).value & "_ES.html" & "#" & diccAyuda(Aplicacion.subSeccionAyuda))
        wbAyuda.Url = ruta
    End Sub

    Private Sub buscar(ByVal valor As String)
        ' Doubling single quotes keeps the text inside the RowFilter string literal, so "O'Brien"
        ' becomes LIKE '*O''Brien*', and brackets make *, %, [ and ] plain characters of the
        ' pattern. A language other than ES, EN or CAT leaves the filter as it was.
        valor = valor.Replace("'", "''")
        valor = literalLike(valor)

        Select Case LANG.LangApp
            Case "ES" : dvKeywords.RowFilter = "keywords_ES LIKE '*" & valor & "*'"
            Case "EN" : dvKeywords.RowFilter = "keywords_EN LIKE '*" & valor & "*'"
            Case "CAT" : dvKeywords.RowFilter = "keywords_CAT LIKE '*" & valor & "*'"
        End Select
    End Sub

#Region "EVENTOS"

    ''' <summary>
    ''' The grid and page follow the new section first, then focus moves to the browser.
    ''' </summary>
    Private Sub cmbSecciones_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSecciones.SelectedValueChanged
        Dim cmb As ComboBox = CType(sender, ComboBox)

        cargarGrid(CType(cmb.SelectedItem, ValueDescriptionPair).value.ToString)

        cargarPaginaInicial()

        wbAyuda.Focus()
    End Sub

    Private Sub tbFiltro_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFiltro.TextChanged
        buscar(tbFiltro.Text)
    End Sub

    Private Sub dgvKeywords_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKeywords.CellClick
        Dim dg As DataGridView
        Dim ruta As System.Uri

        ' A click on a column header gives row index -1 and is ignored.
        If e.RowIndex = -1 Then Exit Sub

        dg = CType(sender, DataGridView)

        ' Builds the same path as cargarPaginaInicial, but takes the anchor from the clicked row's
        ' hidden marcador cell.
        ruta = New Uri("file:///" & Aplicacion.CarpetaEjecutable & "\HELP\HTML\" & CType(cmbSecciones.SelectedItem, ValueDescriptionPair).value.ToString() & "_ES.html" & "#" & dg.Rows(e.RowIndex).Cells(gridCols.marcador).Value.ToString)


        wbAyuda.Url = ruta

    End Sub

    Private Sub tsbImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImprimir.Click
        ' Printing is left to a script function named imprimir in the loaded page.
        wbAyuda.Document.InvokeScript("imprimir")
    End Sub
#End Region



End Class
