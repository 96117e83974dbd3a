''' <summary>
''' Lets the user choose a column name from cmbCampos and returns it in the public sColumna after
''' the form closes. sColumna starts as the previous column passed in. OK with a selection replaces
''' it, Borrar sets it to "", and Cancel keeps it.
''' </summary>
Public Class frmImportSelectColumna

    Private dt As DataTable
    Public sColumna As String

    Public Sub New(ByRef vDt As DataTable, ByVal sColAnt As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        dt = vDt
        sColumna = sColAnt

    End Sub

    Private Sub frmImportSelectColumna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'textos
        Me.Text = LANG.GetTextoLang("titImportSelectColumna")
        Me.lbSeleccionarColumna.Text = LANG.GetTextoLang("lbSeleccionarColumna")

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' With nothing selected, OK acts like Cancel and sColumna keeps the previous column.
        If cmbCampos.SelectedItem IsNot Nothing Then
            sColumna = cmbCampos.SelectedItem.ToString
        End If
        Me.Close()

    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click

        sColumna = ""
        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

End Class
