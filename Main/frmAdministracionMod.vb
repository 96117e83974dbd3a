''' <summary>
''' Adds or edits a TB_OPERATOR row keyed by sUserId, in the mode passed to the constructor. On
''' load, edit mode shows the stored record with the login locked and the password box cleared, and
''' the privilege combo is then filled with translated descriptions. On OK, validaForm checks the
''' input, the chosen privilege value goes into tbPrivilege, and a non-empty password is hashed into
''' tbPass. The row is then updated or inserted through the base class. A successful insert also
''' creates a language entry for the new login.
''' </summary>
Public Class frmAdministracionMod
    Inherits frmLinkTableBase

    ''' <summary>
    ''' Combo item whose ToString returns the description, so the combo shows text while btOK_Click
    ''' reads back the value.
    ''' </summary>
    Public Class ValueDescriptionPair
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

    ''' <summary>
    ''' Column positions in the table from Admin.CargarComboAdmin: column 0 holds the privilege
    ''' value and column 1 a text key.
    ''' </summary>
    Private Enum comboAdmin
        privilege
        descripcion
    End Enum

    Public Sub New(ByVal modo As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ini(modo)

    End Sub

    Public Sub New(ByVal modo As Integer, ByVal sValorPK As String)

        InitializeComponent()

        ini(modo)
        ' Set after ini; it is the login of the row to edit.
        Me.valorPK = sValorPK

    End Sub

    Private Sub ini(ByVal modo As Integer)

        Me.modoForm = modo
        Me.TABLA = "TB_OPERATOR"
        Me.clavePK = "sUserId"

    End Sub

    Private Sub frmAdministracionMod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case Me.modoForm
            Case BDInterfazLink.Modo.Edicion
                Me.Text = LANG.GetTextoLang("sMsgModificarAdmin")
                BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing), Nothing)

                ' The login stays fixed while editing.
                Me.tbPK.ReadOnly = True
                ' Cleared so that, if left blank, btOK_Click does not rehash it and tbPass keeps
                ' what the load put there.
                Me.tbPassword.Text = ""
                Me.tbPassword.Focus()
            Case BDInterfazLink.Modo.Insercion
                Me.Text = LANG.GetTextoLang("sMsgAnyadirAdmin")
        End Select
        ' Runs last because in edit mode the selection is read from tbPrivilege.Text, which must
        ' already be filled.
        Me.cargarCombobox()
    End Sub

    Private Sub cargarCombobox()
        Dim valorEnum As Object
        Dim descripcion As String
        Dim dt As DataTable = Admin.CargarComboAdmin()

        For Each dr As DataRow In dt.Rows
            valorEnum = dr(comboAdmin.privilege)
            ' The description column holds a language key, not display text.
            descripcion = LANG.GetTextoLang(dr(comboAdmin.descripcion))
            Me.cmbNivelAdmin.Items.Add(New ValueDescriptionPair(valorEnum, descripcion))
        Next

        Select Case modoForm
            Case BDInterfazLink.Modo.Insercion
                cmbNivelAdmin.SelectedIndex = 0
            Case Else
                ' Privilege N selects index N-1; for example, privilege 2 selects the second item.
                ' This relies on rows coming in privilege order from 1, and non-numeric text fails
                ' on conversion.
                cmbNivelAdmin.SelectedIndex = tbPrivilege.Text - 1
        End Select

    End Sub

    Private Function validaForm() As Boolean
        Dim texto As String

        If modoForm = BDInterfazLink.Modo.Insercion Then
            ' When inserting, only the first two combo entries (indices 0 and 1) are accepted.
            If cmbNivelAdmin.SelectedIndex > 1 Then
                texto = "Solo puede añadir usuarios administradores o gestores." + vbCrLf
                texto += "Para añadir empleados o jefes de departamento, agreguelos como empleados."
                MessageBox.Show(texto, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Return False
            End If
        End If

        ' A new account needs a password; an edited one left blank keeps its stored one.
        If tbPK.Text = "" Or cmbNivelAdmin.Text = "" Or (modoForm = BDInterfazLink.Modo.Insercion And tbPassword.Text = "") Then
            texto = LANG.GetTextoLang("sMsgCampoVacio")
            MessageBox.Show(texto, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Return False
        End If

        ' In edit mode, both boxes blank passes here and means no password change.
        If Not (tbPassword.Text = tbPassword2.Text) Then
            texto = LANG.GetTextoLang("sMsgPassword")
            MessageBox.Show(texto, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Return False
        End If

        Return True
    End Function

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Dim texto As String

        If Me.validaForm = True Then
            'Seleccionamos el valor del rol
            tbPrivilege.Text = CType(cmbNivelAdmin.SelectedItem, ValueDescriptionPair).value

            'Si hay password, lo traduce a codigo MD5 para guardarlo en la BD
            If Not tbPassword.Text = "" Then
                ' Only the MD5 hash is stored; a blank password leaves tbPass untouched.
                tbPass.Text = Admin.getMD5(tbPassword.Text)
            End If

            Select Case modoForm
                Case BDInterfazLink.Modo.Edicion
                    Me.ActualizarRegistroPorPK(Nothing)
                    texto = LANG.GetTextoLang("sMsgRegAct")
                    MessageBox.Show(texto, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                Case BDInterfazLink.Modo.Insercion
                    ' A login the table already holds is refused there: its error is shown, not success.
                    If Not Me.InsertarRegistro(Nothing) Then
                        MessageBox.Show(myADO.sMsgError, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' Reached only after the insert succeeds; it stores the app's current language
                    ' for the new login.
                    Idioma.insertarRegistro(Me.tbPK.Text, LANG.LangApp)
                    texto = LANG.GetTextoLang("sMsgRegAdd")
                    MessageBox.Show(texto, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
            End Select
        End If
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmAdministracionMod_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Dim fAyuda As New frmAyuda()
        fAyuda.Show()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' AyudaConF1 sees the key first, with OnHelpRequested as its callback, which raises
        ' HelpRequested and opens help above; if it returns False, the base processing handles the
        ' key.
        Return AyudaConF1(Me, keyData, AddressOf OnHelpRequested) OrElse MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
