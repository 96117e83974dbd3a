Imports System.Data.SqlClient
Imports Main.tools

Public Class myADO

    Enum tBDTipo
        Texto
        Numérico
        Fecha
        Booleano
    End Enum

    Structure tBD
        Dim tipo As tBDTipo
        Dim value As String
    End Structure

    Public Shared bConexionPermanente As Boolean
    Private Shared sqlConex As SqlConnection
    Public Shared sMsgErrorConex As String
    Public Shared sMsgError As String

    Public Shared Function AbrirConexion() As Boolean
        Try
            sqlConex = New SqlConnection(ConfigBD.StringConexionBD)
            sqlConex.Open()
            sMsgErrorConex = ""
            AbrirConexion = True

        Catch ex As Exception
            sMsgErrorConex = ex.Message
            AbrirConexion = False
        End Try
    End Function

    Public Shared Function CerrarConexion() As Boolean
        Try
            sqlConex.Close()
            CerrarConexion = True

        Catch
            CerrarConexion = False
        End Try
    End Function

    '-------------------------------------------
    ' Take an existing table in the database
    ' and loads it into a DataTable
    '-------------------------------------------
    Public Shared Function getTable(sTabla As String, _
                                    Optional sFiltro As String = "") _
                                    As DataTable

        Dim adap As New SqlDataAdapter()              'Data adapter
        Dim ds As DataSet                             'ADO.NET Data set
        Dim dt As DataTable                           'ADO.NET Data Table
        Dim strSQL As String                          'Query string

        If bConexionPermanente = False Then AbrirConexion()

        strSQL = "SELECT * FROM " & sTabla
        If sFiltro <> "" Then strSQL = strSQL & " WHERE " & sFiltro

        adap.SelectCommand = New SqlCommand(strSQL)
        adap.SelectCommand.Connection = sqlConex
        ds = New DataSet()

        Try
            adap.Fill(ds, "TABLA")     'Bring the table to a DATASET
            dt = ds.Tables("TABLA")
        Finally
            If bConexionPermanente = False Then CerrarConexion()
        End Try
        Return dt
    End Function

    '--------------------------------------------------------
    ' Take a SQL query string and returns a DataTable
    '--------------------------------------------------------
    Public Shared Function getSQL(sSQL As String) As DataTable

        Dim adap As New SqlDataAdapter()              'Data adapter
        Dim ds As DataSet                             'ADO.NET Data set
        Dim dt As DataTable                           'ADO.NET Data Table

        If bConexionPermanente = False Then AbrirConexion()
        adap.SelectCommand = New SqlCommand(sSQL)
        adap.SelectCommand.Connection = sqlConex
        ds = New DataSet()

        'Bring the table to a DATASET
        Try
            adap.Fill(ds, "TABLA")
            dt = ds.Tables("TABLA")
        Finally
            If bConexionPermanente = False Then CerrarConexion()
        End Try
        Return dt
    End Function

    '----------------------------------------------------------------
    ' Run SQL command or query WITHOUT RETURNING A DATATABLE
    '----------------------------------------------------------------
    Public Shared Function RunSQL(sSQL As String) As Boolean

        Dim cmd As New SqlCommand()                   'ADO.NET Command

        Try
            If bConexionPermanente = False Then AbrirConexion()
            cmd = New SqlCommand(sSQL, sqlConex)
            cmd.ExecuteNonQuery()
            If bConexionPermanente = False Then CerrarConexion()
            RunSQL = True
        Catch ex As Exception
            sMsgError = ex.Message
            If bConexionPermanente = False Then CerrarConexion()
            Return False
        End Try

    End Function

    Public Shared Function ReturnDataTableStoreProcedure( _
        ByVal spname As String, _
        ByRef params As Hashtable) As DataTable

        'Define variables to return DataTable
        Dim cmd As New SqlCommand
        Dim adapter As SqlDataAdapter
        Dim ds As New DataSet

        If bConexionPermanente = False Then AbrirConexion()

        'Call StoredProcedure
        cmd = New SqlCommand(spname, sqlConex)
        cmd.CommandType = CommandType.StoredProcedure

        'Fill parameters to SP
        Dim param As DictionaryEntry
        For Each param In params
            cmd.Parameters.AddWithValue(CStr(param.Key), param.Value)
        Next

        'Returns DataTable
        adapter = New SqlDataAdapter(cmd)
        Try
            adapter.Fill(ds, "TABLA")
        Finally
            If bConexionPermanente = False Then CerrarConexion()
        End Try
        Return ds.Tables("TABLA")

    End Function

    Public Shared Function DCount(ByVal tabla As String) As String

        'Define variables to return Count
        Dim cmd As SqlCommand
        Dim sRet As String
        Dim sSQL As String

        Try
            If bConexionPermanente = False Then AbrirConexion()
            sSQL = "SELECT COUNT(*) FROM " & tabla
            cmd = New SqlCommand(sSQL, sqlConex)
            sRet = CStr(cmd.ExecuteScalar)
            If bConexionPermanente = False Then CerrarConexion()
            Return sRet
        Catch ex As Exception
            sMsgError = ex.Message
            If bConexionPermanente = False Then CerrarConexion()
            Return CStr(-1)
        End Try
    End Function

    Public Shared Function DMax(ByVal campo As String, ByVal tabla As String)

        'Define variables to return Max
        Dim cmd As SqlCommand
        Dim resultado
        Dim sSQL As String

        Try
            If bConexionPermanente = False Then AbrirConexion()
            sSQL = "SELECT MAX(" & campo & ") FROM " & tabla
            cmd = New SqlCommand(sSQL, sqlConex)
            resultado = cmd.ExecuteScalar()
            If bConexionPermanente = False Then CerrarConexion()
            Return resultado
        Catch ex As Exception
            sMsgError = ex.Message
            If bConexionPermanente = False Then CerrarConexion()
            Return -1
        End Try
    End Function

    ' This procedure creates a DataAdapter for use with
    ' a DataGrid control, with its select and update
    ' commands.
    Public Shared Function VincularGrid( _
                          ByVal sSQLSelCmd As String, _
                          ByVal sSQLUpdtCmd As String, _
                          ByVal UpdateParam() As SqlParameter, _
                          ByVal sSQLInsertCmd As String, _
                          ByRef InsertParam() As SqlParameter, _
                          ByVal sSQLDeleteCmd As String, _
                          ByRef DeleteParam() As SqlParameter _
                          ) As SqlDataAdapter


        'create data adapter
        Dim sqlDA As SqlDataAdapter

        'Declare sql commands
        Dim sqlSelCmd As New SqlCommand
        Dim sqlUpdateCmd As New SqlCommand
        Dim sqlInsertCmd As New SqlCommand
        Dim sqlDeleteCmd As New SqlCommand

        If bConexionPermanente = False Then AbrirConexion()

        'Select command
        sqlSelCmd.Connection = sqlConex
        sqlSelCmd.CommandText = sSQLSelCmd

        'Update command
        sqlUpdateCmd.Connection = sqlConex
        sqlUpdateCmd.CommandText = sSQLUpdtCmd
        sqlUpdateCmd.Parameters.AddRange(UpdateParam)

        'Create a DataAdapter
        sqlDA = New SqlDataAdapter

        'Assign SQL select command to the data adapter
        sqlDA.SelectCommand = sqlSelCmd

        'Assign the SQL update command
        sqlDA.UpdateCommand = sqlUpdateCmd

        If bConexionPermanente = False Then CerrarConexion()
        Return sqlDA

    End Function

