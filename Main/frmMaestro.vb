Imports System.Windows.Forms.DataGridView

Public Class frmMaestro

    ''' <summary>
    ''' Shared results the caller reads after the form closes; Load resets them, so pkMaestro stays
    ''' empty unless a row is double-clicked.
    ''' </summary>
    Public Shared pkMaestro As String
    Public Shared rowMaestro As String

    Dim Datos As DataTable
    Dim sQueryName As String

    Public Sub New(ByVal psQueryName As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        sQueryName = psQueryName

    End Sub

    Public Sub New(ByVal Nombre As String, ByRef dt As DataTable)
        InitializeComponent()
        sQueryName = Nombre
        Datos = dt
    End Sub

    Private Sub frmMaestro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pkMaestro = ""
        rowMaestro = -1
        Me.Text = sQueryName
        cargarGrid()
        estiloGrid()
    End Sub

    Private Sub cargarGrid()
        ' Built with the query name only, the form loads that table or view itself.
        If Datos Is Nothing Then Datos = myADO.getTable(sQueryName)
        dgv.DataSource = Datos
    End Sub

    Private Sub estiloGrid()
        ' The bound table needs at least two columns.
        dgv.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        dgv.Columns(1).DefaultCellStyle.BackColor = SystemColors.Info
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' Double-clicking a column header gives row index -1 and is ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        rowMaestro = e.RowIndex
        ' Item(0) is the table's first column, whatever order the user drags the grid columns
        ' into. The row comes from the grid row, which a header click may have sorted.
        pkMaestro = CType(dgv.Rows(e.RowIndex).DataBoundItem, DataRowView).Row.Item(0).ToString
        Me.Close()
    End Sub

    Private Sub frmMaestro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


End Class
