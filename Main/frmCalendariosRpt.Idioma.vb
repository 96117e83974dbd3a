' Writes localized month titles and weekday headings into fixed cells of the worksheet held in the
' form's sheet field. The calendar there is laid out as twelve month blocks, four across and three
' down. Each block starts eight columns after the one to its left (B, J, R, Z) and nine rows below
' the one above (rows 2, 11, 20). The seven day headings sit in the row under each title. All text
' comes from LANG.GetTextoLang by message key, so sheet must already point at the report worksheet
' before either routine runs.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop

Partial Public Class frmCalendariosRpt
	
	''' <summary>
	''' Turns a 1-based column number into spreadsheet column letters for columns 1 to 52, e.g. 3
	''' gives Chr(67) = "C".
	''' </summary>
	Private Function LetraCol(ByVal iCol As Integer) As String
		
		If iCol <= 26 Then
			LetraCol = Chr(iCol + 64)
		Else
			' Handles the two-letter range: 27 gives "A" & Chr(65) = "AA", and 32 gives "AF", the
			' last day column used by the calendar.
			LetraCol = "A" & Chr(iCol - 27 + 65)
		End If
		
	End Function
	
	''' <summary>
	''' Month titles go in the first column of each block, read left to right and then top to
	''' bottom, so January is B2 and December is Z20.
	''' </summary>
	Private Sub cambiarIdiomaMeses()
		
		sheet.Range("B2").value = LANG.GetTextoLang("sMsgEnero")
		sheet.Range("J2").value = LANG.GetTextoLang("sMsgFebrero")
		sheet.Range("R2").value = LANG.GetTextoLang("sMsgMarzo")
		sheet.Range("Z2").value = LANG.GetTextoLang("sMsgAbril")
		
		sheet.Range("B11").value = LANG.GetTextoLang("sMsgMayo")
		sheet.Range("J11").value = LANG.GetTextoLang("sMsgJunio")
		sheet.Range("R11").value = LANG.GetTextoLang("sMsgJulio")
		sheet.Range("Z11").value = LANG.GetTextoLang("sMsgAgosto")
		
		sheet.Range("B20").value = LANG.GetTextoLang("sMsgSeptiembre")
		sheet.Range("J20").value = LANG.GetTextoLang("sMsgOctubre")
		sheet.Range("R20").value = LANG.GetTextoLang("sMsgNoviembre")
		sheet.Range("Z20").value = LANG.GetTextoLang("sMsgDiciembre")
		
	End Sub
	
	''' <summary>
	''' Fills the weekday row of each block, one row below its title, with Monday in the block's
	''' first column through Sunday six columns to the right.
	''' </summary>
	Private Sub cambiarIdiomaDias()
		
		' In VB.NET every name in this Dim is typed String, not only the last one.
		Dim sLu, sMa, sMier, sJue, sVie, sSa, sDo As String
		' Each key is looked up once and the text is reused for all twelve blocks.
		sLu = LANG.GetTextoLang("sMsgLu")
		sMa = LANG.GetTextoLang("sMsgMa")
		sMier = LANG.GetTextoLang("sMsgMier")
		sJue = LANG.GetTextoLang("sMsgJue")
		sVie = LANG.GetTextoLang("sMsgVie")
		sSa = LANG.GetTextoLang("sMsgSa")
		sDo = LANG.GetTextoLang("sMsgDo")
		
		'PONER NOMBRE DE DIA
		'Lunes
		sheet.Range("B3").value = sLu
		' Writes are grouped by weekday, and each weekday is written to rows 3, 12 and 21 across
		' the four block columns.
		sheet.Range("J3").value = sLu
		sheet.Range("R3").value = sLu
		sheet.Range("Z3").value = sLu
		
		sheet.Range("B12").value = sLu
		sheet.Range("J12").value = sLu
		sheet.Range("R12").value = sLu
		sheet.Range("Z12").value = sLu
		
		sheet.Range("B21").value = sLu
		sheet.Range("J21").value = sLu
		sheet.Range("R21").value = sLu
		sheet.Range("Z21").value = sLu
		
		'Martes
		sheet.Range("C3").value = sMa
		sheet.Range("K3").value = sMa
		sheet.Range("S3").value = sMa
		sheet.Range("AA3").value = sMa
		
		sheet.Range("C12").value = sMa
		sheet.Range("K12").value = sMa
		sheet.Range("S12").value = sMa
		sheet.Range("AA12").value = sMa
		
		sheet.Range("C21").value = sMa
		sheet.Range("K21").value = sMa
		sheet.Range("S21").value = sMa
		sheet.Range("AA21").value = sMa
		
		'Miércoles
		sheet.Range("D3").value = sMier
		sheet.Range("L3").value = sMier
		sheet.Range("T3").value = sMier
		sheet.Range("AB3").value = sMier
		
		sheet.Range("D12").value = sMier
		sheet.Range("L12").value = sMier
		sheet.Range("T12").value = sMier
		sheet.Range("AB12").value = sMier
		
		sheet.Range("D21").value = sMier
		sheet.Range("L21").value = sMier
		sheet.Range("T21").value = sMier
		sheet.Range("AB21").value = sMier
		
		'Jueves
		sheet.Range("E3").value = sJue
		sheet.Range("M3").value = sJue
		sheet.Range("U3").value = sJue
		sheet.Range("AC3").value = sJue
		
		sheet.Range("E12").value = sJue
		sheet.Range("M12").value = sJue
		sheet.Range("U12").value = sJue
		sheet.Range("AC12").value = sJue
		
		sheet.Range("E21").value = sJue
		sheet.Range("M21").value = sJue
		sheet.Range("U21").value = sJue
		sheet.Range("AC21").value = sJue
		
		'Viernes
		sheet.Range("F3").value = sVie
		sheet.Range("N3").value = sVie
		sheet.Range("V3").value = sVie
		sheet.Range("AD3").value = sVie
		
		sheet.Range("F12").value = sVie
		sheet.Range("N12").value = sVie
		sheet.Range("V12").value = sVie
		sheet.Range("AD12").value = sVie
		
		sheet.Range("F21").value = sVie
		sheet.Range("N21").value = sVie
		sheet.Range("V21").value = sVie
		sheet.Range("AD21").value = sVie
		
		'Sábado
		sheet.Range("G3").value = sSa
		sheet.Range("O3").value = sSa
		sheet.Range("W3").value = sSa
		sheet.Range("AE3").value = sSa
		
		sheet.Range("G12").value = sSa
		sheet.Range("O12").value = sSa
		sheet.Range("W12").value = sSa
		sheet.Range("AE12").value = sSa
		
		sheet.Range("G21").value = sSa
		sheet.Range("O21").value = sSa
		sheet.Range("W21").value = sSa
		sheet.Range("AE21").value = sSa
		
		'Domingo
		sheet.Range("H3").value = sDo
		' Sunday lands in the seventh column of each block: H, P, X and AF.
		sheet.Range("P3").value = sDo
		sheet.Range("X3").value = sDo
		sheet.Range("AF3").value = sDo
		
		sheet.Range("H12").value = sDo
		sheet.Range("P12").value = sDo
		sheet.Range("X12").value = sDo
		sheet.Range("AF12").value = sDo
		
		sheet.Range("H21").value = sDo
		sheet.Range("P21").value = sDo
		sheet.Range("X21").value = sDo
		sheet.Range("AF21").value = sDo
		
	End Sub
	
End Class
