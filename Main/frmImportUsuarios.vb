Imports System.Text.RegularExpressions

''' <summary>
''' Runs a three-page wizard that imports user rows from a delimited text file into the table named
''' by _TABLA. It parses the file into dgvImport, lets the user map each file column to a table
''' column in dgvCampos, then inserts one row per file line. For each inserted row it also creates a
''' TB_OPERATOR login, writes that login back to TB_USER and adds a TB_USER_LANG row. dtListaCampos
''' is shared state: it holds the table columns not yet assigned, and the mapping steps take names
''' out of it and put them back. Pages are shown by attaching and detaching them from tbcImport.
''' Mappings can be saved to TB_IMPORT and reloaded through cmbConfiguracion.
''' </summary>
Public Class frmImportUsuarios

    ''' <summary>
    ''' Target table name, concatenated directly into every generated INSERT and into the
    ''' INFORMATION_SCHEMA and TB_IMPORT lookups.
    ''' </summary>
    Dim _TABLA As String
    ''' <summary>
    ''' Section caption, used in the window title and in the header of the destination column.
    ''' </summary>
    Dim _seccion As String
    ''' <summary>
    ''' Table columns not yet mapped to a file column (single column COLUMN_NAME). It is re-queried
    ''' in full by several methods and shrinks as mappings are made. It is the list offered by
    ''' frmImportSelectColumna.
    ''' </summary>
    Dim dtListaCampos As DataTable
    ''' <summary>
    ''' True only after cargarGridTbp1 loaded at least one data row. It enables Next on the first
    ''' page and gates building the mapping grid.
    ''' </summary>
    Dim bLoadCorrecto As Boolean
    ''' <summary>
    ''' Stays False until cargarComboBox has bound the combo, so SelectedIndexChanged events raised
    ''' while binding do not load a configuration.
    ''' </summary>
    Dim bLoadConfiguracion As Boolean = False

    ''' <summary>
    ''' Stores the table and section before Load runs, because Load and every query depend on them.
    ''' </summary>
    Public Sub New(ByVal tabla As String, ByVal seccion As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Inicializar las propiedades
        Ini(tabla, seccion)
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub Ini(ByVal tabla As String, ByVal seccion As String)
        _TABLA = tabla
        _seccion = seccion
    End Sub

    ''' <summary>
    ''' Localizes all captions, hides pages 2 and 3, resets the flags, fills the configuration combo
    ''' and sets the first-page buttons.
    ''' </summary>
    Private Sub frmImportUsuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Formulario
        Me.Text = LANG.GetTextoLang("titImportar") & " " & _seccion

        'tbpSelectCSV
        lbRutaCSV.Text = LANG.GetTextoLang("lbRutaCSV")
        ' Setting the separator box to a semicolon below raises TextChanged, which runs the reload
        ' handler. The path is still empty at that point, so validaForm returns False without a
        ' message and nothing is parsed.
        lbSeparador.Text = LANG.GetTextoLang("lbSeparador")
        lbImportLog.Text = LANG.GetTextoLang("lbImportLog")

        'tbpSelectCampos
        tbSeparador.Text = ";"
        chkCampos.Text = LANG.GetTextoLang("chkCampos")
        btnAtrasTbp1.Text = "< " & LANG.GetTextoLang("btAtras")
        btnSiguienteTbp1.Text = LANG.GetTextoLang("tsbSiguiente") & " >"
        btnCancelarTbp1.Text = LANG.GetTextoLang("btCancelar")

        btnAtrasTbp2.Text = "< " & LANG.GetTextoLang("btAtras")
        btnSiguienteTbp2.Text = LANG.GetTextoLang("tsbSiguiente") & " >"
        btnCancelarTbp2.Text = LANG.GetTextoLang("btCancelar")
        btnGuardarTbp2.Text = LANG.GetTextoLang("titImportGuardarConfig")

        'tbpVistaPrevia
        btnAtrasTbp3.Text = "< " & LANG.GetTextoLang("btAtras")

        btnImportarTbp3.Text = LANG.GetTextoLang("titImportar")
        btnCancelarTbp3.Text = LANG.GetTextoLang("btCancelar")


        'tbcImport
        TabPage1.Text = LANG.GetTextoLang("tbpSelectCSV")
        TabPage2.Text = LANG.GetTextoLang("tbpSelectCampos")
        TabPage3.Text = LANG.GetTextoLang("titImportar")

        ' A TabPage with no Parent is removed from tbcImport. The navigation handlers re-attach
        ' pages one at a time.
        TabPage2.Parent = Nothing
        TabPage3.Parent = Nothing

        bLoadCorrecto = False
        bLoadConfiguracion = False

        ' cargarComboBox sets bLoadConfiguracion to True at its end. actualizarBotones then
        ' disables Next, because no file has been loaded yet.
        cargarComboBox()
        actualizarBotones()

    End Sub

    ''' <summary>
    ''' Back on the first page is always disabled because there is no earlier page. Next follows
    ''' bLoadCorrecto.
    ''' </summary>
    Private Sub actualizarBotones()
        btnSiguienteTbp1.Enabled = True
        btnAtrasTbp1.Enabled = False
        If bLoadCorrecto = False Then btnSiguienteTbp1.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads the saved configurations for _TABLA and adds a blank row (id "-1", empty name) that
    ''' stands for "no configuration". Columns are set by position, which relies on the query
    ''' returning nImportIdn then sImportName. The blank name sorts ahead of any non-empty name.
    ''' </summary>
    Private Sub cargarComboBox()
        Dim dtImportConfiguraciones As DataTable
        dtImportConfiguraciones = cargarConfiguracionesImport(_TABLA)

        Dim drNuevaConf As DataRow
        drNuevaConf = dtImportConfiguraciones.NewRow
        drNuevaConf(0) = "-1"
        drNuevaConf(1) = ""
        dtImportConfiguraciones.Rows.Add(drNuevaConf)

        Dim dv As DataView
        dv = New DataView(dtImportConfiguraciones, "", "sImportName ASC", DataViewRowState.CurrentRows)

        cmbConfiguracion.DataSource = dv
        cmbConfiguracion.DisplayMember = "sImportName"
        cmbConfiguracion.ValueMember = "sImportName"

        ' tbConfiguracion mirrors the chosen name. cargarGridTbp2 reads it to decide whether to
        ' auto-match columns, and the save dialog receives it.
        tbConfiguracion.Text = cmbConfiguracion.SelectedValue

        ' Set only after DataSource binding, because binding itself raises SelectedIndexChanged.
        bLoadConfiguracion = True

    End Sub

    ''' <summary>
    ''' Each non-blank line is split with the first character of the separator. The first line fixes
    ''' the column count and names: header text when chkCampos is checked, otherwise Columna1,
    ''' Columna2 and so on. Example: "Nombre;Apellido" then "Ana;Gil" with the box checked gives
    ''' columns Nombre and Apellido with one row. Unchecked, it gives Columna1 and Columna2 with two
    ''' rows. A shorter line fills missing cells with the "" default. A longer line or a repeated
    ''' header name throws inside the Try.
    ''' </summary>
    Private Sub cargarGridTbp1()
        ' Resets the grid and flag first, so any early exit or error leaves Next disabled.
        bLoadCorrecto = False
        dgvImport.DataSource = Nothing
        ' validaForm guarantees a one-character separator, so tbSeparador.Text(0) exists.
        If Not validaForm() Then Exit Sub
        Try
            Dim dtTable As New DataTable
            For Each sLinea As String In IO.File.ReadAllLines(tbRutaCSV.Text)
                If sLinea.Trim() = "" Then Continue For
                Dim sCampos As String() = LineaCsvToArray(tbSeparador.Text(0), sLinea)
                If dtTable.Columns.Count = 0 Then
                    For i As Integer = 0 To sCampos.Length - 1
                        dtTable.Columns.Add(If(chkCampos.Checked, sCampos(i), "Columna" & (i + 1)), GetType(String)).DefaultValue = ""
                    Next
                    If chkCampos.Checked Then Continue For
                End If
                dtTable.Rows.Add(sCampos)
            Next
            ' Both statements after Then are conditional. A file with only a header line, or only
            ' blank lines, leaves the grid empty and bLoadCorrecto False.
            If dtTable.Rows.Count > 0 Then dgvImport.DataSource = dtTable : bLoadCorrecto = True
        Catch ex As Exception
            MessageBox.Show("Error:" & ex.Message, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the mapping grid: one row per file column holding its name, the value from the first
    ''' data row, and its destination. With no configuration selected, a file column whose name
    ''' equals a table column is mapped to it automatically, and that column is removed from
    ''' dtListaCampos so it cannot be chosen twice. Every other row shows the dgrNoUsar text.
    ''' </summary>
    Private Sub cargarGridTbp2()

        If validaForm() Then
            Dim dtCampos As New DataTable

            ' Re-queried in full because earlier mappings removed entries from the list.
            dtListaCampos = cargarColumnasTabla(_TABLA)

            Dim columnOrigen As New DataColumn(LANG.GetTextoLang("gvcOrdenColumna"))
            columnOrigen.DataType = System.Type.GetType("System.String")
            dtCampos.Columns.Add(columnOrigen)

            Dim columnEjemplo As New DataColumn(LANG.GetTextoLang("gvcEjemploDato"))
            columnEjemplo.DataType = System.Type.GetType("System.String")
            dtCampos.Columns.Add(columnEjemplo)

            Dim columnDestino As New DataColumn(LANG.GetTextoLang("gvcListaCampo") & " " & _seccion)
            columnDestino.DataType = System.Type.GetType("System.String")
            dtCampos.Columns.Add(columnDestino)

            For x As Integer = 0 To dgvImport.Columns.Count - 1
                Dim drNewRow As DataRow = dtCampos.NewRow()
                drNewRow(0) = dgvImport.Columns(x).Name
                ' Reads data row 0, so this needs at least one loaded row. The callers here run it
                ' only when bLoadCorrecto is True.
                drNewRow(1) = dgvImport(x, 0).Value

                ' When a configuration is selected, auto-matching is skipped and
                ' cargarConfiguracion fills in the saved mapping instead.
                If tbConfiguracion.Text = "" Then

                    Dim selected() As DataRow
                    ' Single quotes are doubled so a file column name containing a quote stays a
                    ' valid filter literal.
                    selected = dtListaCampos.Select("COLUMN_NAME = '" & dgvImport.Columns(x).Name.Replace("'", "''") & "'")

                    If selected.Length <> 0 Then
                        drNewRow(2) = dgvImport.Columns(x).Name
                        dtListaCampos.Rows.Remove(selected(0))
                    Else
                        drNewRow(2) = LANG.GetTextoLang("dgrNoUsar")
                    End If

                Else
                    drNewRow(2) = LANG.GetTextoLang("dgrNoUsar")
                End If

                dtCampos.Rows.Add(drNewRow)

            Next

            Dim dv As DataView
            dv = dtCampos.DefaultView
            dgvCampos.DataSource = dv

        End If


    End Sub

#Region " tbcImport"


    ''' <summary>
    ''' Cancelling the dialog changes nothing. On OK the path is stored, the file is parsed, and the
    ''' mapping grid is rebuilt only if the parse loaded rows.
    ''' </summary>
    Private Sub btBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim openRuta As OpenFileDialog = New OpenFileDialog
        openRuta.Title = LANG.GetTextoLang("sMsgSelectRutaCSV")
        openRuta.Filter = "Archivos CSV (*.csv)|*.csv"
        openRuta.DefaultExt = "csv"

        If openRuta.ShowDialog() <> Windows.Forms.DialogResult.OK Then

        Else

            tbRutaCSV.Text = openRuta.FileName

            dtListaCampos = cargarColumnasTabla(_TABLA)

            cargarGridTbp1()

            If bLoadCorrecto Then cargarGridTbp2()

            actualizarBotones()
        End If

    End Sub

    ''' <summary>
    ''' Shared by the header checkbox and the separator box, since both change how the file splits
    ''' and how its columns are named. It also fires when cargarConfiguracion assigns either value
    ''' and the value actually changes.
    ''' </summary>
    Private Sub chkCampos_CheckStateChanged_tbSeparador_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCampos.CheckedChanged, tbSeparador.TextChanged

        dtListaCampos = cargarColumnasTabla(_TABLA)

        cargarGridTbp1()

        If bLoadCorrecto Then cargarGridTbp2()

        actualizarBotones()
    End Sub

    ''' <summary>
    ''' Page 2 is attached before page 1 is detached, so tbcImport is never left without a page.
    ''' </summary>
    Private Sub btSiguienteTbp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiguienteTbp1.Click
        TabPage2.Parent = tbcImport
        TabPage1.Parent = Nothing

        tbcImport.SelectedIndex = 1

    End Sub

    ''' <summary>
    ''' Moves to the import page only when validaImport finds at least one mapped column.
    ''' </summary>
    Private Sub btSiguienteTbp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiguienteTbp2.Click

        If validaImport() Then

            TabPage3.Parent = tbcImport
            TabPage2.Parent = Nothing

            tbcImport.SelectedIndex = 2
        End If


    End Sub

    Private Sub btAtrasTbp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtrasTbp2.Click
        TabPage1.Parent = tbcImport
        TabPage2.Parent = Nothing

        tbcImport.SelectedIndex = 0
    End Sub

    Private Sub btnAtrasTbp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtrasTbp3.Click
        TabPage2.Parent = tbcImport
        TabPage3.Parent = Nothing

        tbcImport.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Reacts only to the destination column (index 2) of data rows; RowIndex -1 is the header. The
    ''' dialog receives the unmapped columns plus the current choice. Example: the row shows sNombre
    ''' and the user picks sApellido. sNombre is added back to dtListaCampos, sApellido is removed,
    ''' and the cell shows sApellido. Picking nothing returns the old column and shows dgrNoUsar.
    ''' </summary>
    Private Sub dgvCampos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCampos.CellClick

        If e.ColumnIndex = 2 And e.RowIndex >= 0 Then

            Dim columnaOriginalCampo, columnaSeleccionadaCampo As String
            columnaOriginalCampo = dgvCampos(e.ColumnIndex, e.RowIndex).Value
            ' The dgrNoUsar placeholder is turned into "" so it is never added to dtListaCampos as
            ' a column name.
            If columnaOriginalCampo = LANG.GetTextoLang("dgrNoUsar") Then columnaOriginalCampo = ""

            Dim ModalSelColumna As frmImportSelectColumna
            ModalSelColumna = New frmImportSelectColumna(dtListaCampos, columnaOriginalCampo)
            ModalSelColumna.ShowDialog()

            columnaSeleccionadaCampo = ModalSelColumna.sColumna

            ' Picking the same column again leaves both the list and the cell untouched.
            If columnaSeleccionadaCampo <> columnaOriginalCampo Then

                If columnaOriginalCampo <> "" Then
                    Dim drNewRow As DataRow = dtListaCampos.NewRow()
                    ' Column 0 is COLUMN_NAME, the only column returned by cargarColumnasTabla.
                    drNewRow(0) = columnaOriginalCampo
                    dtListaCampos.Rows.Add(drNewRow)
                End If

                If columnaSeleccionadaCampo <> "" Then
                    Dim selected() As DataRow
                    selected = dtListaCampos.Select("COLUMN_NAME = '" & columnaSeleccionadaCampo & "'")

                    If selected.Length > 0 Then
                        dtListaCampos.Rows.Remove(selected(0))
                    End If

                End If

                dgvCampos(e.ColumnIndex, e.RowIndex).Value = columnaSeleccionadaCampo

                If columnaSeleccionadaCampo = "" Then dgvCampos(e.ColumnIndex, e.RowIndex).Value = LANG.GetTextoLang("dgrNoUsar")

            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' after sColumna has been read.
            ModalSelColumna.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' First collects the mapped rows into dcCampos: file column name mapped to the SQL type of its
    ''' table column. It builds the INSERT column list from the same rows. Then it emits one INSERT
    ''' per grid row and, for each successful insert, creates the operator, user and language
    ''' records. The VALUES list is produced by enumerating dcCampos.Keys, so its order must line up
    ''' with the column list built in the first loop.
    ''' </summary>
    Private Sub btImportarTbp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportarTbp3.Click
        Dim sSeparador As String = ""
        Dim dcCampos As New Dictionary(Of String, String)
        'Vamos a realizar la importación
        'Comprobamos que el form es correcto
        Dim bImportOK As Boolean = True
        Dim bImportFila As Boolean
        If validaImport() Then

            pgbBarraProgreso.Minimum = 0
            ' The bar runs from 0 to the last row index and is set to X on each row. Example: 10
            ' rows give a range of 0 to 9.
            pgbBarraProgreso.Maximum = dgvImport.RowCount - 1
            rtbLog.AppendText(Now.ToString & "   " & LANG.GetTextoLang("sMsgImportComienzo") & vbNewLine)

            Dim sSqlInsert As String = "INSERT INTO " & _TABLA & " ( "

            For X As Integer = 0 To dgvCampos.RowCount - 1
                If dgvCampos(2, X).Value <> LANG.GetTextoLang("dgrNoUsar") Then

                    ' The displayed destination name is translated through
                    ' frmImport.GetNombreCampoEnTablaUser before it is used as a SQL column name.
                    sSqlInsert = sSqlInsert & sSeparador & frmImport.GetNombreCampoEnTablaUser(dgvCampos(2, X).Value)

                    ' The separator starts empty so the first column has no leading comma. Every
                    ' later column gets ", ".
                    If sSeparador = "" Then sSeparador = ", "

                    ' Dictionary.Add throws on a repeated key. File column names are unique within
                    ' a DataTable, so each mapped row adds a distinct key.
                    dcCampos.Add(dgvCampos(0, X).Value, obtenerTipo(_TABLA, frmImport.GetNombreCampoEnTablaUser(dgvCampos(2, X).Value))) 'Añadimos los campos que vamos a importar

                End If

            Next

            sSqlInsert = sSqlInsert & " )"

            Dim sValue As String
            Dim sSqlOperador As String
            Dim sSqlLang As String
            For X As Integer = 0 To dgvImport.RowCount - 1

                sValue = " VALUES ( "
                sSeparador = ""
                For Each col As String In dcCampos.Keys

                    ' Each cell value is quoted or turned into NULL by obtenerValorSQL according
                    ' to the column's SQL type.
                    sValue = sValue & sSeparador & obtenerValorSQL(dgvImport(col, X).Value, dcCampos(col))

                    If sSeparador = "" Then sSeparador = ", "

                Next

                sValue = sValue & ")"

                ' RunSQL's Boolean result is taken as the row's success. The follow-up statements
                ' run only when this insert succeeded.
                bImportFila = myADO.RunSQL(sSqlInsert & sValue)
                If bImportFila Then

                    ' The new user's id comes from Usuarios.ObtenerUltimoId, and Val yields 0 for
                    ' non-numeric text. CargarNombreUsuarioPorPK must return a row, since Rows(0)
                    ' is read unconditionally.
                    Dim user_id As Integer = Val(Usuarios.ObtenerUltimoId)
                    Dim userName As String = Usuarios.CargarNombreUsuarioPorPK(user_id).Rows(0)("sUserName")
                    ' The login is the text before the first space of the user name. If it is
                    ' taken, a counter is appended to the base word. Example: "Ana Gil" gives
                    ' "Ana", then "Ana1", then "Ana2". It never gives "Ana12", because each try
                    ' rebuilds from the base word.
                    Dim loginName As String = userName.Split(" ")(0)
                    Dim i As Integer = 1
                    Do While Admin.ExisteUsuarioAdminPorNombre(loginName)
                        loginName = userName.Split(" ")(0) & i
                        i = i + 1
                    Loop

                    sSqlOperador = "INSERT INTO TB_OPERATOR (sUserId, sPassword, nUserIdn, nPrivilegeIdn)"
                    sSqlOperador += " VALUES ('" & loginName.Replace("'", "''") & "'"
                    ' The password column stores Admin.getMD5 of the login name itself. Privilege
                    ' 3 is fixed for every imported operator.
                    sSqlOperador += ", '" & Admin.getMD5(loginName) & "'"
                    sSqlOperador += ", " & user_id
                    sSqlOperador += ", 3 )"

                    ' Plain assignment, so the row's result from here on is the operator insert
                    ' ANDed with the two statements below.
                    bImportFila = myADO.RunSQL(sSqlOperador)

                    sSqlOperador = "UPDATE TB_USER SET sUserId = '" & loginName.Replace("'", "''") & "'"
                    sSqlOperador += " WHERE nUserIdn = " & user_id

                    bImportFila = myADO.RunSQL(sSqlOperador) And bImportFila

                    sSqlLang = "INSERT INTO TB_USER_LANG (Usuario, CodLang)"
                    ' Every imported login gets language code 'ES'.
                    sSqlLang += " VALUES ('" & loginName.Replace("'", "''") & "', 'ES')"

                    bImportFila = myADO.RunSQL(sSqlLang) And bImportFila

                End If
                If Not bImportFila Then
                    ' Row numbers in the log are 1-based (X + 1), followed by whatever
                    ' myADO.sMsgError holds at that moment.
                    rtbLog.AppendText(Now.ToString & "   " & LANG.GetTextoLang("sMsgImportError") & " " & (X + 1) & " - " & myADO.sMsgError & vbNewLine)
                    rtbLog.ScrollToCaret()
                End If

                ' A failed row marks the whole import KO, but the loop continues with later rows.
                ' Rows already written stay in the database.
                bImportOK = bImportOK And bImportFila
                pgbBarraProgreso.Value = X
            Next

            rtbLog.AppendText(Now.ToString & "   " & LANG.GetTextoLang("sMsgImportFin") & vbNewLine)

            If bImportOK Then
                MessageBox.Show(LANG.GetTextoLang("sMsgImportOK"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(LANG.GetTextoLang("sMsgImportKO"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If 'validaImport

    End Sub

    ''' <summary>
    ''' The dialog is created before validation so Dispose at the end covers every path. A confirmed
    ''' name (iCodFinal = 1) is saved with UPDATE if TB_IMPORT already has it for this table,
    ''' otherwise with INSERT. Both branches store the path, the separator, bFirstLine as 1 or 0,
    ''' and the mapping.
    ''' </summary>
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardarTbp2.Click

        Dim ModalGuardarConf As frmImportGuardarConfig
        ModalGuardarConf = New frmImportGuardarConfig(_TABLA, tbConfiguracion.Text)

        Dim bGuardado As Boolean = True
        Dim sSeparador As String = ""

        If validaImport() Then
            ModalGuardarConf.ShowDialog()

            If ModalGuardarConf.iCodFinal = 1 Then

                Dim sNombre As String
                sNombre = ModalGuardarConf.sNombre

                Dim sSQL As String
                If existeNombreConfig(_TABLA, sNombre) Then
                    sSQL = "UPDATE TB_IMPORT SET "
                    sSQL = sSQL & "sCsvPath = " & obtenerValorSQL(tbRutaCSV.Text, "nvarchar")
                    sSQL = sSQL & ", sSplitter = " & obtenerValorSQL(tbSeparador.Text, "nvarchar")

                    If chkCampos.CheckState = CheckState.Checked Then
                        sSQL = sSQL & ", bFirstLine = 1"
                    Else
                        sSQL = sSQL & ", bFirstLine = 0"
                    End If

                    Dim sCampoSQL As String
                    Dim sRelation As String = ""
                    ' sRelation is "fileColumn;tableColumn" pairs joined by "|", with an empty
                    ' table column for unused rows. Example: "Nombre;sUserName|Telefono;".
                    ' cargarConfiguracion splits this format back apart.
                    For x As Integer = 0 To dgvCampos.RowCount - 1

                        sCampoSQL = dgvCampos(2, x).Value
                        If sCampoSQL = LANG.GetTextoLang("dgrNoUsar") Then sCampoSQL = ""

                        sRelation = sRelation _
                                  & sSeparador _
                                  & dgvCampos(0, x).Value & ";" _
                                  & sCampoSQL

                        If sSeparador = "" Then sSeparador = "|"

                    Next

                    sSQL = sSQL & ", sRelation = " & obtenerValorSQL(sRelation, "nvarchar")
                    sSQL = sSQL & " WHERE sTable = " & obtenerValorSQL(_TABLA, "nvarchar")
                    sSQL = sSQL & " AND sImportName = " & obtenerValorSQL(sNombre, "nvarchar")

                    bGuardado = myADO.RunSQL(sSQL)
                Else
                    sSQL = "INSERT INTO TB_IMPORT "
                    sSQL = sSQL & " (sTable, sImportName, sCsvPath, sSplitter, bFirstLine, sRelation)"
                    sSQL = sSQL & " VALUES ("
                    sSQL = sSQL & obtenerValorSQL(_TABLA, "nvarchar")
                    sSQL = sSQL & ", " & obtenerValorSQL(sNombre, "nvarchar")
                    sSQL = sSQL & ", " & obtenerValorSQL(tbRutaCSV.Text, "nvarchar")
                    sSQL = sSQL & ", " & obtenerValorSQL(tbSeparador.Text, "nvarchar")
                    If chkCampos.CheckState = CheckState.Checked Then
                        sSQL = sSQL & ", 1"
                    Else
                        sSQL = sSQL & ", 0"
                    End If
                    Dim sCampoSQL As String
                    Dim sRelation As String = ""
                    ' Builds the same relation string as the UPDATE branch.
                    For x As Integer = 0 To dgvCampos.RowCount - 1

                        sCampoSQL = dgvCampos(2, x).Value
                        If sCampoSQL = LANG.GetTextoLang("dgrNoUsar") Then sCampoSQL = ""

                        sRelation = sRelation _
                                  & sSeparador _
                                  & dgvCampos(0, x).Value & ";" _
                                  & sCampoSQL

                        If sSeparador = "" Then sSeparador = "|"

                    Next

                    sSQL = sSQL & ", " & obtenerValorSQL(sRelation, "nvarchar")
                    sSQL = sSQL & ")"

                    bGuardado = myADO.RunSQL(sSQL)
                End If

                If bGuardado Then
                    MessageBox.Show(LANG.GetTextoLang("sMsgGuardarOK"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgGuardarKO"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            End If

        End If
        ModalGuardarConf.Dispose()

    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarTbp1.Click, btnCancelarTbp2.Click, btnCancelarTbp3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ignored until the combo is bound. Choosing the blank entry clears tbConfiguracion, so the
    ''' next mapping rebuild auto-matches again. Any named entry loads that saved configuration.
    ''' </summary>
    Private Sub cmbConfiguracion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbConfiguracion.SelectedIndexChanged

        If bLoadConfiguracion = True Then

            tbConfiguracion.Text = cmbConfiguracion.SelectedValue

            If cmbConfiguracion.SelectedValue <> "" Then
                cargarConfiguracion(_TABLA, cmbConfiguracion.SelectedValue)
            End If

        End If


    End Sub

#End Region

    ''' <summary>
    ''' Restores the path, separator and header flag from TB_IMPORT. Assigning the separator and
    ''' checkbox can fire the reload handler and reparse the file. The method then decodes sRelation
    ''' into dcCampos and rebuilds the mapping grid from it. Example: "Nombre;sUserName|Tel;"
    ''' becomes {Nombre → sUserName, Tel → ""}, and Tel shows as dgrNoUsar.
    ''' </summary>
    Private Sub cargarConfiguracion(ByVal tabla As String, ByVal nombre As String)

        Dim dcCampos As Dictionary(Of String, String) = New Dictionary(Of String, String)

        Dim sSqlSelectImport As String = "SELECT *"
        sSqlSelectImport = sSqlSelectImport & " FROM TB_IMPORT "
        sSqlSelectImport = sSqlSelectImport & " WHERE sTable = '" & tabla & "' AND sImportName = '" & nombre.Replace("'", "''") & "'"
        Dim dtImportConfiguracion As DataTable

        dtImportConfiguracion = myADO.getSQL(sSqlSelectImport)
        If dtImportConfiguracion.Rows.Count <> 0 Then
            tbRutaCSV.Text = dtImportConfiguracion.Rows(0)("sCsvPath")
            tbSeparador.Text = dtImportConfiguracion.Rows(0)("sSplitter")

            ' A stored 1 checks the header box; any other value clears it.
            If dtImportConfiguracion.Rows(0)("bFirstLine") = "1" Then
                chkCampos.Checked = True
            Else
                chkCampos.Checked = False
            End If

            Dim sCampos() As String = dtImportConfiguracion.Rows(0)("sRelation").ToString.Split("|")
            Dim sCampo() As String
            For Each sParCampos As String In sCampos
                sCampo = sParCampos.Split(";")
                dcCampos.Add(sCampo(0), sCampo(1))
            Next

            Dim dtCampos As New DataTable
            dtListaCampos = cargarColumnasTabla(_TABLA)

            Dim ColumnOrigen As New DataColumn(LANG.GetTextoLang("gvcOrdenColumna"))
            ColumnOrigen.DataType = System.Type.GetType("System.String")
            dtCampos.Columns.Add(ColumnOrigen)

            Dim ColumnEjemplo As New DataColumn(LANG.GetTextoLang("gvcEjemploDato"))
            ColumnEjemplo.DataType = System.Type.GetType("System.String")
            dtCampos.Columns.Add(ColumnEjemplo)

            Dim ColumnDestino As New DataColumn(LANG.GetTextoLang("gvcListaCampo") & " " & _seccion)
            ColumnDestino.DataType = System.Type.GetType("System.String")
            dtCampos.Columns.Add(ColumnDestino)

            For x As Integer = 0 To dgvImport.Columns.Count - 1
                Dim drNewRow As DataRow = dtCampos.NewRow()
                drNewRow(0) = dgvImport.Columns(x).Name
                drNewRow(1) = dgvImport(x, 0).Value
                ' File columns missing from the saved relation get "" here, and so fall into the
                ' dgrNoUsar branch below.
                drNewRow(2) = If(dcCampos.ContainsKey(dgvImport.Columns(x).Name), dcCampos(dgvImport.Columns(x).Name), "")

                If drNewRow(2) = "" Then
                    drNewRow(2) = LANG.GetTextoLang("dgrNoUsar")
                Else
                    ' Saved destinations are removed from dtListaCampos, as in cargarGridTbp2, so
                    ' they are not offered again in the selection dialog.
                    Dim selected() As DataRow = dtListaCampos.Select("COLUMN_NAME = '" & drNewRow(2) & "'")
                    If selected.Length <> 0 Then
                        dtListaCampos.Rows.Remove(selected(0))
                    End If
                End If

                dtCampos.Rows.Add(drNewRow)

            Next

            Dim dv As DataView
            dv = dtCampos.DefaultView
            dgvCampos.DataSource = dv

        End If
    End Sub

    ''' <summary>
    ''' An empty path returns False silently; Load relies on this when it sets the separator. An
    ''' empty separator or one longer than one character warns the user. Example: ",;" is rejected.
    ''' The file's existence is not checked here; a bad path fails inside cargarGridTbp1's Try.
    ''' </summary>
    Private Function validaForm() As Boolean
        Dim msg As String

        If tbRutaCSV.Text = "" Then
            Return False
        End If

        If tbSeparador.Text = "" Then

            msg = LANG.GetTextoLang("sMsgSelectSeparador")
            MessageBox.Show(msg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Return False
        End If

        If tbSeparador.Text.Length <> 1 Then

            msg = LANG.GetTextoLang("sMsgSelectSeparadorLong")
            MessageBox.Show(msg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Splits one line into fields. A separator is appended so the last field also ends with one.
    ''' Each regex match is either a quoted field (no inner quotes) or any run of non-separator
    ''' characters, followed by the separator. The trailing separator is cut off. A field whose
    ''' trimmed text starts and ends with a quote loses those quotes and has doubled quotes
    ''' collapsed. Example with ";": `a;;"x;y";"p""q"` gives a, "", x;y and p"q. Unquoted fields
    ''' keep their surrounding spaces.
    ''' </summary>
    Private Function LineaCsvToArray( _
    ByVal caracterSeparadorCampos As Char, _
    ByVal lineaConFormatoCsv As String) As String()

        Dim vectorResultado As String() = Nothing
        Dim valorDelCampo As String
        Dim contador As Integer
        Dim captura As Match
        Dim coincidencias As MatchCollection
        Dim patronBusqueda As Regex = Nothing
        coincidencias = Nothing
        captura = Nothing
        contador = 0

        valorDelCampo = String.Empty

        If lineaConFormatoCsv.Length = 0 Then
            ' An empty line gives one empty field, though cargarGridTbp1 skips blank lines before
            ' calling.
            Return {String.Empty}
        End If

        Dim patrón As String = "(\s*""[^""]*""\s*" + Regex.Escape(caracterSeparadorCampos) + ")|(\s*[^" _
        & Regex.Escape(caracterSeparadorCampos) + "]*\s*" + Regex.Escape(caracterSeparadorCampos) + ")"
        Try
            patronBusqueda = New Regex(patrón, RegexOptions.IgnoreCase)

            coincidencias = patronBusqueda.Matches(lineaConFormatoCsv + caracterSeparadorCampos)
            ' The array is sized to the match count, one slot per field.
            ReDim vectorResultado(coincidencias.Count - 1)

            For Each captura In coincidencias
                valorDelCampo = captura.Value.Substring(0, captura.Length - 1)

                If valorDelCampo.Trim().StartsWith("""") AndAlso valorDelCampo.Trim() _
                .EndsWith("""") Then
                    valorDelCampo = valorDelCampo.Trim()
                    valorDelCampo = valorDelCampo.Substring(1, valorDelCampo.Length - 2)

                    valorDelCampo = valorDelCampo.Replace("""""", """")
                End If

                vectorResultado(contador) = valorDelCampo
                contador += 1
            Next
        Catch excepcion As Exception
            ' Any regex failure is rethrown to the caller, where cargarGridTbp1's Catch shows it.
            Throw
        Finally
            If Not patronBusqueda Is Nothing Then
                patronBusqueda = Nothing
            End If

            If Not coincidencias Is Nothing Then
                coincidencias = Nothing
            End If

            If Not captura Is Nothing Then
                captura = Nothing
            End If

            contador = 0
            patrón = Nothing
            valorDelCampo = Nothing
        End Try

        Return vectorResultado
    End Function

    ''' <summary>
    ''' Returns a one-column table (COLUMN_NAME) listing the table's columns. Several methods read
    ''' it by position and filter on that name.
    ''' </summary>
    Private Function cargarColumnasTabla(ByVal tabla As String) As DataTable

        Dim sSqlSelectListaCampos As String = "SELECT COLUMN_NAME"
        sSqlSelectListaCampos = sSqlSelectListaCampos & " FROM INFORMATION_SCHEMA.COLUMNS"
        sSqlSelectListaCampos = sSqlSelectListaCampos & " WHERE table_name = '" & tabla & "'"
        Return myADO.getSQL(sSqlSelectListaCampos)

    End Function

    ''' <summary>
    ''' Returns nImportIdn then sImportName for every saved configuration of the table.
    ''' cargarComboBox fills its blank row by that column order.
    ''' </summary>
    Private Function cargarConfiguracionesImport(ByVal tabla As String) As DataTable

        Dim sSqlSelectImportConfigs As String = "SELECT nImportIdn, sImportName"
        sSqlSelectImportConfigs = sSqlSelectImportConfigs & " FROM TB_IMPORT"
        sSqlSelectImportConfigs = sSqlSelectImportConfigs & " WHERE sTable = '" & tabla & "'"
        Return myADO.getSQL(sSqlSelectImportConfigs)

    End Function

    ''' <summary>
    ''' Returns True at the first mapping row that is not dgrNoUsar. Otherwise, including when the
    ''' grid is empty, it warns the user and returns False.
    ''' </summary>
    Private Function validaImport() As Boolean

        For x As Integer = 0 To dgvCampos.RowCount - 1
            If dgvCampos(2, x).Value <> LANG.GetTextoLang("dgrNoUsar") Then
                Return True
            End If
        Next

        Dim sMsg = ""
        sMsg = LANG.GetTextoLang("sMsgSelectCampos")

        MessageBox.Show(sMsg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Return False

    End Function

    ''' <summary>
    ''' Returns the column's INFORMATION_SCHEMA DATA_TYPE, such as nvarchar or datetime, which
    ''' obtenerValorSQL switches on. The column must exist, because Rows(0) is read unconditionally.
    ''' </summary>
    Private Function obtenerTipo(ByVal tabla As String, ByVal columna As String) As String

        Dim sSqlSelectTipoDato As String = "SELECT DATA_TYPE"
        sSqlSelectTipoDato = sSqlSelectTipoDato & " FROM INFORMATION_SCHEMA.COLUMNS"
        sSqlSelectTipoDato = sSqlSelectTipoDato & " WHERE table_name = '" & tabla & "' AND COLUMN_NAME = '" & columna & "'"
        Return myADO.getSQL(sSqlSelectTipoDato).Rows(0)(0)

    End Function


    ''' <summary>
    ''' True when TB_IMPORT already has this name for this table. btnGuardar_Click uses it to choose
    ''' between UPDATE and INSERT.
    ''' </summary>
    Public Function existeNombreConfig(ByVal tabla As String, ByVal nombre As String) As Boolean

        Dim sSQLselect As String
        sSQLselect = "SELECT *"
        sSQLselect = sSQLselect & " FROM TB_IMPORT"
        sSQLselect = sSQLselect & " WHERE sTable = '" & tabla & "' AND sImportName = '" & nombre.Replace("'", "''") & "'"

        Return myADO.getSQL(sSQLselect).Rows.Count > 0

    End Function

    ''' <summary>
    ''' Doubles single quotes, then wraps the value as a quoted literal for every type. Numbers
    ''' become text too, so 42 becomes '42'. Because EndsWith("datetime") also matches
    ''' smalldatetime, a blank value for either type becomes NULL.
    ''' </summary>
    Private Function obtenerValorSQL(ByVal dato As String, ByVal tipo As String) As String

        dato = dato.Replace("'", "''")
        If dato.Trim() = "" AndAlso tipo.EndsWith("datetime") Then Return "NULL"

        Select Case tipo
            Case "nvarchar"
                Return "'" & dato & "'"
            Case "varchar"
                Return "'" & dato & "'"
            Case "char"
                Return "'" & dato & "'"
            Case "datetime"
                ' A value IsDate accepts in the current culture is rewritten as yyyyMMdd HH:mm:ss,
                ' a fixed year-month-day order. A value it rejects is passed through quoted as it
                ' was.
                If IsDate(dato) Then dato = Format(CDate(dato), "yyyyMMdd HH:mm:ss")
                Return "'" & dato & "'"
            Case "smalldatetime"
                If IsDate(dato) Then dato = Format(CDate(dato), "yyyyMMdd HH:mm:ss")
                Return "'" & dato & "'"
            Case "timestamp"
                Return "'" & dato & "'"
            Case Else
                Return "'" & dato & "'"
        End Select

    End Function


End Class
