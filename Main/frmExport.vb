Imports System.IO.StringWriter
Imports System.IO.File

''' <summary>
''' Export dialog. The right list's order is both the SELECT column order and the CSV column order,
''' so the header line and every data line come out aligned.
''' </summary>
Public Class frmExport

    ' *************************************************************************************************
    ' ATRIBUTOS
    '

    Private _TABLA As String

#Region "Propiedades "
    ''' <summary>
    ''' Only read when building the form title in Load.
    ''' </summary>
    Private _seccion As String
#End Region

    ' *************************************************************************************************
    ' OPERACIONES


    Public Sub New(ByVal tabla As String, ByVal seccion As String)
        'Inicializa el componente
        InitializeComponent()

        ' Runs after InitializeComponent and before Load, which reads _TABLA and _seccion.
        Call Ini(tabla, seccion)

    End Sub

    ' ----------------------------------------------
    '
    ' Ini
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Inicializamos valores iniciales del formulario (caso de existir)
    ''' </summary>
    ''' <param name="tabla">Tabla de la que estamos importando</param>
    ''' <remarks></remarks>
    Private Sub Ini(ByVal tabla As String, ByVal seccion As String)
        ' _TABLA drives the column query, the export SELECT and the default file name.
        Me._TABLA = tabla
        ' _seccion is only used in the window title.
        Me._seccion = seccion
    End Sub

    ' ----------------------------------------------
    '
    '  frmExport_Load
    '
    ' ----------------------------------------------

    ''' <summary>Hace las inicialiaciones del formulario en funcione del psot</summary>
    ''' <remarks></remarks>
    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Textos del formularios
        Me.Text = LANG.GetTextoLang("titExportar") + " " + _seccion
        lbLbxIzquierda.Text = LANG.GetTextoLang("lbLbxIzquierda")
        lbLbxDerecha.Text = LANG.GetTextoLang("lbLbxDerecha")
        lbCarpeta.Text = LANG.GetTextoLang("lbCarpeta")
        lbNombre.Text = LANG.GetTextoLang("lbNombre")
        lbSeparador.Text = LANG.GetTextoLang("lbSeparador")

        ' Inicialiaciones que cambia en función del post
        Me.tbDirectorio.Text = Aplicacion.CarpetaEjecutable

        ' Default name is the table, an underscore, today's date as yyyy-MM-dd and .csv. Example:
        ' table T gives T_yyyy-MM-dd.csv with today's date filled in.
        Me.tbNombre.Text = _TABLA & "_" & Format(Now, "yyyy-MM-dd") & ".csv"

        ' Inicializaciones del origen de datos.
        Me.tbSeparador.Text = ";"

        ' ListBox mostrando los campos de la consulta e inicializamos la lisbox derecha
        cargarListBox()

        ' Actualizamos el estado de los botones
        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  CargarListBox
    '
    ' ----------------------------------------------

    ''' <summary>Leemos las columnas que contine la tabla que se quiere importar</summary>
    ''' <remarks></remarks>
    Private Sub cargarListBox()
        Dim ColumnasListBox As DataTable

        ColumnasListBox = Me.cargarColumnasTabla(_TABLA)

        For Each fila As DataRow In ColumnasListBox.Rows
            ' The left list starts with the columns in the order the query returns them. The right
            ' list starts empty.
            Me.lbxIzquierda.Items.Add(fila("COLUMN_NAME"))
        Next

    End Sub
    ' ----------------------------------------------
    '
    '  actualizoBotones
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Actualizamos el estado enable = false de los botones en funcion de las listbox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub actualizarBotones()
        ' Por defecto están todos activados
        Me.btMoverDerecha.Enabled = True
        ' Everything is enabled first and the checks below only disable. Adding an enabling rule
        ' below would need this order changed.
        Me.btMoverTodosDerecha.Enabled = True
        Me.btMoverTodosIzquierda.Enabled = True
        Me.btMoverIzquierda.Enabled = True
        Me.btMoverArriba.Enabled = True
        Me.btMoverAbajo.Enabled = True

        ' Pasos para la derecha
        ' No se ha seleccionado items - solamente dejamos hacia la izquierda
        If lbxIzquierda.SelectedIndex = -1 Then Me.btMoverDerecha.Enabled = False
        ' No hay objetos en la lista - no se puede mover hacia la derecha
        If lbxIzquierda.Items.Count = 0 Then Me.btMoverTodosDerecha.Enabled = False

        ' Pasos para la izquierda
        If lbxDerecha.Items.Count = 0 Then Me.btMoverTodosIzquierda.Enabled = False

        ' Si no hay fila seleccionadas salimos
        Select Case lbxDerecha.SelectedIndex
            ' Select Case runs only the first matching branch. With a single item selected at
            ' index 0, Case 0 wins and Abajo stays enabled. btMoverAbajo_Click's own bound check
            ' turns that press into a no-op.
            Case -1
                Me.btMoverIzquierda.Enabled = False
                Me.btMoverArriba.Enabled = False
                Me.btMoverAbajo.Enabled = False

            Case 0
                Me.btMoverArriba.Enabled = False

                ' Si la última fila best seleccionado no puede bajar
            Case lbxDerecha.Items.Count - 1
                Me.btMoverAbajo.Enabled = False
        End Select

    End Sub