End Class

Friend Module tools
    '-------------------------------------------
    ' Returns the Windows user running the application
    '-------------------------------------------
    Public ReadOnly Property WindowsUser As String
        Get
            Dim winIdentity As System.Security.Principal.WindowsIdentity
            winIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
            Return winIdentity.Name
        End Get
    End Property

    Public Function CopiarArchivo(sPathOrigen As String, sPathDestino As String) As Boolean

        If My.Computer.FileSystem.FileExists(sPathOrigen) = False Then Return False

        Try
            My.Computer.FileSystem.CopyFile( _
                sPathOrigen, _
                sPathDestino, _
                True _
                )
            Return True
        Catch
            Return False
        End Try


    End Function
    '--------------------------------------------
    'Procedimiento NZ
    'Validar si existe o no valor null y que retorno envia
    '------------------------------------------
    Public Function NZ(ByVal value As Object)
        If TypeOf value Is DBNull Then value = ""
        If value Is Nothing Then value = ""
        Return value
    End Function
    ''' <summary>
    ''' Opens a URL or a folder with the desktop. Mono's shell execute does not reach xdg-open, so
    ''' on Unix it is called directly.
    ''' </summary>
    Public Sub AbrirConSistema(ByVal destino As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & destino.Replace("\", "/") & """")
        Else
            Process.Start(destino)
        End If
    End Sub
    ''' <summary>
    ''' F1 for a form whose HelpRequested opens the help, called from its ProcessCmdKey. Mono raises
    ''' HelpRequested on the focused control only and never hands it up to the form, so the form's
    ''' is raised here. True when it was, which keeps .NET from raising it again; a form that holds
    ''' the focus itself gets HelpRequested from the system.
    ''' </summary>
    Public Function AyudaConF1(ByVal f As Form, ByVal keyData As Keys, ByVal ayuda As Action(Of HelpEventArgs)) As Boolean
        If keyData <> Keys.F1 OrElse f.Focused Then Return False
        ayuda(New HelpEventArgs(Control.MousePosition))
        Return True
    End Function
    ''' <summary>
    ''' Text for a LIKE pattern of a RowFilter: the wildcards * and % and the brackets are put in
    ''' brackets so they match themselves, e.g. a*b becomes a[*]b.
    ''' </summary>
    Public Function literalLike(ByVal sTexto As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(sTexto, "[\[\]*%]", "[$0]")
    End Function
    Public Function checkFinalSlash(ByVal sRuta As String) As String
        If sRuta.EndsWith("\") Then Return sRuta
        Return sRuta & "\"
    End Function
    Public Function NZERO(ByVal value As Object, _
                         Optional valueIfNull As Integer = 0)

        If TypeOf value Is DBNull Then value = valueIfNull
        If value Is Nothing Then value = valueIfNull

        Return value
    End Function
    '--------------------------------------------
    'Function for replace not valid Char to String
    '------------------------------------------
    Public Function reemplazaCaracteresNoValidos(ByVal sCad As String, _
                                                 Optional replace As String = "") As String
        sCad = sCad.Replace(":", replace)
        sCad = sCad.Replace("\", replace)
        sCad = sCad.Replace("/", replace)
        sCad = sCad.Replace("?", replace)
        sCad = sCad.Replace("*", replace)
        sCad = sCad.Replace("]", replace)
        sCad = sCad.Replace("[", replace)
        sCad = sCad.Replace(">", replace)
        sCad = sCad.Replace("<", replace)
        sCad = sCad.Replace("|", replace)
        Return sCad
    End Function
End Module
