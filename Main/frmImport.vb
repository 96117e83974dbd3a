Option Explicit On

Imports System.Text.RegularExpressions
Imports System.Collections.Generic
Imports System.Globalization

''' <summary>
''' Three-page import wizard for one database table. Page 1 parses a delimited text file into
''' dgvImport. Page 2 maps each file column to a table column in dgvCampos. Page 3 inserts one row
''' per file line. Pages are shown one at a time by attaching and detaching TabPages from tbcImport,
''' and mappings can be saved to and restored from TB_IMPORT.
''' </summary>
Public Class frmImport

    ''' <summary>
    ''' Name of the target table. It is used for the INFORMATION_SCHEMA lookups, for filtering saved
    ''' configurations in TB_IMPORT, and as the INSERT target.
    ''' </summary>
    Private _TABLA As String
    ''' <summary>
    ''' Display text only, appended to the window title and to the header of the mapping column.
    ''' </summary>
    Private _seccion As String
    ''' <summary>
    ''' Pool of table columns not yet assigned to any file column. A column is removed when it is
    ''' mapped and added back when it is released. It is handed to the column picker so the same
    ''' table column cannot be chosen twice.
    ''' </summary>
    Private dtListaCampos As DataTable
    ''' <summary>
    ''' True only after cargarGridTbp1 has loaded at least one data row. It gates the page 1 Next
    ''' button and every rebuild of the mapping grid, which reads row 0 of dgvImport as sample data.
    ''' </summary>
    Private bLoadCorrecto As Boolean
    ''' <summary>
    ''' Binding the combo in cargarComboBox raises SelectedIndexChanged. The flag stays False until
    ''' binding ends so that event does not load a configuration.
    ''' </summary>
    Private bLoadConfiguracion As Boolean = False
    ''' <summary>
    ''' Counts attempted inserts and is never reset here, so it keeps growing across imports on the
    ''' same form instance. The import stops once it reaches NumMaximoRegistros. With the default of
    ''' 0, only one row is attempted, because 1 &gt;= 0.
    ''' </summary>
    Public NumRegistros As Integer
    Public NumMaximoRegistros As Integer

    Sub New(ByVal tabla As String, ByVal seccion As String)

        Me.InitializeComponent()
        Ini(tabla, seccion)

    End Sub

    Private Sub Ini(ByVal tabla As String, ByVal seccion As String)
        _TABLA = tabla
        _seccion = seccion
    End Sub

    Private Sub frmImport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Text = LANG.GetTextoLang("titImportar") & " " & _seccion
        lbRutaCSV.Text = LANG.GetTextoLang("lbRutaCSV")
        lbSeparador.Text = LANG.GetTextoLang("lbSeparador")
        lbImportLog.Text = LANG.GetTextoLang("lbImportLog")
        Me.tbSeparador.Text = ";"
        Me.chkCampos.Text = LANG.GetTextoLang("chkCampos")
        btnAtrasTbp1.Text = "< " + LANG.GetTextoLang("btAtras")
        btnSiguienteTbp1.Text = LANG.GetTextoLang("tsbSiguiente") + " >"
        btnCancelarTbp1.Text = LANG.GetTextoLang("btCancelar")
        btnAtrasTbp2.Text = "< " + LANG.GetTextoLang("btAtras")
        btnSiguienteTbp2.Text = LANG.GetTextoLang("tsbSiguiente") + " >"
        btnCancelarTbp2.Text = LANG.GetTextoLang("btCancelar")
        btnGuardarTbp2.Text = LANG.GetTextoLang("titImportGuardarConfig")
        btnAtrasTbp3.Text = "< " + LANG.GetTextoLang("btAtras")
        btnImportarTbp3.Text = LANG.GetTextoLang("titImportar")
        btnCancelarTbp3.Text = LANG.GetTextoLang("btCancelar")
        TabPage1.Text = LANG.GetTextoLang("tbpSelectCSV")
        TabPage2.Text = LANG.GetTextoLang("tbpSelectCampos")
        TabPage3.Text = LANG.GetTextoLang("titImportar")
        ' Setting Parent to Nothing removes the tab header entirely, so the user can only move
        ' between pages through the wizard buttons.
        TabPage2.Parent = Nothing
        TabPage3.Parent = Nothing
        bLoadCorrecto = False
        bLoadConfiguracion = False

        ' The combo is filled before the buttons are refreshed. bLoadCorrecto is still False at
        ' this point, so Next on page 1 starts disabled.
        cargarComboBox()
        actualizarBotones()

    End Sub

    ''' <summary>
    ''' Back is always disabled on the first page. Next is enabled only when a file with at least
    ''' one data row has been parsed.
    ''' </summary>
    Private Sub actualizarBotones()
        btnSiguienteTbp1.Enabled = True
        btnAtrasTbp1.Enabled = False
        If Not bLoadCorrecto Then btnSiguienteTbp1.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads saved configuration names for the table and adds a blank entry with id -1. Once sorted
    ''' ascending, the blank entry comes first and is selected by default, meaning "no
    ''' configuration".
    ''' </summary>
    Private Sub cargarComboBox()
        Dim dtConfiguraciones As DataTable = cargarConfiguracionesImport(_TABLA)
        Dim tableRow As DataRow
        tableRow = dtConfiguraciones.NewRow()
        tableRow(0) = "-1"
        tableRow(1) = ""
        dtConfiguraciones.Rows.Add(tableRow)
        Dim dtvConfig As DataView = New DataView(dtConfiguraciones, "", "sImportName ASC", DataViewRowState.CurrentRows)
        Me.cmbConfiguracion.DataSource = dtvConfig
        Me.cmbConfiguracion.DisplayMember = "sImportName"
        Me.cmbConfiguracion.ValueMember = "sImportName"
        ' tbConfiguracion mirrors the selected name. While it is empty, cargarGridTbp2 matches
        ' file columns to table columns by name.
        tbConfiguracion.Text = cmbConfiguracion.SelectedValue
        bLoadConfiguracion = True
    End Sub

    ''' <summary>
    ''' Reads the whole file and skips blank lines. The first non-blank line fixes the column count.
    ''' Header names come from that line when chkCampos is checked; otherwise the columns are named
    ''' Columna1..n. A later line with fewer fields gets "" for the missing cells, so "a;b;c"
    ''' followed by "1;2" yields 1, 2, "". A line with more fields throws, and the Catch reports the
    ''' error.
    ''' </summary>
    Private Sub cargarGridTbp1()
        bLoadCorrecto = False
        dgvImport.DataSource = Nothing
        ' An empty path makes validaForm return False without a message, so events raised before a
        ' file is chosen leave the grid empty.
        If Not validaForm() Then Exit Sub
        Try
            Dim dtTable As New DataTable
            For Each sLinea As String In IO.File.ReadAllLines(tbRutaCSV.Text)
                If sLinea.Trim() = "" Then Continue For
                ' Only the first character of the separator box is used; validaForm has already
                ' checked that its length is 1.
                Dim sCampos As String() = LineaCsvToArray(tbSeparador.Text(0), sLinea)
                If dtTable.Columns.Count = 0 Then
                    For i As Integer = 0 To sCampos.Length - 1
                        dtTable.Columns.Add(If(chkCampos.Checked, sCampos(i), "Columna" & (i + 1)), GetType(String)).DefaultValue = ""
                    Next
                    ' With headers on, the first line only names the columns and is not added as
                    ' data.
                    If chkCampos.Checked Then Continue For
                End If
                dtTable.Rows.Add(sCampos)
            Next
            ' A file containing only a header line leaves bLoadCorrecto False and the grid
            ' unbound.
            If dtTable.Rows.Count > 0 Then dgvImport.DataSource = dtTable : bLoadCorrecto = True
        Catch ex As Exception
            MessageBox.Show("Error:" & ex.Message, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the mapping grid: file column name, sample value from the first data row, and the
    ''' assigned table column. The mapping is always column index 2, which other methods read by
    ''' position. The column pool is reloaded from the database first, so every earlier assignment
    ''' is released.
    ''' </summary>
    Private Sub cargarGridTbp2()
        If validaForm() Then

            Dim dtTable As DataTable = New DataTable
            Dim column As DataColumn
            Dim row As DataRow
            Dim iColumnasCampos As Integer
            dtListaCampos = cargarColumnasTabla(_TABLA)

            column = New DataColumn(LANG.GetTextoLang("gvcOrdenColumna"))
            column.DataType = System.Type.GetType("System.String")
            dtTable.Columns.Add(column)
            column = New DataColumn(LANG.GetTextoLang("gvcEjemploDato"))
            column.DataType = System.Type.GetType("System.String")
            dtTable.Columns.Add(column)
            column = New DataColumn(LANG.GetTextoLang("gvcListaCampo") & " " & _seccion)
            column.DataType = System.Type.GetType("System.String")
            dtTable.Columns.Add(column)

            For iColumnasCampos = 0 To dgvImport.Columns.Count - 1
                Dim bEsCampoValido As Boolean
                row = dtTable.NewRow()
                row(0) = dgvImport.Columns(iColumnasCampos).Name
                row(1) = dgvImport.Item(iColumnasCampos, 0).Value

                ' The name-based auto match runs only when no saved configuration is active. With
                ' a configuration active, every row starts as "not used" and cargarConfiguracion
                ' then fills in the saved values.
                If tbConfiguracion.Text = "" Then
                    Dim drsColumnas As DataRow() = dtListaCampos.Select("COLUMN_NAME = '" & dgvImport.Columns(iColumnasCampos).Name.Replace("'", "''") & "'")
                    bEsCampoValido = drsColumnas.Length <> 0
                    If bEsCampoValido Then
                        row(2) = dgvImport.Columns(iColumnasCampos).Name
                        ' Removing the matched column from the pool stops a later file column with
                        ' the same name from claiming it again.
                        dtListaCampos.Rows.Remove(drsColumnas(0))
                    Else
                        row(2) = LANG.GetTextoLang("dgrNoUsar")
                    End If
                Else
                    row(2) = LANG.GetTextoLang("dgrNoUsar")
                End If
                dtTable.Rows.Add(row)

            Next

            Dim dvGridCampos As DataView = dtTable.DefaultView
            dgvCampos.DataSource = dvGridCampos

        End If
    End Sub

    Private Sub btBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim fdOFD As New OpenFileDialog
        fdOFD.Title = LANG.GetTextoLang("sMsgSelectRutaCSV")
        fdOFD.Filter = "Archivos CSV (*.csv)|*.csv|Archivos TXT (*.txt)|*.txt"
        fdOFD.DefaultExt = "csv"
        If fdOFD.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        tbRutaCSV.Text = fdOFD.FileName
        ' Resets the pool before reparsing so assignments from a previous file do not linger.
        dtListaCampos = cargarColumnasTabla(_TABLA)
        cargarGridTbp1()
        If bLoadCorrecto Then cargarGridTbp2()
        actualizarBotones()
    End Sub

    ''' <summary>
    ''' Any change to the header checkbox or the separator reparses the file and rebuilds the
    ''' mapping. Clearing the separator shows the separator warning and leaves the grid empty.
    ''' </summary>
    Private Sub chkCampos_CheckStateChanged_tbSeparador_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCampos.CheckedChanged, tbSeparador.TextChanged
        dtListaCampos = cargarColumnasTabla(_TABLA)
        cargarGridTbp1()
        If bLoadCorrecto Then cargarGridTbp2()
        actualizarBotones()
    End Sub

    ''' <summary>
    ''' Only one page is attached at a time. The target page is attached and selected before the
    ''' current one is detached, so the control always has a page to show.
    ''' </summary>
    Private Sub btSiguienteTbp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiguienteTbp1.Click
        TabPage2.Parent = tbcImport
        tbcImport.SelectedTab = TabPage2
        TabPage1.Parent = Nothing
    End Sub
    Private Sub btSiguienteTbp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiguienteTbp2.Click
        ' Page 3 is reachable only when at least one file column is mapped.
        If validaImport() Then
            TabPage3.Parent = tbcImport
            tbcImport.SelectedTab = TabPage3
            TabPage2.Parent = Nothing
        End If
    End Sub
    Private Sub btAtrasTbp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtrasTbp2.Click
        TabPage1.Parent = tbcImport
        tbcImport.SelectedTab = TabPage1
        TabPage2.Parent = Nothing
    End Sub
    Private Sub btnAtrasTbp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtrasTbp3.Click
        TabPage2.Parent = tbcImport
        tbcImport.SelectedTab = TabPage2
        TabPage3.Parent = Nothing
    End Sub

    ''' <summary>
    ''' Clicking a cell in the mapping column opens the picker with the free pool and the current
    ''' value, where "not used" is passed as "". On a change, the old column returns to the pool and
    ''' the new one leaves it. For example, changing a row from sEmail to DNI puts sEmail back in
    ''' the pool, removes DNI, and the cell shows DNI.
    ''' </summary>
    Private Sub dgvCampos_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvCampos.CellClick

        If e.ColumnIndex = 2 And e.RowIndex >= 0 Then
            Dim sColumnaActual, sColumnaSeleccionada As String
            sColumnaActual = dgvCampos.Item(e.ColumnIndex, e.RowIndex).Value
            If sColumnaActual = LANG.GetTextoLang("dgrNoUsar") Then sColumnaActual = ""
            Dim frmSelColumna As New frmImportSelectColumna(dtListaCampos, sColumnaActual)
            Dim row As DataRow
            Dim drsColumnas As DataRow()
            frmSelColumna.ShowDialog()
            sColumnaSeleccionada = frmSelColumna.sColumna

            If sColumnaSeleccionada <> sColumnaActual Then
                If sColumnaActual <> "" Then
                    ' The pool comes from a single-column COLUMN_NAME query, so setting the first
                    ' field restores a complete row.
                    row = dtListaCampos.NewRow()
                    row(0) = sColumnaActual
                    dtListaCampos.Rows.Add(row)
                End If
                If sColumnaSeleccionada <> "" Then
                    drsColumnas = dtListaCampos.Select("COLUMN_NAME = '" & sColumnaSeleccionada & "'")
                    If drsColumnas IsNot Nothing AndAlso drsColumnas.Length > 0 Then
                        dtListaCampos.Rows.Remove(drsColumnas(0))
                    End If
                End If
                dgvCampos.Item(e.ColumnIndex, e.RowIndex).Value = frmSelColumna.sColumna
                ' An empty choice from the picker is shown as the localised "not used" text, which
                ' every other method uses to detect unmapped rows.
                If frmSelColumna.sColumna = "" Then dgvCampos.Item(e.ColumnIndex, e.RowIndex).Value = LANG.GetTextoLang("dgrNoUsar")
            End If
            frmSelColumna.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Translates known display names to physical column names for the user table. Any other name,
    ''' including names that are already physical, is returned unchanged.
    ''' </summary>
    Friend Shared Function GetNombreCampoEnTablaUser(ByVal campo As String) As String
        If campo = "Nombre" Then Return "sUserName"
        If campo = "DNI" Then Return "DNI"
        If campo = "Email" Then Return "sEmail"
        If campo = "Telefono/Extension" Then Return "sTelNumber"
        If campo = "NUSS" Then Return "NUSS"
        If campo = "FechaAlta" Then Return "nStartDate"
        If campo = "FechaBaja" Then Return "nEndDate"

        Return campo
    End Function

    ''' <summary>
    ''' Builds the column list once, then sends one INSERT per file row. A failed row is logged with
    ''' its 1-based number and the import continues. The summary message depends on whether every
    ''' attempted row succeeded.
    ''' </summary>
    Private Sub btImportarTbp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportarTbp3.Click
        Try
            If Not validaImport() Then Exit Sub
            pgbBarraProgreso.Minimum = 0
            ' Value is set to the row index, so the bar is full on the last row: a file with 5
            ' rows gives Maximum 4.
            pgbBarraProgreso.Maximum = dgvImport.RowCount - 1
            rtbLog.AppendText(Now.ToString & "   " & LANG.GetTextoLang("sMsgImportComienzo") & vbCrLf)
            Dim sSQL As String = "INSERT INTO " & _TABLA & " ( "
            Dim sSQLValue As String
            Dim iRow As Integer
            Dim sSeparator As String = ""
            ' Maps each mapped file column name to the SQL data type of its target column. Entries
            ' are added in the same order the names are appended to the column list, and the
            ' VALUES list is built from these entries.
            Dim dccCampos As New Dictionary(Of String, String)
            Dim bResult As Boolean
            Dim bTodoOK As Boolean = True

            For iRow = 0 To dgvCampos.RowCount - 1
                If dgvCampos.Item(2, iRow).Value <> LANG.GetTextoLang("dgrNoUsar") Then
                    sSQL = sSQL & sSeparator & GetNombreCampoEnTablaUser(dgvCampos.Item(2, iRow).Value)
                    If sSeparator = "" Then sSeparator = ", "
                    ' obtenerTipo reads Rows(0) of the type lookup. A mapped name with no matching
                    ' table column therefore throws, and the outer Catch reports it before any row
                    ' is inserted.
                    dccCampos.Add(dgvCampos.Item(0, iRow).Value, obtenerTipo(_TABLA, GetNombreCampoEnTablaUser(dgvCampos.Item(2, iRow).Value)))
                End If
            Next
            sSQL = sSQL & " )"

            For iRow = 0 To dgvImport.RowCount - 1
                sSQLValue = " VALUES ( "
                sSeparator = ""
                For Each Campo As String In dccCampos.Keys
                    ' Cells are read by file column name. obtenerValorSQL turns each one into a
                    ' quoted or bare literal according to the column's SQL type.
                    sSQLValue = sSQLValue & sSeparator & obtenerValorSQL(dgvImport.Item(Campo, iRow).Value, dccCampos.Item(Campo))
                    If sSeparator = "" Then sSeparator = ", "
                Next
                sSQLValue = sSQLValue & ")"

                bResult = myADO.RunSQL(sSQL & sSQLValue)
                If Not bResult Then
                    rtbLog.AppendText(Now.ToString & "   " & LANG.GetTextoLang("sMsgImportError") & " " & (iRow + 1) & vbCrLf)
                    rtbLog.ScrollToCaret()
                End If
                ' Once any row fails, bTodoOK stays False for the rest of the run.
                bTodoOK = bTodoOK And bResult
                pgbBarraProgreso.Value = iRow
                NumRegistros = NumRegistros + 1
                ' The limit is checked after the row is attempted, so the row that reaches the
                ' maximum is still sent.
                If NumRegistros >= NumMaximoRegistros Then Exit For
            Next
            rtbLog.AppendText(Now.ToString & "   " & LANG.GetTextoLang("sMsgImportFin") & vbCrLf)
            If bTodoOK Then
                MessageBox.Show(LANG.GetTextoLang("sMsgImportOK"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The button is disabled only after a fully successful run, so repeating the
                ' action cannot insert the same rows again. After a partial failure, it stays
                ' enabled.
                Me.btnImportarTbp3.Enabled = False
            Else
                MessageBox.Show(LANG.GetTextoLang("sMsgImportKO"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Error:" & ex.Message, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current path, separator, header flag and mapping under a user-chosen name. It
    ''' updates the TB_IMPORT row when that name already exists for this table, and inserts a new
    ''' one otherwise.
    ''' </summary>
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardarTbp2.Click
        Dim frmGuardarConfig As frmImportGuardarConfig
        Dim iRow As Integer
        Dim sValor, sNombre, sRelationSec As String
        Dim sSeparator As String = ""
        Dim bResult As Boolean = True
        Dim sSQL As String

        If Not validaImport() Then Exit Sub

        frmGuardarConfig = New frmImportGuardarConfig(_TABLA, tbConfiguracion.Text)
        frmGuardarConfig.ShowDialog()
        ' The dialog reports confirmation through iCodFinal = 1. Any other value leaves the
        ' database untouched.
        If frmGuardarConfig.iCodFinal = 1 Then
            sNombre = frmGuardarConfig.sNombre
            If existeNombreConfig(_TABLA, sNombre) Then
                sSQL = "UPDATE TB_IMPORT SET "
                sSQL = sSQL & "sCsvPath = " & obtenerValorSQL(tbRutaCSV.Text, "nvarchar")
                sSQL = sSQL & ", sSplitter = " & obtenerValorSQL(tbSeparador.Text, "nvarchar")
                If chkCampos.CheckState = CheckState.Checked Then
                    sSQL = sSQL & ", bFirstLine = 1"
                Else
                    sSQL = sSQL & ", bFirstLine = 0"
                End If
                sRelationSec = ""
                For iRow = 0 To dgvCampos.RowCount - 1
                    sValor = dgvCampos.Item(2, iRow).Value
                    If sValor = LANG.GetTextoLang("dgrNoUsar") Then sValor = ""
                    ' The relation is stored as "fileColumn;tableColumn" pairs joined by "|", with
                    ' unmapped columns left empty, e.g. "A;sEmail|B;". cargarConfiguracion splits
                    ' on these same two characters.
                    sRelationSec = sRelationSec & sSeparator & dgvCampos.Item(0, iRow).Value & ";" & sValor
                    If sSeparator = "" Then sSeparator = "|"
                Next
                sSQL = sSQL & ", sRelation = " & obtenerValorSQL(sRelationSec, "nvarchar")
                sSQL = sSQL & " WHERE sTable = " & obtenerValorSQL(_TABLA, "nvarchar")
                sSQL = sSQL & " AND sImportName = " & obtenerValorSQL(sNombre, "nvarchar")
                bResult = myADO.RunSQL(sSQL)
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
                sRelationSec = ""
                For iRow = 0 To dgvCampos.RowCount - 1
                    sValor = dgvCampos.Item(2, iRow).Value
                    If sValor = LANG.GetTextoLang("dgrNoUsar") Then sValor = ""
                    sRelationSec = sRelationSec & sSeparator & dgvCampos.Item(0, iRow).Value & ";" & sValor
                    If sSeparator = "" Then sSeparator = "|"
                Next
                sSQL = sSQL & ", " & obtenerValorSQL(sRelationSec, "nvarchar")
                sSQL = sSQL & ")"
                bResult = myADO.RunSQL(sSQL)
            End If
            If bResult Then
                MessageBox.Show(LANG.GetTextoLang("sMsgGuardarOK"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(LANG.GetTextoLang("sMsgGuardarKO"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        ' The dialog is disposed whether or not the user confirmed.
        frmGuardarConfig.Dispose()

    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarTbp1.Click, btnCancelarTbp2.Click, btnCancelarTbp3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selecting the blank entry only clears tbConfiguracion. Grids already loaded stay as they are
    ''' until the next reparse rebuilds them with name matching.
    ''' </summary>
    Private Sub cmbConfiguracion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbConfiguracion.SelectedIndexChanged
        If bLoadConfiguracion Then
            tbConfiguracion.Text = cmbConfiguracion.SelectedValue
            If cmbConfiguracion.SelectedValue <> "" Then
                cargarConfiguracion(_TABLA, cmbConfiguracion.SelectedValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores a saved configuration. Each assignment to the path, separator or checkbox can raise
    ''' the reparse handler; because tbConfiguracion is already set, those rebuilds mark every row
    ''' "not used". The saved mapping is then applied on a fresh grid.
    ''' </summary>
    Private Sub cargarConfiguracion(ByVal tabla As String, ByVal nombre As String)
        Dim dcImpCampos As New Dictionary(Of String, String)
        Dim sSQL As String
        sSQL = "SELECT *"
        sSQL = sSQL & " FROM TB_IMPORT "
        sSQL = sSQL & " WHERE sTable = '" & tabla.Replace("'", "''") & "' AND sImportName = '" & nombre.Replace("'", "''") & "'"
        Dim DT As DataTable = myADO.getSQL(sSQL)
        ' An unknown name leaves the current form state unchanged.
        If DT.Rows.Count = 0 Then Exit Sub
        Dim column As DataColumn
        tbRutaCSV.Text = DT.Rows(0)("sCsvPath")
        tbSeparador.Text = DT.Rows(0)("sSplitter")
        If DT.Rows(0)("bFirstLine") = "1" Then
            chkCampos.Checked = True
        Else
            chkCampos.Checked = False
        End If

        Dim sResul As String = DT.Rows(0)("sRelation").ToString
        Dim sSplit2() As String
        Dim sSplit1 As String() = sResul.Split("|"c)
        Dim item As String
        For Each item In sSplit1
            sSplit2 = item.Split(";"c)
            ' Every "|" segment must contain ";", and file column names must be unique, otherwise
            ' the Split indexing or Dictionary.Add throws.
            dcImpCampos.Add(sSplit2(0), sSplit2(1))
        Next

        ' The file is reparsed from its stored path, so names and samples reflect the file as it
        ' is now. Saved pairs whose file column no longer exists are ignored.
        cargarGridTbp1()
        If bLoadCorrecto Then cargarGridTbp2()
        Dim dtTable2 As DataTable = New DataTable
        Dim row As DataRow
        Dim iColumnasCampos As Integer
        ' A fresh pool is needed so the removals below start from the full column list.
        dtListaCampos = cargarColumnasTabla(_TABLA)

        column = New DataColumn(LANG.GetTextoLang("gvcOrdenColumna"))
        column.DataType = System.Type.GetType("System.String")
        dtTable2.Columns.Add(column)
        column = New DataColumn(LANG.GetTextoLang("gvcEjemploDato"))
        column.DataType = System.Type.GetType("System.String")
        dtTable2.Columns.Add(column)
        column = New DataColumn(LANG.GetTextoLang("gvcListaCampo") & " " & _seccion)
        column.DataType = System.Type.GetType("System.String")
        dtTable2.Columns.Add(column)

        For iColumnasCampos = 0 To dgvImport.Columns.Count - 1
            row = dtTable2.NewRow()
            row(0) = dgvImport.Columns(iColumnasCampos).Name
            row(1) = dgvImport.Item(iColumnasCampos, 0).Value

            ' File columns absent from the saved relation, or saved with an empty target, become
            ' "not used".
            row(2) = If(dcImpCampos.ContainsKey(dgvImport.Columns(iColumnasCampos).Name), dcImpCampos(dgvImport.Columns(iColumnasCampos).Name), "")
            If row(2) = "" Then
                row(2) = LANG.GetTextoLang("dgrNoUsar")
            Else
                Dim drsColumnas As DataRow() = dtListaCampos.Select("COLUMN_NAME = '" & row(2) & "'")
                If drsColumnas.Length <> 0 Then dtListaCampos.Rows.Remove(drsColumnas(0))
            End If
            dtTable2.Rows.Add(row)

        Next

        Dim dvGridCampos As DataView = dtTable2.DefaultView
        dgvCampos.DataSource = dvGridCampos
        actualizarBotones()

    End Sub

    ''' <summary>
    ''' An empty path fails silently. An empty separator or one longer than a single character fails
    ''' with a warning, because the parser takes exactly one separator character.
    ''' </summary>
    Private Function validaForm() As Boolean
        Dim sMSg As String = ""
        If tbRutaCSV.Text = "" Then Return False
        If tbSeparador.Text = "" Then
            sMSg = "sMsgSelectSeparador"
            MessageBox.Show(LANG.GetTextoLang(sMSg), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If tbSeparador.Text.Length <> 1 Then
            sMSg = "sMsgSelectSeparadorLong"
            MessageBox.Show(LANG.GetTextoLang(sMSg), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function

    'Lee la linea de un CSV con unas ciertas pecualiaridades
    '1. El resultado será un array[0...n] con los textos obtenidos de la linea del CSV
    '2. El último campo del CSV puede ser o no fin de línea (se respeta si se incluye, se evalúa si no esta ya)
    '3. Si el CSV crea campos con contenido vacio/tamaño 0 ej:(aaa;;bbb) el array generado mantiene el correspondiente campo de valor vacio/tamaño 0 (respeta el valor vacio)
    '4. Si el CSV crea un array con 1 solo campo = vacio/tamaño 0 ej:("") se le asigna automáticamente un array con un 1 solo campo de valor vacio/tamaño 0
    '5. Soporta campos delimitados por doble comilla y su contenido entrecomillado (\s*"[^"]*"\s*) ej:"nombre ;apellido 1;apellido 2"
    '   mas campos delimitados por el caracter que nos pasen como 1º parámetro (\s*[^,;\n]*\s*) ej:nombre
    '6. Soporta el uso de doble comillas para dejar una " dentro del texto
    '   Ej: "La comilla ""doble"", será 1 linea dentro de 1 campo"

    'OJO!! Las "Comillas tipográficas" en lugar de "Comillas dobles" no serán evaluadas correctamente
    Private Function LineaCsvToArray(ByVal caracterSeparadorCampos As Char, ByVal lineaConFormatoCsv As String) As String()
        Dim lineaConFormatoCsvAmodoDeArraydeStrings As String() = Nothing
        Dim caracteresAevaluar As String
        Dim regexp As Regex = Nothing
        Dim mc As MatchCollection = Nothing
        Dim eachmatchEnColeccion As Match = Nothing
        Dim ThisCampo As Integer = 0
        Dim ThisCampoConValor As String = String.Empty

        If lineaConFormatoCsv.Length = 0 Then 'Si el string es vacio directamente se devuelve un 1 string con contenido vacio
            Dim GuardaEnArray(0) As String
            GuardaEnArray(0) = String.Empty
            Return GuardaEnArray
        End If

        ' Two alternatives: a quoted field or a run of non-separator characters, each ending in
        ' the separator. Every match therefore consumes one separator, and the separator appended
        ' below closes the last field. With ';' and the line a;"b;c";;d the matches are a;,
        ' "b;c";, ; and d;, giving "a", "b;c", "" and "d".
        caracteresAevaluar = "(\s*""[^""]*""\s*" & Regex.Escape(caracterSeparadorCampos) & ")|(\s*[^" & Regex.Escape(caracterSeparadorCampos) & "]*\s*" & Regex.Escape(caracterSeparadorCampos) & ")"

        Try
            'Expresión regular, con doble evaluación, para detectar los contenidos delimitados por dobles comillas, y sin comillas
            regexp = New Regex(caracteresAevaluar, RegexOptions.IgnoreCase)

            'Creamos una colección de coincidencias para luego tratarlas (se añade a la linea una separación final para cerrar el posible último campo)
            mc = regexp.Matches(lineaConFormatoCsv & caracterSeparadorCampos)

            'Redimensionamos el array con el tamaño de campos como máximo
            ReDim lineaConFormatoCsvAmodoDeArraydeStrings(mc.Count - 1)

            For Each eachmatchEnColeccion In mc

                ' Only the trailing separator is cut off. Surrounding spaces are kept for unquoted
                ' fields and trimmed only when the field is quoted.
                ThisCampoConValor = eachmatchEnColeccion.Value.Substring(0, eachmatchEnColeccion.Length - 1) 'Campo Actual SIN caracter de fin o inicio de Campo (separador)"

                'Detectamos si el campo es del tipo entrecomillado, y si es así lo tratamos como tal, desencapsulándolo, y tratando las dobles comillas allí donde haya
                If ThisCampoConValor.Trim().StartsWith("""", System.StringComparison.CurrentCulture) AndAlso ThisCampoConValor.Trim().EndsWith("""", System.StringComparison.CurrentCulture) Then
                    ThisCampoConValor = ThisCampoConValor.Trim()
                    ThisCampoConValor = ThisCampoConValor.Substring(1, ThisCampoConValor.Length - 2) 'Desencapsulamos eliminando el primer y último caracter (")
                    ' A value like "x""y" fails the quoted alternative at the inner quote. It is
                    ' matched by the plain alternative instead, then unwrapped here to x"y.
                    ThisCampoConValor = ThisCampoConValor.Replace("""""", """")
                End If
                lineaConFormatoCsvAmodoDeArraydeStrings(ThisCampo) = ThisCampoConValor ' Añadimos el eachmatchEnColeccion al Array
                ThisCampo += 1
            Next
        Catch ex As Exception
            Throw
        Finally
            If Not (regexp Is Nothing) Then regexp = Nothing
            If Not (mc Is Nothing) Then mc = Nothing
            If Not (eachmatchEnColeccion Is Nothing) Then eachmatchEnColeccion = Nothing
            ThisCampo = 0
            caracteresAevaluar = Nothing
            ThisCampoConValor = Nothing
        End Try

        Return lineaConFormatoCsvAmodoDeArraydeStrings
    End Function

    ''' <summary>
    ''' Returns the target table's column names. The mapping grids use them as the pool of
    ''' assignable columns.
    ''' </summary>
    Private Function cargarColumnasTabla(ByVal tabla As String) As DataTable
        Dim sSQL As String = "SELECT COLUMN_NAME"
        sSQL = sSQL & " FROM INFORMATION_SCHEMA.COLUMNS"
        sSQL = sSQL & " WHERE table_name = '" & tabla.Replace("'", "''") & "'"
        Return myADO.getSQL(sSQL)
    End Function

    Private Function cargarConfiguracionesImport(ByVal tabla As String) As DataTable
        Dim sSQL As String = "SELECT nImportIdn, sImportName"
        sSQL = sSQL & " FROM TB_IMPORT"
        sSQL = sSQL & " WHERE sTable = '" & tabla.Replace("'", "''") & "'"
        Return myADO.getSQL(sSQL)
    End Function

    ''' <summary>
    ''' True as soon as one row has a mapping. Otherwise the user is warned and gets False, which
    ''' blocks page 3, import and save.
    ''' </summary>
    Private Function validaImport() As Boolean
        Dim iRow As Integer
        For iRow = 0 To dgvCampos.RowCount - 1
            If dgvCampos.Item(2, iRow).Value <> LANG.GetTextoLang("dgrNoUsar") Then Return True
        Next
        MessageBox.Show(LANG.GetTextoLang("sMsgSelectCampos"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return False
    End Function

    ''' <summary>
    ''' Returns the SQL type name, such as nvarchar or int, that obtenerValorSQL switches on.
    ''' </summary>
    Private Function obtenerTipo(ByVal tabla As String, ByVal columna As String) As String
        Dim sSQL As String = "SELECT DATA_TYPE"
        sSQL = sSQL & " FROM INFORMATION_SCHEMA.COLUMNS"
        sSQL = sSQL & " WHERE table_name = '" & tabla.Replace("'", "''") & "' AND COLUMN_NAME = '" & columna.Replace("'", "''") & "'"
        Return myADO.getSQL(sSQL).Rows(0)(0)
    End Function

    Public Function existeNombreConfig(ByVal tabla As String, ByVal nombre As String) As Boolean
        Dim sSQL As String = "SELECT *"
        sSQL = sSQL & " FROM TB_IMPORT"
        sSQL = sSQL & " WHERE sTable = '" & tabla.Replace("'", "''") & "' AND sImportName = '" & nombre.Replace("'", "''") & "'"
        Return (myADO.getSQL(sSQL).Rows.Count > 0)
    End Function


    ''' <summary>
    ''' Quotes are doubled before any formatting. A blank value for datetime or smalldatetime
    ''' becomes NULL. Valid dates are rewritten as yyyyMMdd HH:mm:ss, and invalid date text is sent
    ''' quoted as it is.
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
                If IsDate(dato) Then dato = Format(CDate(dato), "yyyyMMdd HH:mm:ss")
                Return "'" & dato & "'"
            Case "smalldatetime"
                If IsDate(dato) Then dato = Format(CDate(dato), "yyyyMMdd HH:mm:ss")
                Return "'" & dato & "'"
            Case "timestamp"
                Return "'" & dato & "'"
            ' Other types are emitted bare only when the text also parses as an invariant-culture
            ' number. " 42 " becomes 42, while "1,5" fails the invariant parse, because thousands
            ' separators are not allowed, and is sent as '1,5'.
            Case Else
                Dim numero As Decimal
                If IsNumeric(dato) AndAlso Decimal.TryParse(dato, NumberStyles.Float, CultureInfo.InvariantCulture, numero) Then Return dato.Trim()
                Return "'" & dato & "'"
        End Select
    End Function

    ''' <summary>
    ''' Opens the import help page through the system's default handler.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        AbrirConSistema("http://www.ayuda-reservas.example//AyudaImportacion.aspx")
    End Sub
End Class
