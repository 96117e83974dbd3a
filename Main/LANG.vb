''' <summary>
''' Loads the rows of the LANG table into diccLANG keyed by COD, and returns a code's text in the
''' language held in LangApp. CargarIdioma must run before any lookup, and EstablecerIdioma copies
''' the language setting from ConfigApp.
''' </summary>
Module LANG
    Public LangApp As String
    Public diccLANG As New Dictionary(Of String, tLANG)

    Public Structure tLANG
        Dim ES As String
        Dim EN As String
        Dim CAT As String
    End Structure

    Public Sub CargarIdioma()
        diccLANG.Clear()
        Dim dt As DataTable = myADO.getTable("LANG", "")
        ' A single structure variable is reused for every row; as a value type, each Add stores
        ' its own copy.
        Dim LANG As tLANG
        For Each row As DataRow In dt.Rows
            LANG.ES = row("ES")
            LANG.EN = row("EN")
            LANG.CAT = row("CAT")
            ' A duplicate COD makes Add throw and stops loading.
            diccLANG.Add(row("COD"), LANG)
        Next
    End Sub

    Public Sub EstablecerIdioma()
        LangApp = ConfigApp.LANG
    End Sub

    Public Function GetTextoLang(ByRef cod As String) As String
        Select Case LangApp
            Case "ES"
                Return diccLANG(cod).ES
            Case "EN"
                Return diccLANG(cod).EN
            Case "CAT"
                Return diccLANG(cod).CAT
            ' An unset or unknown language falls back to Spanish.
            Case Else
                Return diccLANG(cod).ES
        End Select
    End Function

End Module
