' Stand-in for Excel's Range, Interior, Font and Border (Microsoft.Office.Interop.Excel), used because Excel is not available on this machine; NPOI cells and styles do the work.
Imports SS = NPOI.SS.UserModel

Public Class Range
    Friend ReadOnly Ws As Worksheet
    Friend ReadOnly R1, C1, R2, C2 As Integer ' zero-based, inclusive

    Friend Sub New(ws As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
        Me.Ws = ws : Me.R1 = r1 : Me.C1 = c1 : Me.R2 = r2 : Me.C2 = c2
    End Sub

    Private Function RowAt(r As Integer) As IRow
        Return If(Ws.Sh.GetRow(r), Ws.Sh.CreateRow(r))
    End Function

    ''' <summary>The range's cells; missing ones are made only when make is set.</summary>
    Private Iterator Function Cells(make As Boolean) As IEnumerable(Of ICell)
        For r = R1 To R2
            Dim row = If(make, RowAt(r), Ws.Sh.GetRow(r))
            If row Is Nothing Then Continue For
            For c = C1 To C2
                Dim cell = If(make, If(row.GetCell(c), row.CreateCell(c)), row.GetCell(c))
                If cell IsNot Nothing Then Yield cell
            Next
        Next
    End Function

    Friend Sub Restyle(key As String, change As Action(Of ICellStyle))
        For Each c In Cells(True)
            c.CellStyle = Ws.Wb.Styled(c.CellStyle, key, change)
        Next
    End Sub

    Private Shared Function CellValue(c As ICell) As Object
        If c Is Nothing Then Return Nothing
        Select Case c.CellType
            Case CellType.Numeric : Return c.NumericCellValue
            Case CellType.String : Return c.StringCellValue
            Case CellType.Boolean : Return c.BooleanCellValue
        End Select
        Return Nothing
    End Function

    Private Shared Sub Put(c As ICell, v As Object)
        Select Case Type.GetTypeCode(If(v, DBNull.Value).GetType())
            Case TypeCode.DBNull : c.SetCellType(CellType.Blank)
            Case TypeCode.Boolean : c.SetCellValue(CBool(v))
            Case TypeCode.SByte To TypeCode.Decimal : c.SetCellValue(Convert.ToDouble(v))
            Case Else : c.SetCellValue(v.ToString())
        End Select
    End Sub

    ''' <summary>Gets the first cell's value; sets every cell (numbers as numbers, other values as text).</summary>
    Public Property Value As Object
        Get
            ' Only the top-left cell's value comes back here, and a formula cell gives Nothing;
            ' Excel's Value on a range of several cells returns a two-dimensional array, and on a
            ' formula cell the computed result.
            Return CellValue(Ws.Sh.GetRow(R1)?.GetCell(C1))
        End Get
        Set(v As Object)
            For Each c In Cells(True)
                Put(c, v)
            Next
        End Set
    End Property

    Public ReadOnly Property Interior As Interior
        Get
            Return New Interior(Me)
        End Get
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font(Me)
        End Get
    End Property

    Public ReadOnly Property Borders(Index As XlBordersIndex) As Border
        Get
            Return New Border(Me, Index)
        End Get
    End Property

    ''' <summary>Copies the range grown to whole merged areas (a merged cell is copied whole, as Excel does).</summary>
    Public Sub Copy()
        Dim r1 = Me.R1, c1 = Me.C1, r2 = Me.R2, c2 = Me.C2
        For i = 0 To Ws.Sh.NumMergedRegions - 1
            Dim m = Ws.Sh.GetMergedRegion(i)
            If m.FirstRow <= r2 AndAlso m.LastRow >= r1 AndAlso m.FirstColumn <= c2 AndAlso m.LastColumn >= c1 Then
                r1 = Math.Min(r1, m.FirstRow) : c1 = Math.Min(c1, m.FirstColumn) : r2 = Math.Max(r2, m.LastRow) : c2 = Math.Max(c2, m.LastColumn)
            End If
        Next
        Ws.Wb.App.Clipboard = New Range(Ws, r1, c1, r2, c2)
    End Sub

    ''' <summary>Pastes the copied range, its formats and merged areas (xlPasteFormats) and also its values (xlPasteAll),
    ''' with this range's first cell as top left. Operation xlPasteSpecialOperationNone: no arithmetic.</summary>
    Public Sub PasteSpecial(Paste As XlPasteType, Operation As XlPasteSpecialOperation)
        ' The Operation argument is never read in this stub, so any operation pastes plainly,
        ' unlike Excel, which adds, subtracts, multiplies or divides the copied values into the
        ' target.
        Dim src = Ws.Wb.App.Clipboard, sh = src.Ws.Sh
        Dim snap = (From r In Enumerable.Range(0, src.R2 - src.R1 + 1) From c In Enumerable.Range(0, src.C2 - src.C1 + 1)
                    Let cell = sh.GetRow(src.R1 + r)?.GetCell(src.C1 + c)
                    Select r, c, Style = If(cell?.CellStyle, Ws.Wb.Book.GetCellStyleAt(15)), Val = CellValue(cell)).ToList()
        Dim merges = (From i In Enumerable.Range(0, sh.NumMergedRegions) Let m = sh.GetMergedRegion(i)
                      Where m.FirstRow >= src.R1 AndAlso m.LastRow <= src.R2 AndAlso m.FirstColumn >= src.C1 AndAlso m.LastColumn <= src.C2
                      Select m).ToList()
        Dim dr = R1 - src.R1, dc = C1 - src.C1
        Call New Range(Ws, R1, C1, src.R2 + dr, src.C2 + dc).Unmerge()
        For Each x In snap
            Dim row = RowAt(R1 + x.r)
            Dim cell = If(row.GetCell(C1 + x.c), row.CreateCell(C1 + x.c))
            cell.CellStyle = x.Style
            If Paste = XlPasteType.xlPasteAll Then Put(cell, x.Val)
        Next
        For Each m In merges
            Ws.Sh.AddMergedRegion(New CellRangeAddress(m.FirstRow + dr, m.LastRow + dr, m.FirstColumn + dc, m.LastColumn + dc))
        Next
    End Sub

    Public Sub Merge()
        Unmerge()
        ' Every cell keeps its value when merged here; Excel keeps only the upper-left value of
        ' the merged area and clears the others.
        Ws.Sh.AddMergedRegion(New CellRangeAddress(R1, R2, C1, C2))
    End Sub

    ''' <summary>Removes the merged areas that overlap the range.</summary>
    Private Sub Unmerge()
        For i = Ws.Sh.NumMergedRegions - 1 To 0 Step -1
            Dim m = Ws.Sh.GetMergedRegion(i)
            If m.FirstRow <= R2 AndAlso m.LastRow >= R1 AndAlso m.FirstColumn <= C2 AndAlso m.LastColumn >= C1 Then Ws.Sh.RemoveMergedRegion(i)
        Next
    End Sub

    Public WriteOnly Property MergeCells As Boolean
        Set(v As Boolean)
            If v Then Merge() Else Unmerge()
        End Set
    End Property

    Public WriteOnly Property HorizontalAlignment As XlHAlign
        Set(v As XlHAlign)
            ' Any alignment other than left throws here, while Excel accepts every XlHAlign value;
            ' the same holds below for any vertical alignment other than bottom.
            If v <> XlHAlign.xlHAlignLeft Then Throw New NotSupportedException(v.ToString())
            Restyle("HL", Sub(s) s.Alignment = SS.HorizontalAlignment.Left)
        End Set
    End Property

    Public WriteOnly Property VerticalAlignment As XlVAlign
        Set(v As XlVAlign)
            If v <> XlVAlign.xlVAlignBottom Then Throw New NotSupportedException(v.ToString())
            Restyle("VB", Sub(s) s.VerticalAlignment = SS.VerticalAlignment.Bottom)
        End Set
    End Property

    Public WriteOnly Property WrapText As Boolean
        Set(v As Boolean)
            Restyle("W" & v, Sub(s) s.WrapText = v)
        End Set
    End Property

    Public WriteOnly Property ShrinkToFit As Boolean
        Set(v As Boolean)
            Restyle("S" & v, Sub(s) s.ShrinkToFit = v)
        End Set
    End Property

    ''' <summary>Text angle in degrees.</summary>
    Public WriteOnly Property Orientation As Integer
        Set(v As Integer)
            Restyle("O" & v, Sub(s) s.Rotation = CShort(v))
        End Set
    End Property

    Public WriteOnly Property IndentLevel As Integer
        Set(v As Integer)
            Restyle("I" & v, Sub(s) s.Indention = CShort(v))
        End Set
    End Property

    ''' <summary>Only False is called, which is how a .xls cell format always is.</summary>
    Public WriteOnly Property AddIndent As Boolean
        Set(v As Boolean)
            If v Then Throw New NotSupportedException("AddIndent")
        End Set
    End Property

    ''' <summary>Only xlContext is called, the reading order every cell format here has.</summary>
    Public WriteOnly Property ReadingOrder As Constants
        Set(v As Constants)
            If v <> Constants.xlContext Then Throw New NotSupportedException(v.ToString())
        End Set
    End Property

    Public Sub ClearContents()
        For Each c In Cells(False)
            c.SetCellType(CellType.Blank)
        Next
    End Sub

    Public Sub ClearFormats()
        Unmerge()
        For Each c In Cells(False)
            c.CellStyle = Ws.Wb.Book.GetCellStyleAt(15)
        Next
    End Sub

    Public Sub ClearComments()
        For Each c In Cells(False)
            c.RemoveCellComment()
        Next
    End Sub

    Public WriteOnly Property RowHeight As Double
        Set(v As Double)
            For r = R1 To R2
                RowAt(r).HeightInPoints = CSng(v)
            Next
        End Set
    End Property
End Class

Public Class Interior
    Private ReadOnly Rg As Range

    Friend Sub New(rg As Range)
        Me.Rg = rg
    End Sub

    ''' <summary>Excel's colour number, RGB(r, g, b) = r + 256 g + 65536 b, as a solid fill.</summary>
    Public WriteOnly Property Color As Integer
        Set(v As Integer)
            Dim i = Rg.Ws.Wb.PaletteIndex(v)
            Rg.Restyle("C" & i, Sub(s)
                                     s.FillForegroundColor = i
                                     s.FillPattern = FillPattern.SolidForeground
                                 End Sub)
        End Set
    End Property
End Class

Public Class Font
    Private ReadOnly Rg As Range

    Friend Sub New(rg As Range)
        Me.Rg = rg
    End Sub

    Private Sub SetFont(key As String, change As Action(Of IFont))
        Dim book = Rg.Ws.Wb.Book
        Rg.Restyle(key, Sub(s)
                            Dim f = book.CreateFont()
                            f.CloneStyleFrom(s.GetFont(book))
                            change(f)
                            s.SetFont(f)
                        End Sub)
    End Sub

    Public WriteOnly Property Bold As Boolean
        Set(v As Boolean)
            SetFont("FB" & v, Sub(f) f.Boldweight = If(v, 700S, 400S))
        End Set
    End Property

    Public WriteOnly Property Size As Double
        Set(v As Double)
            SetFont("FS" & v, Sub(f) f.FontHeightInPoints = v)
        End Set
    End Property
End Class

''' <summary>One edge of a range: the cells along it get that side's line.</summary>
Public Class Border
    Private ReadOnly Edge As Range
    Private ReadOnly Side As String

    Friend Sub New(rg As Range, index As XlBordersIndex)
        Side = index.ToString().Substring(6) ' xlEdgeLeft -> Left
        Select Case index
            Case XlBordersIndex.xlEdgeLeft : Edge = New Range(rg.Ws, rg.R1, rg.C1, rg.R2, rg.C1)
            Case XlBordersIndex.xlEdgeRight : Edge = New Range(rg.Ws, rg.R1, rg.C2, rg.R2, rg.C2)
            Case XlBordersIndex.xlEdgeTop : Edge = New Range(rg.Ws, rg.R1, rg.C1, rg.R1, rg.C2)
            Case Else : Edge = New Range(rg.Ws, rg.R2, rg.C1, rg.R2, rg.C2)
        End Select
    End Sub

    Private Sub SetLine(key As String, line As Func(Of BorderStyle, BorderStyle))
        Edge.Restyle(key & Side, Sub(s) CallByName(s, "Border" & Side, CallType.Let, line(CType(CallByName(s, "Border" & Side, CallType.Get), BorderStyle))))
    End Sub

    ''' <summary>xlContinuous: a solid line, thin unless the edge has a solid line already.</summary>
    Public WriteOnly Property LineStyle As XlLineStyle
        Set(v As XlLineStyle)
            ' Any line style but continuous throws here, while Excel also accepts dashed, dotted,
            ' double and none.
            If v <> XlLineStyle.xlContinuous Then Throw New NotSupportedException(v.ToString())
            SetLine("L", Function(b) If({BorderStyle.Hair, BorderStyle.Thin, BorderStyle.Medium, BorderStyle.Thick}.Contains(b), b, BorderStyle.Thin))
        End Set
    End Property

    ''' <summary>xlHairline 1, xlThin 2, xlMedium (the program also passes 3 for it), xlThick 4.</summary>
    Public WriteOnly Property Weight As XlBorderWeight
        Set(v As XlBorderWeight)
            Dim line As BorderStyle
            Select Case CInt(v)
                Case 1 : line = BorderStyle.Hair
                Case 2 : line = BorderStyle.Thin
                Case 3, XlBorderWeight.xlMedium : line = BorderStyle.Medium
                Case 4 : line = BorderStyle.Thick
                Case Else : Throw New NotSupportedException(v.ToString())
            End Select
            SetLine("W" & line, Function(b) line)
        End Set
    End Property

    ''' <summary>xlColorIndexAutomatic, or Excel's palette index 1-56 (slots 8-63 of the file's palette).</summary>
    Public WriteOnly Property ColorIndex As XlColorIndex
        Set(v As XlColorIndex)
            Dim i = If(v = XlColorIndex.xlColorIndexAutomatic, NPOI.HSSF.Util.HSSFColor.Automatic.Index, CShort(v + 7))
            Edge.Restyle("K" & i & Side, Sub(s) CallByName(s, Side & "BorderColor", CallType.Let, i))
        End Set
    End Property
End Class
