Imports System.Data.SqlClient
Imports System.Globalization

''' <summary>
''' Links the ctlIng boxes of a form (or of one container in it) to a record: shows it, and writes it back
''' as parameterised INSERT, UPDATE and DELETE over ConfigBD.StringConexionBD. A failure returns False
''' and leaves its message in myADO.sMsgError.
''' </summary>
Friend Module BDInterfazLink

    ''' <summary>
    ''' Edicion and Editar share the value 1, and Insercion and Nuevo share 2, so either name of a
    ''' pair compares equal to the other.
    ''' </summary>
    Public Enum Modo
        Consulta = 0
        Edicion = 1
        Editar = 1
        Insercion = 2
        Nuevo = 2
    End Enum

    ''' <summary>
    ''' Chosen by ObtenerTipoPK, this decides whether a key value reaches SQL as the raw string or
    ''' goes through Numero with the invariant culture.
    ''' </summary>
    Public Enum tipoPK
        varchar
        numerico
    End Enum

    ''' <summary>
    ''' Walks every control at any depth. Each control whose Name is in dicc gets the EN text when
    ''' LangApp is "EN", the CAT text when it is "CAT", and the ES text otherwise. Input controls
    ''' keep their contents, but their children are still visited. Pass Nothing as container to
    ''' start from the form.
    ''' </summary>
    Public Sub CargarTextoControles(ByVal form As Form, ByVal dicc As Dictionary(Of String, LANG.tLANG), ByVal container As Control)
        For Each c As Control In If(container, form).Controls
            If dicc.ContainsKey(c.Name) AndAlso Not (TypeOf c Is TextBoxBase OrElse TypeOf c Is ListControl OrElse TypeOf c Is UpDownBase OrElse TypeOf c Is DateTimePicker) Then
                Dim t As LANG.tLANG = dicc(c.Name)
                c.Text = If(LANG.LangApp = "EN", t.EN, If(LANG.LangApp = "CAT", t.CAT, t.ES))
            End If
            CargarTextoControles(form, dicc, c)
        Next
    End Sub

    ''' <summary>
    ''' Only the first row is shown, and boxes whose BDCampo is not a column keep what they had.
    ''' Each shown box stores the loaded value in BDValue, which Modificado uses later as its
    ''' baseline.
    ''' </summary>
    Public Sub ShowRegistroBD(ByVal form As Form, ByVal dt As DataTable, ByVal container As Control)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return
        For Each c As Object In ControlesBD(form, container)
            If Not dt.Columns.Contains(c.BDCampo) Then Continue For
            Dim v As Object = dt.Rows(0)(c.BDCampo)
            If TypeOf c Is ctlIng.chkBD Then
                ' A DBNull field shows as unchecked, and BDValue takes False.
                c.Checked = Not IsDBNull(v) AndAlso CBool(v)
                c.BDValue = c.Checked
            ElseIf TypeOf c Is ctlIng.cmbBD Then
                ' A null field leaves SelectedValue as it was, while BDValue takes DBNull.
                If Not IsDBNull(v) Then c.SelectedValue = v
                c.BDValue = v
            Else
                c.Text = If(IsDBNull(v), "", v.ToString())
                c.BDValue = c.Text
                ' This is cleared after the Text assignment so that the loaded value itself never
                ' counts as a user change.
                c.BDValorModificado = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Text boxes become ReadOnly, combo boxes and check boxes are disabled instead, and other
    ''' controls are left alone; the recursion still reaches their children.
    ''' </summary>
    Public Sub ControlesReadOnly(ByVal form As Form, ByVal soloLectura As Boolean, ByVal container As Control)
        For Each c As Control In If(container, form).Controls
            If TypeOf c Is TextBoxBase Then
                DirectCast(c, TextBoxBase).ReadOnly = soloLectura
            ElseIf TypeOf c Is ComboBox OrElse TypeOf c Is CheckBox Then
                c.Enabled = Not soloLectura
            End If
            ControlesReadOnly(form, soloLectura, c)
        Next
    End Sub

    ''' <summary>The type of the box bound to the form's clavePK (compared without case); varchar when none is.</summary>
    Public Function ObtenerTipoPK(ByVal form As Form, ByVal container As Control) As tipoPK
        ' CType throws InvalidCastException when the form does not derive from frmLinkTableBase.
        Dim clave As String = CType(form, frmLinkTableBase).clavePK
        For Each c As Object In ControlesBD(form, container)
            If String.Equals(c.BDCampo, clave, StringComparison.OrdinalIgnoreCase) Then
                ' The first box bound to the key decides. Any BDTipo other than tBTexto counts as
                ' numeric.
                Return If(c.BDTipo = ctlIng.All.tBDTipo.tBTexto, tipoPK.varchar, tipoPK.numerico)
            End If
        Next
        Return tipoPK.varchar
    End Function

    Public Function ControlesModificados(ByVal form As Form, ByVal container As Control) As Boolean
        ' Any stops at the first modified box.
        Return ControlesBD(form, container).Any(AddressOf Modificado)
    End Function

    Public Function InsertarRegistro(ByVal form As Form, ByVal tabla As String, ByVal container As Control) As Boolean
        Dim cmd As New SqlCommand, cols As New List(Of String), vals As New List(Of String)
        For Each c As Object In ControlesBD(form, container)
            If TypeOf c Is ctlIng.tbBD AndAlso c.BDAutonumeric Then Continue For
            cols.Add("[" & c.BDCampo & "]")
            vals.Add(Param(cmd, Valor(c)))
        Next
        cmd.CommandText = "INSERT INTO " & tabla & " (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", vals) & ")"
        Return Ejecutar(cmd)
    End Function

    ''' <summary>Writes only the modified boxes, to the row whose clavePK is the form's valorPK.</summary>
    Public Function ActualizarRegistroPorPK(ByVal form As Form, ByVal tabla As String, ByVal container As Control) As Boolean
        Dim f As frmLinkTableBase = CType(form, frmLinkTableBase)
        Dim cmd As New SqlCommand, sets As New List(Of String)
        For Each c As Object In ControlesBD(form, container)
            If Modificado(c) AndAlso Not (TypeOf c Is ctlIng.tbBD AndAlso c.BDAutonumeric) Then
                sets.Add("[" & c.BDCampo & "] = " & Param(cmd, Valor(c)))
            End If
        Next
        ' With nothing modified, this returns True without opening a connection.
        If sets.Count = 0 Then Return True
        ' The key parameter is added after the SET parameters, so with two modified boxes it is
        ' @p2. valorPK is converted according to the type of the key box.
        cmd.CommandText = "UPDATE " & tabla & " SET " & String.Join(", ", sets) & " WHERE [" & f.clavePK & "] = " & Param(cmd, ValorPK(form, container, f.valorPK))
        Return Ejecutar(cmd)
    End Function

    ''' <summary>Needs only the form's clavePK and its boxes, so a form that was never shown will do.</summary>
    Public Function BorrarRegistroPorPK(ByVal form As Form, ByVal tabla As String, ByVal valPK As String, ByVal container As Control) As Boolean
        Dim cmd As New SqlCommand
        ' The key value comes from valPK instead of from the form, but its type is still taken
        ' from the form's boxes.
        cmd.CommandText = "DELETE FROM " & tabla & " WHERE [" & CType(form, frmLinkTableBase).clavePK & "] = " & Param(cmd, ValorPK(form, container, valPK))
        Return Ejecutar(cmd)
    End Function

    ' The bound ctlIng boxes (BDCampo set) inside the container, or the whole form, at any depth.
    Private Function ControlesBD(ByVal form As Form, ByVal container As Control, Optional ByVal lista As List(Of Control) = Nothing) As List(Of Control)
        ' One list is passed down the recursion, so every level appends to it. The resulting
        ' control-tree order fixes the parameter order in InsertarRegistro.
        If lista Is Nothing Then lista = New List(Of Control)
        For Each c As Control In If(container, form).Controls
            ' BDCampo is read late-bound through CObj. A box with an empty BDCampo is not
            ' collected, but its children are still searched.
            If (TypeOf c Is ctlIng.tbBD OrElse TypeOf c Is ctlIng.cmbBD OrElse TypeOf c Is ctlIng.chkBD) AndAlso CObj(c).BDCampo <> "" Then lista.Add(c)
            ControlesBD(form, c, lista)
        Next
        Return lista
    End Function

    ' A text box counts any change of Text since it was shown; a combo or check box compares with BDValue.
    Private Function Modificado(ByVal c As Control) As Boolean
        If TypeOf c Is ctlIng.tbBD Then Return DirectCast(c, ctlIng.tbBD).BDValorModificado
        ' Values are compared as strings. A combo loaded with 5 and still showing 5 gives "5"
        ' against "5", so it is unmodified. A Nothing selection becomes DBNull, and
        ' Convert.ToString gives "" for both sides.
        Return Convert.ToString(Valor(c)) <> Convert.ToString(CObj(c).BDValue)
    End Function

    ' Booleans as bits, numbers as numbers, dates as dates; "NULL", and empty with BDAllowNull or a
    ' non-text type, as DBNull. An empty box takes BDDefaultValue first.
    Private Function Valor(ByVal c As Control) As Object
        If TypeOf c Is ctlIng.chkBD Then Return DirectCast(c, ctlIng.chkBD).Checked
        If TypeOf c Is ctlIng.cmbBD Then Return If(DirectCast(c, ctlIng.cmbBD).SelectedValue, DBNull.Value)
        Dim tb As ctlIng.tbBD = DirectCast(c, ctlIng.tbBD)
        Dim s As String = tb.Text
        ' The default is applied before the null test, so an empty box that has a BDDefaultValue
        ' writes that default instead of NULL.
        If s = "" AndAlso tb.BDDefaultValue <> "" Then s = tb.BDDefaultValue
        Dim esTexto As Boolean = tb.BDTipo = ctlIng.All.tBDTipo.tBTexto
        ' The literal text "NULL" always writes DBNull. An empty numeric box writes DBNull, and an
        ' empty text box without BDAllowNull writes "".
        If s = "NULL" OrElse (s = "" AndAlso (tb.BDAllowNull OrElse Not esTexto)) Then Return DBNull.Value
        If esTexto Then Return s
        ' Non-key values are parsed with the user's current culture; key values use the invariant
        ' culture in ValorPK.
        Return Numero(s, CultureInfo.CurrentCulture)
    End Function

    Private Function ValorPK(ByVal form As Form, ByVal container As Control, ByVal v As String) As Object
        If ObtenerTipoPK(form, container) = tipoPK.varchar Then Return v
        Return Numero(v, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The first successful parse wins: Long, then Decimal, then Date; if none succeeds, the text
    ''' comes back unchanged. "42" gives Long 42. "3,5" under es-ES fails the integer parse and
    ''' becomes Decimal 3.5.
    ''' </summary>
    Private Function Numero(ByVal s As String, ByVal ci As CultureInfo) As Object
        Dim l As Long, d As Decimal, f As Date
        If Long.TryParse(s, NumberStyles.Integer, ci, l) Then Return l
        If Decimal.TryParse(s, NumberStyles.Number, ci, d) Then Return d
        If Date.TryParse(s, ci, DateTimeStyles.None, f) Then Return f
        Return s
    End Function

    Private Function Param(ByVal cmd As SqlCommand, ByVal v As Object) As String
        ' The name comes from the current parameter count, so each call takes the next index. This
        ' keeps names unique only if every parameter is added through this function.
        Dim nombre As String = "@p" & cmd.Parameters.Count
        ' AddWithValue infers the SQL type from the .NET type of v: Long, Decimal, Date, String,
        ' Boolean or DBNull.
        cmd.Parameters.AddWithValue(nombre, v)
        Return nombre
    End Function

    Private Function Ejecutar(ByVal cmd As SqlCommand) As Boolean
        Try
            ' Each command gets its own connection, and Using closes it on both success and
            ' exception.
            Using cn As New SqlConnection(ConfigBD.StringConexionBD)
                cn.Open()
                cmd.Connection = cn
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            ' Any exception, including one from Open, ends as False. The caller has to read
            ' myADO.sMsgError for the reason.
            myADO.sMsgError = ex.Message
            Return False
        End Try
    End Function
End Module