#Region "Botones"

    ' ----------------------------------------------
    '
    '  btMoverTodosDerecha_Click
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Movemos el conjunto de elementos de la lisbox izquierda hacia la derecha
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btMoverTodosDerecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMoverTodosDerecha.Click

        ' Always taking item 0 while removing it keeps the original order. Example: A, B, C on the
        ' left arrive as A, B, C after the existing right-side items.
        While lbxIzquierda.Items.Count <> 0
            Me.lbxDerecha.Items.Add(lbxIzquierda.Items(0))
            Me.lbxIzquierda.Items.RemoveAt(0)
        End While

        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  btMoverTodosIzquierda_Click
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Movemos el conjunto de elementos de la lisbox derecha hacia la izquierda
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btMoverTodosIzquierda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMoverTodosIzquierda.Click

        ' Items are appended to the end of the left list, so it does not go back to the order the
        ' column query returned.
        While lbxDerecha.Items.Count <> 0
            Me.lbxIzquierda.Items.Add(lbxDerecha.Items(0))
            Me.lbxDerecha.Items.RemoveAt(0)
        End While

        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  btMoverDerecha_Click
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Movemos el elemento seleccionado de la lisbox izquierda hacia la derecha
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btMoverDerecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMoverDerecha.Click

        Dim fila As Integer

        fila = Me.lbxIzquierda.SelectedIndex
        If fila <> -1 Then                                      ' Si ha alguna fila seleccionada
            ' The item is added before RemoveAt because it is read by index. Removing first would
            ' shift the list and copy the wrong item. New columns always go to the end of the
            ' export order.
            Me.lbxDerecha.Items.Add(Me.lbxIzquierda.Items(fila))  ' Grabamos la lista.
            Me.lbxIzquierda.Items.RemoveAt(fila)
        End If

        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  btMoverIzquierda_Click
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Movemos el elemento seleccionado de la lisbox derecha hacia la izquierda
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btMoverIzquierda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMoverIzquierda.Click

        Dim fila As Integer

        fila = Me.lbxDerecha.SelectedIndex
        If fila <> -1 Then                                      ' Si ha alguna fila seleccionada
            Me.lbxIzquierda.Items.Add(Me.lbxDerecha.Items(fila))  ' Grabamos la lista.
            Me.lbxDerecha.Items.RemoveAt(fila)
        End If

        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  lbxIzquierda_MouseClick
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Actualizamos el estado de los botones
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lbxIzquierda_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxIzquierda.MouseClick

        ' Button state is recomputed on mouse clicks and after every move handler.
        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  lbxDerecha_MouseClick
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Actualizamos el estado de los botones
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lbxDerecha_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxDerecha.MouseClick

        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  lbxIzquierda_MouseDoubleClick
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Movemos elemento de la izquierda hacia la derecha
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lbxIzquierda_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxIzquierda.MouseDoubleClick

        Dim fila As Integer

        fila = Me.lbxIzquierda.SelectedIndex
        ' Same move as btMoverDerecha_Click. A double click on empty space leaves SelectedIndex
        ' unchanged, so the current selection, if any, is moved.
        If fila <> -1 Then                                      ' Si ha alguna fila seleccionada
            Me.lbxDerecha.Items.Add(Me.lbxIzquierda.Items(fila))  ' Grabamos la lista.
            Me.lbxIzquierda.Items.RemoveAt(fila)
        End If

        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  lbxDerecha_MouseDoubleClick
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Movemos elemento de la derecha hacia la izquierda
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lbxDerecha_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxDerecha.MouseDoubleClick

        Dim fila As Integer

        fila = Me.lbxDerecha.SelectedIndex
        If fila <> -1 Then                                      ' Si ha alguna fila seleccionada
            Me.lbxIzquierda.Items.Add(Me.lbxDerecha.Items(fila))  ' Grabamos la lista.
            Me.lbxDerecha.Items.RemoveAt(fila)
        End If

        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  btMoverArriba_Click
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Movemos la fila seleccionada de la tabla hacia arriba
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btMoverArriba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMoverArriba.Click

        Dim fila As Integer
        Dim salvar As String

        fila = Me.lbxDerecha.SelectedIndex
        ' fila > 0 excludes both no selection (-1) and the top item, which has nothing above it to
        ' swap with.
        If fila > 0 Then                                      ' Si ha alguna fila seleccionada
            ' Items hold the values read from COLUMN_NAME and are converted to String here. The
            ' two assignments below swap the neighbours.
            salvar = Me.lbxDerecha.Items(fila)                    ' Salvo la fila

            Me.lbxDerecha.Items(fila) = Me.lbxDerecha.Items(fila - 1)
            Me.lbxDerecha.Items(fila - 1) = salvar

            ' The selection follows the moved item so repeated clicks keep moving the same column.
            ' actualizarBotones then reads this new index.
            Me.lbxDerecha.SelectedIndex = fila - 1              ' Como está el foco en la fila
        End If

        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  btMoverAbajo_Click
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Movemos la fila seleccionada de la tabla hacia abajo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btMoverAbajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMoverAbajo.Click

        Dim fila As Integer
        Dim salvar As String

        fila = Me.lbxDerecha.SelectedIndex
        ' Requires a selection that is not the last item, so fila + 1 is always a valid index.
        If fila <> -1 And fila < (Me.lbxDerecha.Items.Count - 1) Then     ' Si ha alguna fila seleccionada
            salvar = Me.lbxDerecha.Items(fila)                  ' Salvo la fila

            Me.lbxDerecha.Items(fila) = Me.lbxDerecha.Items(fila + 1)
            Me.lbxDerecha.Items(fila + 1) = salvar

            Me.lbxDerecha.SelectedIndex = fila + 1              ' Como está el foco en la fila
        End If

        Call actualizarBotones()

    End Sub

    ' ----------------------------------------------
    '
    '  btExaminarDirectorio_Click
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Obtenemos el directorio donde guardar los datos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btExaminarDirectorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExaminarDirectorio.Click

        Dim dialFolder As New FolderBrowserDialog

        ' Preparamos el diálogo
        dialFolder.RootFolder = Environment.SpecialFolder.Desktop
        dialFolder.SelectedPath = Me.tbDirectorio.Text
        ' tbDirectorio is read-only, so it only changes in Load and here. An empty value falls
        ' back to the executable folder as the dialog's start path.
        If Me.tbDirectorio.Text = "" Then dialFolder.SelectedPath = Aplicacion.CarpetaEjecutable
        dialFolder.Description = LANG.GetTextoLang("sMsgSelectDirExport")

        ' Lanzamos el diálogo y miramos a ver si el usuario ha pulsado OK
        If dialFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Obtenemos el directorio seleccionado
            Me.tbDirectorio.Text = dialFolder.SelectedPath
        End If

    End Sub
