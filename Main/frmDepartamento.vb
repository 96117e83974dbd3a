' Shows the departments in a grid and keeps the key of the current row so that add, edit and
' delete can act on it. Add and edit open a modal editor. Delete checks the department for users,
' then asks for confirmation. The grid is reloaded after each of these actions. Employees get the
' three change buttons disabled.
Imports ctlIng
Imports ctlIng.Aplicacion
Imports ctlIng.LANG

Public Class frmDepartamento

    ''' <summary>
    ''' Key of the row last entered in the grid, set in RowEnter and read by the edit and delete
    ''' handlers. It stays Nothing until a row is entered.
    ''' </summary>
    Private sPK As String

    ''' <summary>
    ''' Column positions for indexing the grid: id is 0 and nombre is 1, so the bound table must
    ''' keep that column order.
    ''' </summary>
    Private Enum gridDept As Integer
        id
        nombre
    End Enum

    Private Sub frmDepartamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)

        Me.Text = LANG.GetTextoLang("frmDepartamento")

        'tratamos roles
        If Rol = Aplicacion.roles.empleado Then
            btAnyadirDept.Enabled = False
            btModificarDept.Enabled = False
            btBorrarDept.Enabled = False
        End If

        cargarGridDept()

        estiloGridDept()

    End Sub

    Private Sub cargarGridDept()

        Dim dtDepartamento As DataTable = Departamentos.CargarNombreDepartamentos()

        Me.dgvDepartamento.DataSource = dtDepartamento
        ' Rebinding regenerates the columns, so their headers are set again.
        estiloGridDept()

    End Sub

    Private Sub estiloGridDept()

        'estilizamos grid

        dgvDepartamento.Columns(gridDept.id).HeaderText = LANG.GetTextoLang("gvcIdDept")

        dgvDepartamento.Columns(gridDept.id).Width = 50

        dgvDepartamento.Columns(gridDept.nombre).HeaderText = LANG.GetTextoLang("gvcNombreDept")

    End Sub

    Private Sub btAnyadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnyadirDept.Click

        'establecemos parámetros de operación
        Dim frmDeptMod As New frmDepartamentoMod(BDInterfazLink.Modo.Insercion)

        frmDeptMod.ShowDialog()
        frmDeptMod.Dispose()

        ' Reloads after the dialog closes so that any change made in it appears.
        cargarGridDept()

    End Sub

    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificarDept.Click

        'establecemos parámetros de operación
        Dim frmDeptMod As New frmDepartamentoMod(BDInterfazLink.Modo.Edicion, sPK)

        frmDeptMod.ShowDialog()
        frmDeptMod.Dispose()

        cargarGridDept()

    End Sub

    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrarDept.Click

        'establecemos parámetros de operación
        Dim frmDeptMod As New frmDepartamentoMod(BDInterfazLink.Modo.Edicion, sPK)
        Dim dtDepartamento As DataTable
        Dim sNombreDept As String

        ' A department that still has users is not deleted; only a warning is shown.
        If Departamentos.HayUsuariosEnDept(sPK) = True Then 'No borrar ..hay Usu en Dept
            MessageBox.Show(LANG.GetTextoLang("sMsgNoBorrarDept"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            dtDepartamento = Departamentos.CargarNombrePorPK(sPK)
            ' The first column of the first row is taken as the department name for the prompt.
            sNombreDept = dtDepartamento.Rows(0).Item(0)
            If MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & sNombreDept & "?", APPName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                frmDeptMod.BorrarRegistroPorPK(sPK, Nothing)
            End If
            ' Reloads whether the prompt was confirmed or cancelled.
            cargarGridDept()
        End If

    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click

        Me.Close()

    End Sub

    Private Sub dgvDepartamento_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDepartamento.RowEnter
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' The id cell is stored as text for whichever row becomes current.
        sPK = dgv.Rows(e.RowIndex).Cells(gridDept.id).Value.ToString
    End Sub
End Class
