' Builds an employee's yearly shift calendar in an Excel template workbook and fills a legend of
' shifts below it. crearCalendarioEmpleado paints twelve month grids on the first worksheet from a
' string of 3-character day codes, colouring each day from diccColores. It then lists the rows of
' the shift table returned by Turnos.CargarGridTurnosCalendario, spilling to the second worksheet
' when the first is full. It ends by writing a vacation and hours summary and renaming the sheets.
' getFilaIni and getColIni give the top-left cell of each month block, and the shared field sheet
' is repointed between worksheets as the method goes.
Partial Public Class frmCalendariosRpt


    'M: Crea la Hoja Excel con el calendarioT de Calendarios 2.0
    Private Sub crearCalendarioEmpleado(ByVal bookTemplate As Microsoft.Office.Interop.Excel.Workbook, ByVal sNombreEmp As String, ByVal sCadLab As String, ByVal nDiasVac As Integer, ByVal nDiasVacDisfrutadas As Double, ByVal nDiasVacPendientes As Double, ByVal nHorasConv As Integer, ByVal nHorasConvAsignadas As Integer)
        Dim dtTurnos As DataTable
        ' The class field sheet is shared with the rest of the form, so every Range call below
        ' writes to whichever worksheet it points to at that moment.
        sheet = bookTemplate.Worksheets(1)
        sheet.Range("B1").Value = LANG.GetTextoLang("sMsgCalendarioTurnos") & " " & nudAnyo.Text & " - " & sNombreEmp

        ' These calls run after sheet is set, so they act on the calendar worksheet.
        cambiarIdiomaMeses()
        cambiarIdiomaDias()

        sheet.Range("Z1").Value = LANG.GetTextoLang("sMsgImpresion")

        Dim sRojo, sVerde, sAzul, sMensaje, sCelda, sLetra As String
        Dim indiceMes, nInicio, nFin, nIndice, _
         nFilaIni, nColIni, nFila4, nFilaAbs, nFilasTurnosFin As Integer
        Dim primeraVueltaTurnosFan, primeraVueltaTurnosAbs As Boolean

        For indiceMes = 1 To 12
            nIndice = 1

            ' Each month takes 42 slots (six weeks of seven days), 126 characters in all. For
            ' March, nInicio = 2*126 = 252 and nFin = 378.
            nInicio = (indiceMes - 1) * 42 * 3
            nFin = nInicio + 126

            ' The twelve blocks form three rows of four months: getFilaIni picks the block row and
            ' getColIni the block column.
            nFilaIni = getFilaIni(indiceMes)
            nColIni = getColIni(indiceMes)

            'BUCLE PARA RECORRER LA CADENA DE LABORABLES POR VALORES DE 3 POSICIONES
            For x As Integer = nInicio To nFin - 1 Step 3
                ' sCadLab needs at least 12 * 126 = 1512 characters, or Substring throws
                ' ArgumentOutOfRangeException for the last months.
                sLetra = sCadLab.Substring(x, 3)

                'BUSCAMOS LA LETRA EN EL DICCIONARIO DE COLORES
                sCelda = LetraCol(nColIni) & nFilaIni.ToString
                ' A "000" slot leaves its cell blank, but the column still advances below, so each
                ' day keeps its position in the seven-wide grid.
                If sLetra <> "000" Then
                    ' Each colour entry is "red|green|blue", and RGB receives the three parts as
                    ' strings.
                    sRojo = diccColores(sLetra).Split("|")(0)
                    sVerde = diccColores(sLetra).Split("|")(1)
                    sAzul = diccColores(sLetra).Split("|")(2)

                    ' nIndice restarts at 1 every month, so only coloured slots are numbered, as
                    ' consecutive days within their month.
                    sheet.Range(sCelda).Value = nIndice
                    nIndice += 1

                    ''MARCAMOS EL LABORABLE CON SU COLOR ASOCIADO
                    sheet.Range(sCelda).Interior.Color = RGB(sRojo, sVerde, sAzul)
                End If

                'RECOLOCAMOS LA COLUMNA FILA EN EL CALENDARIO
                nColIni += 1
                ' Wraps after seven columns. For March the block starts at column 18 and row 4:
                ' slots fill columns 18 to 24, then continue on row 5 at column 18, so six weeks
                ' use rows 4 to 9.
                If nColIni = getColIni(indiceMes) + 7 Then
                    nFilaIni += 1
                    nColIni = getColIni(indiceMes)
                End If

            Next

        Next

        '*********************************************************************
        '************* TRATAMIENTO DE LA HOJA DE TURNOS

        Select Case sNivel

            ' sNivel must be "0", "1" or "2". Any other value leaves dtTurnos unassigned before
            ' the loops below. The day counts are those of the report's year.
            Case eNivelOrg.GENERAL 'CALENDARIO DE ADMINISTRADORES
                dtTurnos = Turnos.CargarGridTurnosCalendario(Convert.ToInt32(nudAnyo.Text), sNivel)


            Case eNivelOrg.DEPT 'CALENDARIO DE RESPONSABLES
                dtTurnos = Turnos.CargarGridTurnosCalendario(Convert.ToInt32(nudAnyo.Text), sNivel, idDeptPK)

            Case eNivelOrg.USER 'CALENDARIO DE EMPLEADOS
                dtTurnos = Turnos.CargarGridTurnosCalendario(Convert.ToInt32(nudAnyo.Text), sNivel, , idUserPK)

        End Select

        ' The legend starts at row 32. Row 32 of the template holds the formats that later rows
        ' copy.
        nFila4 = 32
        primeraVueltaTurnosFan = True
        Dim nFilasTurnosFan As Integer = 0

        For Each dr As DataRow In dtTurnos.Rows

            ' The first written row uses the template's formatting as it is. Each later row first
            ' copies the formats of B32 and M32 and draws a thin left border on column O.
            If primeraVueltaTurnosFan = False Then

                sheet.Range("B32").Copy()
                sheet.Range("B" & (nFila4)).PasteSpecial(Microsoft.Office.Interop.Excel.XlPasteType.xlPasteFormats, _
                            Microsoft.Office.Interop.Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                sheet.Range("M32").Copy()
                sheet.Range("M" & (nFila4)).PasteSpecial(Microsoft.Office.Interop.Excel.XlPasteType.xlPasteFormats, _
                            Microsoft.Office.Interop.Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                sheet.Range("O" & (nFila4)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                sheet.Range("O" & (nFila4)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                sheet.Range("O" & (nFila4)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            End If
            ' Rows with a value in column 6 are listed first. Rows where it is DBNull are handled
            ' by the second loop.
            If Not TypeOf dr(6) Is DBNull Then
                'Color de Fondo
                sRojo = dr(3).ToString.Split("|")(0)
                sVerde = dr(3).ToString.Split("|")(1)
                sAzul = dr(3).ToString.Split("|")(2)

                sheet.Range("B" & nFila4).Interior.Color = RGB(sRojo, sVerde, sAzul)

                sheet.Range("C" & (nFila4)).Value = dr(2)
                sheet.Range("M" & (nFila4)).Value = dr(5)
                nFila4 += 1
                nFilasTurnosFan += 1
                ' The flag changes only after a row is actually written, so skipped DBNull rows
                ' never trigger format copying.
                primeraVueltaTurnosFan = False

            End If

        Next

        ' The count of rows already on the first sheet starts the limit check for the second
        ' group.
        nFilasTurnosFin = nFilasTurnosFan

        'OBTENEMOS LAS LINEAS LIBRES DEL ABSENTISMO

        nFilaAbs = 3
        primeraVueltaTurnosAbs = True
        primeraVueltaTurnosFan = True

        For Each dr As DataRow In dtTurnos.Rows
            If TypeOf dr(6) Is DBNull Then


                ' The first sheet takes at most 10 legend rows in total. Example: with 7
                ' first-group rows in rows 32 to 38, three DBNull rows go to rows 39 to 41, and
                ' the fourth goes to the second worksheet.
                If nFilasTurnosFin < 10 Then

                    ' Formats are always copied here. When the first loop wrote nothing, nFila4 is
                    ' still 32, so the row copies onto itself.
                    sheet.Range("B32").Copy()
                    sheet.Range("B" & (nFila4)).PasteSpecial(Microsoft.Office.Interop.Excel.XlPasteType.xlPasteFormats, _
                                Microsoft.Office.Interop.Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    sheet.Range("M32").Copy()
                    sheet.Range("M" & (nFila4)).PasteSpecial(Microsoft.Office.Interop.Excel.XlPasteType.xlPasteFormats, _
                                Microsoft.Office.Interop.Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    sheet.Range("O" & (nFila4)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    sheet.Range("O" & (nFila4)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                    sheet.Range("O" & (nFila4)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                    'Color de Fondo
                    sRojo = dr(3).ToString.Split("|")(0)
                    sVerde = dr(3).ToString.Split("|")(1)
                    sAzul = dr(3).ToString.Split("|")(2)

                    sheet.Range("B" & nFila4).Interior.Color = RGB(sRojo, sVerde, sAzul)

                    sheet.Range("C" & (nFila4)).Value = dr(2)
                    sheet.Range("M" & (nFila4)).Value = dr(5)
                    nFila4 += 1
                    nFilasTurnosFin += 1

                Else

                    'AJUSTAMOS EL CALENDARIO AL NUEVO marco
                    If primeraVueltaTurnosAbs = True Then
                        ' The switch happens only once. sheet stays on worksheet 2 until it is
                        ' reset to worksheet 1 before the summary.
                        sheet = bookTemplate.Worksheets(2)
                        sheet.Range("J1").Value = LANG.GetTextoLang("sMsgImpresion")
                        primeraVueltaTurnosAbs = False
                    End If

                    ' primeraVueltaTurnosFan was reset to True, so here it marks the first row
                    ' written on the second sheet. That row (row 3) keeps the template format, and
                    ' later rows copy B3 and M3:N3.
                    If primeraVueltaTurnosFan = False Then
                        sheet.Range("B3").Copy()
                        sheet.Range("B" & (nFilaAbs)).PasteSpecial(Microsoft.Office.Interop.Excel.XlPasteType.xlPasteFormats, _
                                    Microsoft.Office.Interop.Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                        sheet.Range("M3", "N3").Copy()
                        sheet.Range("M" & nFilaAbs & ":" & "N" & nFilaAbs).PasteSpecial(Microsoft.Office.Interop.Excel.XlPasteType.xlPasteFormats, _
                                    Microsoft.Office.Interop.Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                        sheet.Range("O" & (nFilaAbs)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        sheet.Range("O" & (nFilaAbs)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                        sheet.Range("O" & (nFilaAbs)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                        'AJUSTES DE CELDAS DE FUNCIONARIO

                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignLeft
                        ' Columns C to L of each new row are aligned and then merged into one bold
                        ' cell, so the long shift text fits like the template's row 3.
                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignBottom
                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).WrapText = False
                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).Orientation = 0
                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).AddIndent = False
                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).IndentLevel = 0
                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).ShrinkToFit = False
                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).ReadingOrder = Microsoft.Office.Interop.Excel.Constants.xlContext
                        ' Clearing any old merge first lets Merge act on exactly C:L of this row.
                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).MergeCells = False
                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).Merge()
                        sheet.Range("C" & nFilaAbs & ":" & "L" & nFilaAbs).Font.Bold = True

                    End If

                    'Color de Fondo
                    sRojo = dr(3).ToString.Split("|")(0)
                    sVerde = dr(3).ToString.Split("|")(1)
                    sAzul = dr(3).ToString.Split("|")(2)

                    sheet.Range("B" & nFilaAbs).Interior.Color = RGB(sRojo, sVerde, sAzul)

                    sheet.Range("C" & nFilaAbs).Value = dr(2)
                    sheet.Range("M" & nFilaAbs).Value = dr(5)
                    nFilaAbs += 1

                    primeraVueltaTurnosFan = False


                End If

            End If

        Next

        '*************************************************************************************************************
        '*****************Cuadro Resumen******************************************

        sheet = bookTemplate.Worksheets(1)

        ' The summary box sits at R32:W41 on the first worksheet, with labels in R and numbers in
        ' W.
        sheet.Range("R32").Value = LANG.GetTextoLang("sMsgVacaciones")
        sheet.Range("R33").Value = LANG.GetTextoLang("sMsgAsignadas")
        sheet.Range("W33").Value = nDiasVac
        sheet.Range("R34").Value = LANG.GetTextoLang("sMsgDisfrutadas")
        sheet.Range("W34").Value = nDiasVacDisfrutadas
        sheet.Range("R35").Value = LANG.GetTextoLang("sMsgPorDisfrutar")
        ' "Left to enjoy" is derived here, while W36 shows nDiasVacPendientes as passed in.
        ' Example: 22 assigned and 7.5 enjoyed give 14.5.
        sheet.Range("W35").Value = nDiasVac - nDiasVacDisfrutadas
        sheet.Range("R36").Value = LANG.GetTextoLang("sMsgPendientes")
        sheet.Range("W36").Value = nDiasVacPendientes

        sheet.Range("R38").Value = LANG.GetTextoLang("sMsgHorasTotales")
        sheet.Range("R39").Value = LANG.GetTextoLang("sMsgConvenio")
        sheet.Range("W39").Value = nHorasConv
        sheet.Range("R40").Value = LANG.GetTextoLang("sMsgAsignadas")
        sheet.Range("W40").Value = nHorasConvAsignadas
        sheet.Range("R41").Value = LANG.GetTextoLang("sMsgPorAsignar")
        ' Hours still to assign: for example 1700 agreed minus 1620 assigned writes 80.
        sheet.Range("W41").Value = nHorasConv - nHorasConvAsignadas

        ' Characters that tools.reemplazaCaracteresNoValidos rejects are replaced with an empty
        ' string before the name becomes part of the sheet name.
        sNombreEmp = tools.reemplazaCaracteresNoValidos(sNombreEmp, "")

        ' Names of 14 characters or more are cut to 13. A 20-character name keeps its first 13
        ' characters, and a 13-character name is unchanged.
        If sNombreEmp.Length >= 14 Then sNombreEmp = sNombreEmp.Substring(0, 13)

        ' Excel rejects sheet names longer than 31 characters, so the name is cut to that length
        ' on the next line.
        sMensaje = LANG.GetTextoLang("sMsgCalendario") & " " & nudAnyo.Text & " - " & sNombreEmp
        ' Asignar el nombre a la hoja de cálculo
        Excel.Sheets(1).Name = sMensaje.Substring(0, Math.Min(31, sMensaje.Length))

        ' Asignar el nombre a la hoja de turnos
        If Excel.Sheets.Count > 1 Then
            ' The second sheet is renamed only when the workbook has one, and its name is cut to
            ' 31 characters the same way.
            sMensaje = LANG.GetTextoLang("sMsgTurnos") & " " & nudAnyo.Text
            Excel.Sheets(2).Name = sMensaje.Substring(0, Math.Min(31, sMensaje.Length))
        End If

    End Sub
    ''' <summary>
    ''' Months 1 to 4 start at row 4, months 5 to 8 at row 13 and months 9 to 12 at row 22. Any
    ''' other month falls through and returns 0.
    ''' </summary>
    Private Function getFilaIni(ByVal mes As Integer) As Integer
        Select Case mes - 1

            Case 0, 1, 2, 3
                Return 4

            Case 4, 5, 6, 7
                Return 13

            Case 8, 9, 10, 11

                Return 22

        End Select

    End Function
    ''' <summary>
    ''' The columns cycle 2, 10, 18 and 26, eight apart: seven day columns plus one gap. For
    ''' example, month 10 gives column 10 at row 22. Months outside 1 to 12 return 0.
    ''' </summary>
    Private Function getColIni(ByVal mes As Integer) As Integer
        Select Case mes - 1

            Case 0, 4, 8
                Return 2

            Case 1, 5, 9
                Return 10

            Case 2, 6, 10

                Return 18

            Case 3, 7, 11

                Return 26

        End Select

    End Function


End Class
