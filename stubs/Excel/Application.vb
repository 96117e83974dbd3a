' Stand-in for Excel's Application, Workbooks, Workbook, Sheets and Worksheet (Microsoft.Office.Interop.Excel), used because Excel is not available on this machine; NPOI reads and writes the .xls files.
Imports NPOI.HSSF.UserModel

Public Class Application
    Public ReadOnly Property Workbooks As Workbooks
    Public Property DisplayAlerts As Boolean = True
    Friend Clipboard As Range
    Private _visible As Boolean

    Public Sub New()
        Workbooks = New Workbooks(Me)
    End Sub

    ''' <summary>The sheets of the active workbook, the one opened last.</summary>
    Public ReadOnly Property Sheets As Sheets
        Get
            Return Workbooks.List.Last().Worksheets
        End Get
    End Property

    ''' <summary>Showing Excel shows its open workbooks: each file goes to the desktop's opener (xdg-open).</summary>
    Public Property Visible As Boolean
        Get
            Return _visible
        End Get
        Set(value As Boolean)
            _visible = value
            If Not value Then Return
            For Each f In Workbooks.List.Select(Function(w) w.FullName).Distinct()
                Try
                    Process.Start("xdg-open", """" & f & """")
                Catch ex As ComponentModel.Win32Exception ' no opener on this desktop
                End Try
            Next
        End Set
    End Property

    Public Sub Quit()
        Workbooks.Close()
    End Sub
End Class

Public Class ApplicationClass
    Inherits Application
End Class

Public Class Workbooks
    Friend ReadOnly List As New List(Of Workbook)
    Private ReadOnly App As Application

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    Public Function Open(Filename As String) As Workbook
        Dim wb As New Workbook(App, Filename)
        List.Add(wb)
        Return wb
    End Function

    Public Sub Close()
        List.Clear()
    End Sub
End Class

Public Class Workbook
    Friend ReadOnly App As Application
    Friend ReadOnly Book As HSSFWorkbook
    Public ReadOnly Property Worksheets As Sheets
    Public ReadOnly Property FullName As String
    Private ReadOnly Styles As New Dictionary(Of String, ICellStyle)
    Private ReadOnly UsedColours As New HashSet(Of Short) From {8, 9}

    Friend Sub New(app As Application, path As String)
        Me.App = app
        _FullName = LocalPath(path)
        Using fs = IO.File.OpenRead(_FullName)
            Book = New HSSFWorkbook(fs)
        End Using
        Worksheets = New Sheets(Me)
        For i = 0 To Book.NumCellStyles - 1
            Dim s = Book.GetCellStyleAt(CShort(i))
            UsedColours.UnionWith({s.FillForegroundColor, s.FillBackgroundColor, s.TopBorderColor, s.BottomBorderColor,
                                   s.LeftBorderColor, s.RightBorderColor, s.GetFont(Book).Color})
        Next
    End Sub

    ''' <summary>Writes the workbook to Filename (.xls added when missing), overwriting it; the workbook then is that file.</summary>
    Public Sub SaveAs(Filename As String)
        Dim f = LocalPath(Filename)
        If Not f.EndsWith(".xls", StringComparison.OrdinalIgnoreCase) Then f &= ".xls"
        Using fs As New IO.FileStream(f, IO.FileMode.Create)
            Book.Write(fs)
        End Using
        _FullName = f
    End Sub

    Public Sub Close()
        App.Workbooks.List.Remove(Me)
    End Sub

    Private Shared Function LocalPath(p As String) As String
        Return p.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>The style old with one change (named by key), made once and reused.</summary>
    Friend Function Styled(old As ICellStyle, key As String, change As Action(Of ICellStyle)) As ICellStyle
        Dim s As ICellStyle = Nothing
        If Not Styles.TryGetValue(old.Index & key, s) Then
            s = Book.CreateCellStyle()
            s.CloneStyleFrom(old)
            change(s)
            Styles(old.Index & key) = s
        End If
        Return s
    End Function

    ''' <summary>Palette slot for Excel's colour number r + 256 g + 65536 b: a slot of that colour, else a free slot set
    ''' to it, else the nearest colour.</summary>
    Friend Function PaletteIndex(rgb As Integer) As Short
        Dim r = CByte(rgb And 255), g = CByte((rgb >> 8) And 255), b = CByte((rgb >> 16) And 255)
        Dim pal = Book.GetCustomPalette()
        Dim hit = pal.FindColor(r, g, b)
        If hit IsNot Nothing Then UsedColours.Add(hit.Indexed) : Return hit.Indexed
        For i As Short = 63 To 10 Step -1
            If UsedColours.Add(i) Then pal.SetColorAtIndex(i, r, g, b) : Return i
        Next
        Return pal.FindSimilarColor(r, g, b).Indexed
    End Function
End Class

Public Class Sheets
    Private ReadOnly Wb As Workbook

    Friend Sub New(wb As Workbook)
        Me.Wb = wb
    End Sub

    Default Public ReadOnly Property Item(Index As Integer) As Worksheet
        Get
            Return New Worksheet(Wb, Wb.Book.GetSheetAt(Index - 1))
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Wb.Book.NumberOfSheets
        End Get
    End Property
End Class

Public Class Worksheet
    Friend ReadOnly Wb As Workbook
    Friend ReadOnly Sh As ISheet
    Public ReadOnly Property HPageBreaks As HPageBreaks

    Friend Sub New(wb As Workbook, sh As ISheet)
        Me.Wb = wb
        Me.Sh = sh
        HPageBreaks = New HPageBreaks(sh)
    End Sub

    Private ReadOnly Property Index As Integer
        Get
            Return Wb.Book.GetSheetIndex(Sh)
        End Get
    End Property

    Public Property Name As String
        Get
            Return Sh.SheetName
        End Get
        Set(value As String)
            Wb.Book.SetSheetName(Index, value)
        End Set
    End Property

    Public Sub Delete()
        Wb.Book.RemoveSheetAt(Index)
    End Sub

    Public Sub [Select]()
        Wb.Book.SetActiveSheet(Index)
        Wb.Book.SetSelectedTab(Index)
    End Sub

    ''' <summary>Range("B2"), Range("A1:K4") or Range("A20", "K23"); a second argument that is no text (Type.Missing) is ignored.</summary>
    Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Get
            Dim a = CellRangeAddress.ValueOf(CStr(Cell1))
            Dim b = If(TypeOf Cell2 Is String, CellRangeAddress.ValueOf(CStr(Cell2)), a)
            Return New Range(Me, Math.Min(a.FirstRow, b.FirstRow), Math.Min(a.FirstColumn, b.FirstColumn),
                             Math.Max(a.LastRow, b.LastRow), Math.Max(a.LastColumn, b.LastColumn))
        End Get
    End Property
End Class

Public Class HPageBreaks
    Private ReadOnly Sh As ISheet

    Friend Sub New(sh As ISheet)
        Me.Sh = sh
    End Sub

    ''' <summary>A manual page break above the first row of Before.</summary>
    Public Sub Add(Before As Range)
        Sh.SetRowBreak(Before.R1 - 1)
    End Sub
End Class