#End Region

    ' ----------------------------------------------
    '
    '  convertirCSV
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Convertimos el elemento al formato CSV
    ''' </summary>
    ''' <param name="separador">Separador del archivo</param>
    ''' <param name="elemento">Dato que hay que convertir</param>
    ''' <returns>Valor del dato convertido</returns>
    ''' <remarks></remarks>
    Private Function convertirCSV(ByVal separador As String, ByVal elemento As String) As String

        Dim necesitaComillas As Boolean
        Dim textoFinal As String = String.Empty
        Dim caracter As Char = ChrW(0)

        '''''''''''''''''''''''''''''''''''''''
        ' Valores para la ejecución del bucle '
        '''''''''''''''''''''''''''''''''''''''
        ' Miramos si necesita comillas
        necesitaComillas = False          ' Miramos á valores especiales

        '''''''''''''''''''''''''''''''''''
        ' Proceso de conversión de texto  '
        '''''''''''''''''''''''''''''''''''

        necesitaComillas = False      ' Si es una cadena de texto, por defecto la ponemos entre comillas

        ' Caracteres especiales
        If (elemento.IndexOf(separador) <> -1) Then     ' Miramos si hay el token dentro de la cadena
            ' The separator is exactly one character by the time this runs, because validaForm
            ' rejects any other length.
            necesitaComillas = True
        End If
        ' Each double quote is doubled and the value is then forced into quotes. Example: 5" disk
        ' becomes 5"" disk, then "5"" disk".
        If (elemento.IndexOf(""""c) <> -1) Then         ' Caracter: "
            ' Miramos el caso del " que lo tenemos que poner dobla
            ' Esto Lo hacemos porque la clase StringReader no
            ' trata los doblas dobles
            For Each caracter In elemento
                textoFinal &= caracter

                If caracter = """"c Then ' a nivel de len tiene que mirarse doble
                    textoFinal &= """"
                End If
            Next

            ' El texto final es el nuevo
            elemento = textoFinal

            necesitaComillas = True
        End If

        caracter = ControlChars.Lf
        If (elemento.IndexOf(caracter) <> -1) Then        ' Caracter: LF
            necesitaComillas = True
        End If
        caracter = ControlChars.Cr
        If (elemento.IndexOf(caracter) <> -1) Then        ' Caracter: CR
            necesitaComillas = True
        End If
        ' A plain space also forces quoting, so any multi-word text is written between quotes.
        If (elemento.IndexOf(" "c) <> -1) Then        ' Caracter: espacio
            necesitaComillas = True
        End If

        ' necesita comillas
        If necesitaComillas Then
            elemento = """" & elemento & """"
        End If

        ' A value with no separator, quote, CR, LF or space comes back unchanged. An empty string
        ' stays empty.
        Return elemento
    End Function

    ' ----------------------------------------------
    '
    '  validaForm
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Validamos si el formulario dispone de todos los datos que necesitamos para
    ''' hacer la acción
    ''' </summary>
    ''' <returns>False si hay error de Validación, true si todo está correcto</returns>
    Private Function validaForm() As Boolean
        ' Checks run in order and stop at the first failure, so the user sees one message at a
        ' time.
        Dim sTextoMsg As String

        ' Campos obligatorios
        ' Se debe de introducir alguna tabla de la que obtener los datos
        If Me.lbxDerecha.Items.Count = 0 Then
            sTextoMsg = LANG.GetTextoLang("sMsgSelectCampos")
            MessageBox.Show(sTextoMsg, Aplicacion.APPName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Se debe de seleccionar un directorio donde exportar los datos
        If Me.tbDirectorio.Text = "" Then
            sTextoMsg = LANG.GetTextoLang("sMsgSelectDirExport")
            MessageBox.Show(sTextoMsg, Aplicacion.APPName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If Me.tbNombre.Text = "" Then
            sTextoMsg = LANG.GetTextoLang("sMsgCampoNombreOblig")
            MessageBox.Show(sTextoMsg, Aplicacion.APPName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' Separador y field delimitador
        If Me.tbSeparador.Text = "" Then
            sTextoMsg = LANG.GetTextoLang("sMsgSelectSeparador")
            MessageBox.Show(sTextoMsg, Aplicacion.APPName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' The separator must be exactly one character, and convertirCSV relies on that. Empty
        ' input is caught by the check above with its own message.
        If Me.tbSeparador.Text.Length <> 1 Then
            sTextoMsg = LANG.GetTextoLang("sMsgSelectSeparadorLong")
            MessageBox.Show(sTextoMsg, Aplicacion.APPName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' Todo OK
        Return True

    End Function

    ' ----------------------------------------------
    '
    '  CargarColumnasTabla
    '
    ' ----------------------------------------------

    ''' <summary>Leemos las columnas que contines una tabla</summary>
    ''' <remarks></remarks>
    Private Function cargarColumnasTabla(ByVal tabla As String) As DataTable
        Dim sSQL As String

        '''''''''''''''''''''''''''''
        ' Componemos el sentencia '
        '''''''''''''''''''''''''''''
        sSQL = "SELECT COLUMN_NAME"
        sSQL &= " FROM INFORMATION_SCHEMA.COLUMNS"
        ' Single quotes are doubled so the name stays inside the string literal. Example: O'X
        ' becomes 'O''X'.
        sSQL &= " WHERE table_name = '" & Microsoft.VisualBasic.Strings.Replace(tabla, "'", "''") & "'"

        ' Retornamos la tabla
        Return myADO.getSQL(sSQL)

    End Function

    ' ----------------------------------------------
    '
    '  CargarTablaExport
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Montamos la consulta de selección de TABLA
    ''' </summary>
    ''' <param name="tabla">Identificador de la tabla</param>
    ''' <returns>Tabla con los datos</returns>
    ''' <remarks></remarks>
    Private Function cargarTablaExport(ByVal tabla As String) As DataTable
        Dim sSQL As String
        Dim i As Integer

        '''''''''''''''''''''''''''''
        ' Componemos el sentencia '
        '''''''''''''''''''''''''''''
        sSQL = "SELECT " & Me.lbxDerecha.Items(0)
        ' Example: items A, B, C give SELECT A, B, C FROM tabla.
        For i = 1 To Me.lbxDerecha.Items.Count - 1
            sSQL &= ", " & Me.lbxDerecha.Items(i)
        Next
        sSQL &= " FROM " & tabla

        ' Retornamos la tabla
        Return myADO.getSQL(sSQL)

    End Function

    ' ----------------------------------------------
    '
    '  btExportar_Click
    '
    ' ----------------------------------------------

    ''' <summary>
    ''' Exportamos los datos a CSV
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportar.Click

        '''''''''''''''''''''
        ' Declaración var '
        '''''''''''''''''''''
        Dim TablaDatos As DataTable
        Dim sRutaArchivo As String = ""
        Dim TextoLinea As String = ""
        Dim sTextoMsg As String
        Dim campo As String
        Dim fila As DataRow
        Dim columna As DataColumn

        ' Validamos el formulario
        If Not (Me.validaForm) Then Exit Sub

        '''''''''''''''''''''
        ' Inicializaciones '
        '''''''''''''''''''''
        Me.AllowEvents(False)
        ' The wait cursor stays until the end of this handler, after the success message is
        ' closed.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Try
            ' Nombramos y creamos el directorio y nombre del archivo a crear
            sRutaArchivo = checkFinalSlash(Me.tbDirectorio.Text) & Me.tbNombre.Text

            '''''''''''''''''''''''''''''''''''''''
            ' Cargamos los datos a exportar '
            '''''''''''''''''''''''''''''''''''''''
            TablaDatos = Me.cargarTablaExport(_TABLA)

            ' Si existe antes de continuar tenemos que borrar el archivo
            If System.IO.File.Exists(sRutaArchivo) Then
                ' Si el archivo ya existe lo borramos
                System.IO.File.Delete(sRutaArchivo)
            End If

            '''''''''''''''''''''''''''''''''''''''
            ' Guardamos el archivo '
            '''''''''''''''''''''''''''''''''''''''
            ' Creamos el archivo
            Using Writer As New System.IO.StreamWriter(sRutaArchivo)

                '''''''''''''''''''''''''''''
                ' Guardamos la cabecera   '
                '''''''''''''''''''''''''''''
                ' Cada columna esté deparada por el carácter separador y encerrada con el token
                TextoLinea = ""
                ' Header texts are the translations of the column names, in right-list order. They go
                ' through convertirCSV like data, so a translated label with a space or separator is
                ' quoted.
                For Each campo In lbxDerecha.Items
                    If TextoLinea = "" Then
                        ' No ponemos el separador a la primera linea
                        TextoLinea = _
                           Me.convertirCSV(tbSeparador.Text, LANG.GetTextoLang(campo))
                    Else
                        ' No ponemos el separador a la primera linea
                        TextoLinea &= tbSeparador.Text & _
                           Me.convertirCSV(tbSeparador.Text, LANG.GetTextoLang(campo))
                    End If

                Next

                ' Grabamos el texto
                Writer.WriteLine(TextoLinea)

                '''''''''''''''''''''''''''''
                ' Guardamos los datos     '
                '''''''''''''''''''''''''''''
                For Each fila In TablaDatos.Rows
                    ' Reset for every row so each line starts without a leading separator.
                    TextoLinea = ""

                    ' Incluimos los datos
                    For Each columna In TablaDatos.Columns
                        If columna.Ordinal = 0 Then
                            ' La primera columna no lleva carácter separador
                            TextoLinea = Me.convertirCSV(tbSeparador.Text, NZ(fila.Item(columna.ColumnName)))
                        Else
                            ' Values are read by column name in TablaDatos column order, which follows
                            ' the SELECT list built from lbxDerecha.
                            TextoLinea &= tbSeparador.Text & Me.convertirCSV(tbSeparador.Text, NZ(fila.Item(columna.ColumnName)))
                        End If
                    Next

                    ' Grabamos el texto
                    Writer.WriteLine(TextoLinea)
                Next
            End Using

            '''''''''''''''
            ' Finalización '
            '''''''''''''''
            ' Notificamos la finalización del proceso
            sTextoMsg = LANG.GetTextoLang("sMsgExportOK")
            ' The success message is shown before events and the cursor are restored.
            MessageBox.Show(sTextoMsg, Aplicacion.APPName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error:" & ex.Message, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Pairs with AllowEvents(False) and the wait cursor set before the file was written.
            Me.AllowEvents(True)
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
        End Try

    End Sub

    Private Sub AllowEvents(ByVal bPermitir As Boolean)
        Me.Enabled = bPermitir
    End Sub
End Class
