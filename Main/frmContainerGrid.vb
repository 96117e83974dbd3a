' A grid form that filters a DataView from a text box. Each change to the box builds one RowFilter
' that ORs a "contains" LIKE test over every field registered in diccFiltroGrid, applies it to
' dvGrid and keeps it in sFiltroGrid. diccFiltroGrid must be filled and dvGrid set before any text
' is typed.
Option Explicit Off

Public Class frmContainerGrid


    ''' <summary>
    ''' Only the values are read when building the filter; the keys play no part in it.
    ''' </summary>
    Public diccFiltroGrid As New Dictionary(Of String, stCampoFiltro)
    Public dvGrid As DataView
    Public sFiltroGrid As String

#Region "Propiedades para forzar a las clases derivadas a sobreescribirlas"
    Public Property TituloForm() As Object
        Get
            Return lbCaptionForm.Text
        End Get
        Set(ByVal value As Object)
            lbCaptionForm.Text = value
        End Set
    End Property

#End Region


    Private Sub tbFiltro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFiltro.TextChanged


        ' Apostrophes are doubled so typed text stays inside the quoted filter literal, e.g.
        ' O'Neil becomes O''Neil, and the LIKE wildcards and brackets are bracketed so they match
        ' themselves, e.g. a*b becomes a[*]b.
        Dim sTextoFiltro As String = literalLike(tbFiltro.Text.Replace("'", "''"))

        Dim sFiltro As String = ""

        For Each entrada As KeyValuePair(Of String, stCampoFiltro) In diccFiltroGrid

            ' Joining with OR lets a row pass if any field holds the text; with no fields the
            ' filter stays empty and every row shows.
            If sFiltro <> "" Then sFiltro &= " OR "

            Select Case entrada.Value.TipoCampo

                Case myADO.tBDTipo.Numérico
                    ' Numbers are compared as strings, so typing 25 matches 1250.
                    sFiltro &= "CONVERT(" & entrada.Value.NombreCampo & ", 'System.String') LIKE '*" & sTextoFiltro & "*'"

                Case myADO.tBDTipo.Fecha
                    sFiltro &= entrada.Value.NombreCampo & " LIKE '*" & sTextoFiltro & "*'"

                Case myADO.tBDTipo.Texto
                    sFiltro &= entrada.Value.NombreCampo & " LIKE '*" & sTextoFiltro & "*'"

            End Select

        Next

        dvGrid.RowFilter = sFiltro
        sFiltroGrid = sFiltro

    End Sub

    Private Sub pbFiltroUsuario_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles pbFiltroUsuario.HelpRequested

        Dim frmFiltroAyuda As New frmAyuda

        frmFiltroAyuda.Show()

    End Sub

    ''' <summary>
    ''' Pairs a column name with the type that picks which LIKE form is built for it.
    ''' </summary>
    Public Structure stCampoFiltro
        Dim NombreCampo As String
        Dim TipoCampo As myADO.tBDTipo
    End Structure

End Class
