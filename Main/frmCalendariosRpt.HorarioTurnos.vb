' Fills a shift-schedule worksheet in an Excel workbook template for one company. It writes
' localized titles and headings, loads every row from Turnos.CargarTodoTurnos, writes one sheet
' row per data row, and then renames the sheet. Each data row is formatted by pasting template
' cells from rows 5 and 6 before its values are set. A first table from row 5 takes data columns 7
' to 14. A second table from row 23 takes columns 15 to 22 and exists only when some row's column
' 5 holds 3 or more. In that case rows beyond the fourteenth continue at rows 43 and 61, after a
' page break.
Option Strict Off
Option Explicit On

Imports XL = Microsoft.Office.Interop.Excel

Partial Public Class frmCalendariosRpt

#Region "Horarios"
    '*************************************************************************************
    Private Sub crearHorarioTurnos(ByVal bookTemplate As XL.Workbook, ByVal sNombreEmp As String)
        'Especificos para este informe
        Dim F As DataRow
        ' iAuxFilaDest is the next sheet row of the first table (data columns 7 to 14), and
        ' iAuxFilaOri is the next row of the second table (data columns 15 to 22); both advance
        ' together once per data row.
        Dim iAuxFilaDest, iAuxFilaOri As Integer
        Dim sDescTurnoSalida As String
        Dim wsHorariosEmp As XL.Worksheet
        Dim sDescHorarioEntrada, sDescHorquilla As String
        ' Set when any data row has 3 or more in column 5; it decides whether the second table,
        ' the overflow layout and the page break exist at all.
        Dim bMasDe3Turnos As Boolean = False
        Dim sTituloHoja, sNomHoja As String
        Dim dttTurnos As DataTable

        ' With a company header template present the workbook has at least three sheets and the
        ' schedule is the third, otherwise it is the second; the sheet renamed at the end is
        ' picked by the same count test.
        If bookTemplate.Worksheets.Count > 2 Then
            wsHorariosEmp = bookTemplate.Worksheets(3)
        Else
            wsHorariosEmp = bookTemplate.Worksheets(2)
        End If

        '-Título 
        wsHorariosEmp.Range("C1").Value = sNombreEmp & ", " & LANG.GetTextoLang("sMsgHorarioTurnos")
        wsHorariosEmp.Range("J1").Value = LANG.GetTextoLang("sMsgImpresion")

        'TURNOS
        'Tramo 1 (horario de Invierno)
        wsHorariosEmp.Range("D3").Value = LANG.GetTextoLang("sMsgTramo") & " 1"
        wsHorariosEmp.Range("H3").Value = LANG.GetTextoLang("sMsgTramo") & " 2"
        'Tramo 2 (Agosto y Diciembre)
        wsHorariosEmp.Range("D21").Value = LANG.GetTextoLang("sMsgTramo") & " 3"
        wsHorariosEmp.Range("H21").Value = LANG.GetTextoLang("sMsgTramo") & " 4"

        'Turno
        wsHorariosEmp.Range("A4").Value = LANG.GetTextoLang("sMsgTurno")
        wsHorariosEmp.Range("A22").Value = LANG.GetTextoLang("sMsgTurno")

        'Horas
        wsHorariosEmp.Range("B4").Value = LANG.GetTextoLang("sMsgHoras")
        wsHorariosEmp.Range("B22").Value = LANG.GetTextoLang("sMsgHoras")


        ' The three labels are looked up once and reused in both header rows, so each four-column
        ' group reads entry, window, exit, window (D,E,F,G and H,I,J,K).
        sDescHorarioEntrada = LANG.GetTextoLang("sMsgEntrada") 'Entrada
        sDescHorquilla = LANG.GetTextoLang("sMsgHorquilla") 'Horquilla
        sDescTurnoSalida = LANG.GetTextoLang("sMsgSalida") 'Salida

        wsHorariosEmp.Range("D4").Value = sDescHorarioEntrada
        wsHorariosEmp.Range("H4").Value = sDescHorarioEntrada

        wsHorariosEmp.Range("D22").Value = sDescHorarioEntrada
        wsHorariosEmp.Range("H22").Value = sDescHorarioEntrada

        wsHorariosEmp.Range("F4").Value = sDescTurnoSalida
        wsHorariosEmp.Range("J4").Value = sDescTurnoSalida

        wsHorariosEmp.Range("F22").Value = sDescTurnoSalida
        wsHorariosEmp.Range("J22").Value = sDescTurnoSalida

        wsHorariosEmp.Range("E4").Value = sDescHorquilla
        wsHorariosEmp.Range("G4").Value = sDescHorquilla
        wsHorariosEmp.Range("I4").Value = sDescHorquilla
        wsHorariosEmp.Range("K4").Value = sDescHorquilla

        wsHorariosEmp.Range("E22").Value = sDescHorquilla
        wsHorariosEmp.Range("G22").Value = sDescHorquilla
        wsHorariosEmp.Range("I22").Value = sDescHorquilla
        wsHorariosEmp.Range("K22").Value = sDescHorquilla


        ' The whole table is scanned before anything is written because the layout of every row
        ' (one table or two, page break or not) depends on whether any row qualifies, not only the
        ' current one.
        dttTurnos = Turnos.CargarTodoTurnos
        For Each F In dttTurnos.Rows
            ' Option Strict Off makes this a late-bound comparison of the Object column value; one
            ' qualifying row is enough and the flag is never reset.
            If F(5) >= 3 Then
                bMasDe3Turnos = True
            End If
        Next

        ' Without a qualifying row the second table is removed: the header band in rows 21-22 and
        ' the rows around it (A20:K23) lose content, formats and comments, leaving only the first
        ' table.
        If Not bMasDe3Turnos Then
            wsHorariosEmp.Range("A20", "K23").ClearContents()
            wsHorariosEmp.Range("A20", "K23").ClearFormats()
            wsHorariosEmp.Range("A20", "K23").ClearComments()
            wsHorariosEmp.Range("A21").RowHeight = 12.75 'Se queda alto y se estropea
        End If

        ' Data starts directly below each header band: row 5 under rows 3-4 and row 23 under rows
        ' 21-22.
        iAuxFilaDest = 5 'Dejamos la cabecera en ambos tramos
        iAuxFilaOri = 23

        ' iAux counts the data rows already processed, starting at 0, and separates the first page
        ' (0 to 13) from the overflow tables (14 onward).
        Dim iAux As Integer = 0
        For Each F In dttTurnos.Rows
            ' The test gives the same result on every pass, so when it holds, the break above row
            ' 39 is requested once per data row; it moves everything from row 39 down, including
            ' the overflow tables at rows 41 and 59, onto a new printed page. With 14 rows or
            ' fewer, or without the second table, no break is added.
            If dttTurnos.Rows.Count > 14 And bMasDe3Turnos Then
                wsHorariosEmp.HPageBreaks.Add(wsHorariosEmp.Range("A39"))
            End If
            ' A row goes to the first page while fewer than 14 have been written, or always when
            ' there is no second table; in that case the single table grows downward from row 5
            ' without limit, so 20 rows fill rows 5 to 24.
            If iAux < 14 Or Not bMasDe3Turnos Then
                ' Each cell is first pasted from a template cell with xlPasteAll and only then
                ' given its value; reversing the order would let the paste overwrite the value
                ' with the template cell's content.
                wsHorariosEmp.Range("A5").Copy()
                wsHorariosEmp.Range("A" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("A" + iAuxFilaDest.ToString).Value = F(2)
                'B. Horas
                wsHorariosEmp.Range("B5").Copy()
                wsHorariosEmp.Range("B" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("B" + iAuxFilaDest.ToString).Value = F(6)
                'C. T ENT
                wsHorariosEmp.Range("C6").Copy()
                wsHorariosEmp.Range("C" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("C" + iAuxFilaDest.ToString).Value = F(5)
                wsHorariosEmp.Range("C" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                wsHorariosEmp.Range("C" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                wsHorariosEmp.Range("C" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic
                'H.Inicio Inverno H1
                wsHorariosEmp.Range("D5").Copy()
                wsHorariosEmp.Range("D" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                ' Columns D to K take data columns 7 to 14 in order; the second table fills the
                ' same columns from data columns 15 to 22.
                wsHorariosEmp.Range("D" + iAuxFilaDest.ToString).Value = F(7)
                'H.Fin H1
                wsHorariosEmp.Range("E5").Copy()
                wsHorariosEmp.Range("E" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("E" + iAuxFilaDest.ToString).Value = F(8)
                'T SAL
                wsHorariosEmp.Range("F5").Copy()
                wsHorariosEmp.Range("F" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("F" + iAuxFilaDest.ToString).Value = F(9) 'Turno salida
                'Intervalo
                wsHorariosEmp.Range("F5").Copy()
                wsHorariosEmp.Range("G" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("G" + iAuxFilaDest.ToString).Value = F(10)
                wsHorariosEmp.Range("G" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                wsHorariosEmp.Range("G" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                wsHorariosEmp.Range("G" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic
                'H.Inicio H2
                wsHorariosEmp.Range("H5").Copy()
                wsHorariosEmp.Range("H" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("H" + iAuxFilaDest.ToString).Value = F(11)
                'H.Fin H2
                wsHorariosEmp.Range("I5").Copy()
                wsHorariosEmp.Range("I" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("I" + iAuxFilaDest.ToString).Value = F(12)
                'T_Salida2
                wsHorariosEmp.Range("J5").Copy()
                wsHorariosEmp.Range("J" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("J" + iAuxFilaDest.ToString).Value = F(13)   '9.- Descanso

                '10.- Descanso 1
                wsHorariosEmp.Range("J5").Copy()
                wsHorariosEmp.Range("K" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("K" + iAuxFilaDest.ToString).Value = F(14)
                wsHorariosEmp.Range("K" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                wsHorariosEmp.Range("K" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                wsHorariosEmp.Range("K" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic

                ' On the first page the second table's row gets only values and the C, G and K
                ' right borders, with no pasted template cells, so its other formatting is
                ' whatever the sheet already has there. Columns A to C repeat the same data
                ' columns 2, 6 and 5 as the first table.
                If bMasDe3Turnos Then
                    wsHorariosEmp.Range("A" + iAuxFilaOri.ToString).Value = F(2)
                    'B. Horas
                    wsHorariosEmp.Range("B" + iAuxFilaOri.ToString).Value = F(6)
                    'C. T ENT
                    wsHorariosEmp.Range("C" + iAuxFilaOri.ToString).Value = F(5)
                    wsHorariosEmp.Range("C" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                    wsHorariosEmp.Range("C" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                    wsHorariosEmp.Range("C" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic
                    'H.Inicio Inverno H1
                    wsHorariosEmp.Range("D" + iAuxFilaOri.ToString).Value = F(15)
                    'H.Fin H1
                    wsHorariosEmp.Range("E" + iAuxFilaOri.ToString).Value = F(16)
                    'T SAL
                    wsHorariosEmp.Range("F" + iAuxFilaOri.ToString).Value = F(17) 'Turno salida
                    'Intervalo
                    wsHorariosEmp.Range("G" + iAuxFilaOri.ToString).Value = F(18)
                    wsHorariosEmp.Range("G" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                    wsHorariosEmp.Range("G" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                    wsHorariosEmp.Range("G" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic
                    'H.Inicio H2
                    wsHorariosEmp.Range("H" + iAuxFilaOri.ToString).Value = F(19)
                    'H.Fin H2
                    wsHorariosEmp.Range("I" + iAuxFilaOri.ToString).Value = F(20)
                    'T_Salida2
                    wsHorariosEmp.Range("J" + iAuxFilaOri.ToString).Value = F(21)   '9.- Descanso

                    '10.- Descanso 1
                    wsHorariosEmp.Range("K" + iAuxFilaOri.ToString).Value = F(22)
                    wsHorariosEmp.Range("K" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                    wsHorariosEmp.Range("K" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                    wsHorariosEmp.Range("K" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic
                End If
            Else
                ' Reached only when iAux is 14 or more and bMasDe3Turnos is set, and on the
                ' fifteenth row both cursors jump past the first page. With 20 rows, rows 0-13
                ' fill sheet rows 5-18 and 23-36, rows 14-19 fill 43-48 and 61-66, and the cursors
                ' end at 49 and 67.
                If iAux = 14 Then
                    iAuxFilaDest = 43
                    iAuxFilaOri = 61
                End If
                ' The first header band (rows 3-4) is copied to rows 41-42 so the overflow table
                ' has its own headings; this repeats for every overflow row and rewrites the same
                ' cells each time.
                wsHorariosEmp.Range("A3", "K4").Copy()
                wsHorariosEmp.Range("A41").PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("A5").Copy()
                wsHorariosEmp.Range("A" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("A" + iAuxFilaDest.ToString).Value = F(2)

                'B. Horas
                wsHorariosEmp.Range("B5").Copy()
                wsHorariosEmp.Range("B" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("B" + iAuxFilaDest.ToString).Value = F(6)

                'C. T ENT
                wsHorariosEmp.Range("C6").Copy()
                wsHorariosEmp.Range("C" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("C" + iAuxFilaDest.ToString).Value = F(5)
                wsHorariosEmp.Range("C" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                wsHorariosEmp.Range("C" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                wsHorariosEmp.Range("C" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic

                'H.Inicio Inverno H1
                wsHorariosEmp.Range("D5").Copy()
                wsHorariosEmp.Range("D" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("D" + iAuxFilaDest.ToString).Value = F(7)

                'H.Fin Inverno H1
                wsHorariosEmp.Range("E5").Copy()
                wsHorariosEmp.Range("E" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("E" + iAuxFilaDest.ToString).Value = F(8)

                'T SAL
                wsHorariosEmp.Range("F5").Copy()
                wsHorariosEmp.Range("F" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("F" + iAuxFilaDest.ToString).Value = F(9) 'Turno salida

                'Intervalo
                wsHorariosEmp.Range("F5").Copy()
                wsHorariosEmp.Range("G" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("G" + iAuxFilaDest.ToString).Value = F(10)
                wsHorariosEmp.Range("G" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                wsHorariosEmp.Range("G" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                wsHorariosEmp.Range("G" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic

                'H.Inicio H2
                wsHorariosEmp.Range("H5").Copy()
                wsHorariosEmp.Range("H" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("H" + iAuxFilaDest.ToString).Value = F(11)

                'H.Fin H2
                wsHorariosEmp.Range("I5").Copy()
                wsHorariosEmp.Range("I" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("I" + iAuxFilaDest.ToString).Value = F(12)

                'T_Salida2
                wsHorariosEmp.Range("J5").Copy()
                wsHorariosEmp.Range("J" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("J" + iAuxFilaDest.ToString).Value = F(13)   '9.- Descanso

                '10.- Descanso 1
                wsHorariosEmp.Range("J5").Copy()
                wsHorariosEmp.Range("K" + iAuxFilaDest.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                wsHorariosEmp.Range("K" + iAuxFilaDest.ToString).Value = F(14)
                wsHorariosEmp.Range("K" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                wsHorariosEmp.Range("K" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                wsHorariosEmp.Range("K" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic


                ' Always true inside this branch; the second header band (rows 21-22) is copied to
                ' rows 59-60 above the overflow second table starting at row 61.
                If bMasDe3Turnos Then
                    wsHorariosEmp.Range("A21", "K22").Copy()
                    wsHorariosEmp.Range("A59").PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)

                    ' Unlike the second table on the first page, these rows are formatted by
                    ' pasting the same row-5 and C6 template cells that the first table uses.
                    wsHorariosEmp.Range("A5").Copy()
                    wsHorariosEmp.Range("A" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("A" + iAuxFilaOri.ToString).Value = F(2) 'Código-Denominación para el coordinador
                    'Horas
                    wsHorariosEmp.Range("B5").Copy()
                    wsHorariosEmp.Range("B" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("B" + iAuxFilaOri.ToString).Value = F(6)

                    'C. T ENT
                    wsHorariosEmp.Range("C6").Copy()
                    wsHorariosEmp.Range("C" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("C" + iAuxFilaOri.ToString).Value = F(5)
                    wsHorariosEmp.Range("C" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                    wsHorariosEmp.Range("C" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                    wsHorariosEmp.Range("C" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic

                    'H.Inicio Inverno H1
                    wsHorariosEmp.Range("D5").Copy()
                    wsHorariosEmp.Range("D" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("D" + iAuxFilaOri.ToString).Value = F(15)

                    'H.Fin Inverno H1
                    wsHorariosEmp.Range("E5").Copy()
                    wsHorariosEmp.Range("E" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("E" + iAuxFilaOri.ToString).Value = F(16)

                    'T SAL
                    wsHorariosEmp.Range("F5").Copy()
                    wsHorariosEmp.Range("F" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("F" + iAuxFilaOri.ToString).Value = F(17) 'Turno salida


                    'Intervalo
                    wsHorariosEmp.Range("F5").Copy()
                    wsHorariosEmp.Range("G" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("G" + iAuxFilaOri.ToString).Value = F(18)
                    wsHorariosEmp.Range("G" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                    wsHorariosEmp.Range("G" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                    wsHorariosEmp.Range("G" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic

                    'H.Inicio H2
                    wsHorariosEmp.Range("H5").Copy()
                    wsHorariosEmp.Range("H" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("H" + iAuxFilaOri.ToString).Value = F(19)

                    'H.Fin H2
                    wsHorariosEmp.Range("I5").Copy()
                    wsHorariosEmp.Range("I" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("I" + iAuxFilaOri.ToString).Value = F(20) '7.- H3 Sale


                    'T_Salida2
                    wsHorariosEmp.Range("J5").Copy()
                    wsHorariosEmp.Range("J" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("J" + iAuxFilaOri.ToString).Value = F(21) '8.- Salida2


                    'Columna T Salida 2
                    wsHorariosEmp.Range("J5").Copy()
                    wsHorariosEmp.Range("K" + iAuxFilaOri.ToString).PasteSpecial(XL.XlPasteType.xlPasteAll, XL.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    wsHorariosEmp.Range("K" + iAuxFilaOri.ToString).Value = F(22)  '9.- Descanso
                    wsHorariosEmp.Range("K" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).LineStyle = XL.XlLineStyle.xlContinuous
                    wsHorariosEmp.Range("K" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).Weight = XL.XlBorderWeight.xlMedium
                    wsHorariosEmp.Range("K" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeRight).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic
                End If
            End If
            ' Both cursors advance on every pass, even when there is no second table, so after the
            ' loop each points one row past its last data row.
            iAuxFilaDest += 1
            iAuxFilaOri += 1
            iAux += 1
        Next

        ' A medium top border closes whichever first table was written last, for example row 49
        ' after 20 rows with overflow, so the first-page table ending at row 18 gets no closing
        ' border here; with no data rows the border lands on row 5, directly under the header.
        wsHorariosEmp.Range("A" + iAuxFilaDest.ToString, "K" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeTop).LineStyle = XL.XlLineStyle.xlContinuous
        wsHorariosEmp.Range("A" + iAuxFilaDest.ToString, "K" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeTop).Weight = XL.XlBorderWeight.xlMedium
        wsHorariosEmp.Range("A" + iAuxFilaDest.ToString, "K" + iAuxFilaDest.ToString).Borders(XL.XlBordersIndex.xlEdgeTop).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic

        ' Same closing border for the second table, for example on row 37 after exactly 14 data
        ' rows.
        If bMasDe3Turnos Then
            wsHorariosEmp.Range("A" + iAuxFilaOri.ToString, "K" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeTop).LineStyle = XL.XlLineStyle.xlContinuous
            wsHorariosEmp.Range("A" + iAuxFilaOri.ToString, "K" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeTop).Weight = XL.XlBorderWeight.xlMedium
            wsHorariosEmp.Range("A" + iAuxFilaOri.ToString, "K" + iAuxFilaOri.ToString).Borders(XL.XlBordersIndex.xlEdgeTop).ColorIndex = XL.XlColorIndex.xlColorIndexAutomatic
        End If

        ' Renames the schedule sheet to the localized title plus the year from nudAnyo, using the
        ' same more-than-two-sheets test as at the start but applied to Excel.Sheets.
        If Excel.Sheets.Count > 2 Then 'Que ya estén generada la plantilla de la cabecera
            'Nombre de la Hoja
            sNomHoja = LANG.GetTextoLang("sMsgHorarioTurnos") & " " & nudAnyo.Text
            ' Excel rejects sheet names longer than 31 characters, so the name is cut to at most
            ' 31: a 40-character title keeps its first 31 characters and a shorter one is used
            ' whole.
            Excel.Sheets(3).Name = sNomHoja.Substring(0, Math.Min(31, sNomHoja.Length))
        Else 'no hay plantilla de la cabecera de la empresa
            sTituloHoja = LANG.GetTextoLang("sMsgHorarioTurnos") & " " & nudAnyo.Text
            Excel.Sheets(2).Name = sTituloHoja.Substring(0, Math.Min(31, sTituloHoja.Length))
        End If
        '*************************************************************************************
    End Sub

#End Region


End Class
