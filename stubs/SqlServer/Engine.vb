' Stand-in for SQL Server used because SQL Server is not available on this machine: T-SQL rewritten for SQLite.
Imports Mono.Data.Sqlite

Class Col
    Public Name As String, Kind As Char, Size, Prec, Scale As Integer
End Class

Class Result
    Public Cols As Col(), Rows As New List(Of Object()), Count As Long = -1
End Class

Class Engine
    Implements IDisposable
    Public Shared ReadOnly Lock As New Object
    Const IC As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Shared ReadOnly DateFormats As String() = {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss",
        "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm", "yyyyMMdd HH:mm:ss.FFF", "yyyy-MM-dd HH:mm",
        "M/d/yyyy", "M/d/yyyy H:m", "M/d/yyyy H:m:s", "M/d/yyyy H:m:s.FFF", "M/d/yyyy h:m:s tt", "H:m", "H:m:s"}
    Private ReadOnly cn As SqliteConnection

    Shared Function FileOf(db As String) As String
        Dim f = Directory.GetFiles(Cfg("data"), "*.db").FirstOrDefault(Function(x) Path.GetFileNameWithoutExtension(x).Equals(db, StringComparison.OrdinalIgnoreCase))
        Return If(f, Path.Combine(Cfg("data"), db & ".db"))
    End Function
    Shared Function Exists(db As String) As Boolean
        Return File.Exists(FileOf(db))
    End Function

    Sub New(db As String)
        cn = New SqliteConnection("Data Source=" & FileOf(db))
        cn.Open()
        Exec("PRAGMA synchronous=OFF")
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        cn.Dispose()
    End Sub

    ' Creates the database from the schema files (name order, batches split at GO lines) when it is missing.
    Shared Sub Prepare(db As String, fresh As Boolean)
        SqliteFunction.RegisterFunction(GetType(FnDate))
        SqliteFunction.RegisterFunction(GetType(FnFormat))
        SqliteFunction.RegisterFunction(GetType(CollCI))
        If fresh AndAlso Exists(db) Then File.Delete(FileOf(db))
        If Exists(db) Then Return
        Using e As New Engine(db)
            e.Exec("CREATE TABLE INFORMATION_SCHEMA_COLUMNS (TABLE_NAME NVARCHAR(128) COLLATE NOCASE, COLUMN_NAME NVARCHAR(128) COLLATE NOCASE, ORDINAL_POSITION INT, " &
                   "IS_NULLABLE VARCHAR(3), DATA_TYPE NVARCHAR(128), CHARACTER_MAXIMUM_LENGTH INT, NUMERIC_PRECISION INT, NUMERIC_SCALE INT)")
            e.Exec("CREATE TABLE _procs (name TEXT PRIMARY KEY COLLATE NOCASE, params TEXT, body TEXT)")
            If Not Directory.Exists(Cfg("schema")) Then Console.WriteLine("No schema folder " & Cfg("schema")) : Return
            e.Exec("BEGIN")
            For Each f In Directory.GetFiles(Cfg("schema"), "*.sql").OrderBy(Function(x) x, StringComparer.Ordinal)
                For Each batch In Regex.Split(File.ReadAllText(f), "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                    Try
                        e.Run(batch, Nothing, New List(Of Result))
                    Catch ex As Exception
                        Console.WriteLine(Path.GetFileName(f) & ": " & Msg(ex) & vbLf & batch.Trim())
                    End Try
                Next
            Next
            e.Exec("COMMIT")
        End Using
        Console.WriteLine("Created " & FileOf(db) & " from " & Cfg("schema"))
    End Sub

    Function Exec(sql As String, ParamArray p As Object()) As Object
        Using c As New SqliteCommand(sql, cn)
            For i = 0 To p.Length - 1 : c.Parameters.AddWithValue("@" & i, p(i)) : Next
            Return c.ExecuteScalar()
        End Using
    End Function

    Shared Function Msg(ex As Exception) As String
        Dim s = ex.Message.Replace(vbCr, "").Split(ChrW(10)).Last()
        ' Only missing-table and missing-column messages are reworded as SQL Server gives them;
        ' every other error keeps SQLite's own text.
        s = Regex.Replace(s, "^no such table: (?:main\.)?(.*)$", "Invalid object name '$1'.")
        Return Regex.Replace(s, "^no such column: (.*)$", "Invalid column name '$1'.")
    End Function

    ' A batch: literals out of the way, split into statements, each run in turn.
    Sub Run(sql As String, prm As Dictionary(Of String, Object), res As List(Of Result))
        Dim L As New List(Of String), code = Prep(sql, L)
        Dim parts = If(Regex.IsMatch(code, "^\s*CREATE\s+PROC", IC), {code}, Regex.Split(code,
            ";|(?=\n\s*(?:INSERT|UPDATE|DELETE|CREATE|DROP|EXEC|EXECUTE|DECLARE|SET\s+(?:IDENTITY_INSERT|NOCOUNT))\b)|(?=\bSELECT\s+(?:SCOPE_IDENTITY|@@IDENTITY)\b)", IC))
        For Each st In parts.Select(Function(x) x.Trim()).Where(Function(x) x <> "")
            Dim kw = Regex.Match(st, "^\w+").Value.ToUpperInvariant(), m As Match
            Select Case kw
                ' These statements are dropped in this stub: USE does not switch database, PRINT
                ' yields no message, and SET options such as DATEFIRST or IDENTITY_INSERT have no
                ' effect, unlike SQL Server.
                Case "SET", "USE", "PRINT", "GO"
                Case "BEGIN", "COMMIT", "ROLLBACK"
                    Exec(kw)
                Case "EXEC", "EXECUTE"
                    m = Regex.Match(st, "^EXEC(?:UTE)?\s+([\w"".]+)\s*(.*)$", IC)
                    Dim a As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), i = 0
                    For Each x In SplitTop(m.Groups(2).Value).Where(Function(y) y.Trim() <> "")
                        Dim k = Regex.Match(x.Trim(), "^(@\w+)\s*=\s*(.+)$", IC)
                        If k.Success Then a(k.Groups(1).Value) = Lit(k.Groups(2).Value, L, prm) Else a("#" & i) = Lit(x, L, prm)
                        i += 1
                    Next
                    CallProc(m.Groups(1).Value, a, res)
                Case Else
                    If Regex.IsMatch(st, "^CREATE\s+TABLE\b", IC) Then
                        CreateTable(st, L)
                    ElseIf Regex.IsMatch(st, "^CREATE\s+PROC", IC) Then
                        m = Regex.Match(st, "^CREATE\s+PROC(?:EDURE)?\s+([\w"".]+)\s*(.*?)\bAS\b(.*)$", IC)
                        Dim body = m.Groups(3).Value.Trim(), b = Regex.Match(body, "^BEGIN\b(.*)\bEND\s*$", IC)
                        Exec("INSERT OR REPLACE INTO _procs VALUES (@0, @1, @2)", Unq(m.Groups(1).Value),
                             Restore(m.Groups(2).Value, L).Trim().TrimStart("("c).TrimEnd(")"c), Restore(If(b.Success, b.Groups(1).Value, body), L))
                    Else
                        res.Add(Query(Restore(Rewrite(st, L), L), prm, kw))
                    End If
            End Select
        Next
    End Sub

    Sub CallProc(name As String, args As Dictionary(Of String, Object), res As List(Of Result))
        Dim r = Query("SELECT params, body FROM _procs WHERE name = @name", New Dictionary(Of String, Object) From {{"@name", Unq(name)}}, "")
        If r.Rows.Count = 0 Then Throw New Exception("Could not find stored procedure '" & Unq(name) & "'.")
        Dim p As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), i = 0, L As New List(Of String)
        For Each d In SplitTop(Prep(If(r.Rows(0)(0), ""), L)).Where(Function(x) x.Trim() <> "")
            Dim k = Regex.Match(d.Trim(), "^(@\w+)[^=]*(?:=\s*(.+))?$", IC), v As Object = Nothing
            ' A parameter with neither an argument nor a default gets NULL here, whereas SQL
            ' Server fails because the procedure expects a parameter that was not supplied; values
            ' are only copied in, so OUTPUT parameters never reach the caller.
            p(k.Groups(1).Value) = If(args.TryGetValue(k.Groups(1).Value, v) OrElse args.TryGetValue("#" & i, v), v,
                                     If(k.Groups(2).Success, Lit(k.Groups(2).Value, L, Nothing), DBNull.Value))
            i += 1
        Next
        Run(r.Rows(0)(1), p, res)
    End Sub

    Function Lit(t As String, L As List(Of String), prm As Dictionary(Of String, Object)) As Object
        t = t.Trim()
        Dim m = Regex.Match(t, "^\x01(\d+)\x02$"), lv As Long, dv As Double, v As Object = Nothing
        If m.Success Then Return L(CInt(m.Groups(1).Value))
        If t.ToUpperInvariant() = "NULL" Then Return DBNull.Value
        If Long.TryParse(t, NumberStyles.Integer, Inv, lv) Then Return lv
        If Double.TryParse(t, NumberStyles.Float, Inv, dv) Then Return dv
        If prm IsNot Nothing AndAlso prm.TryGetValue(t, v) Then Return v
        Return t
    End Function

    ' Runs one SQLite statement; rows are read whole so that each column's TDS type can be chosen.
    Function Query(sql As String, prm As Dictionary(Of String, Object), kw As String) As Result
        Using c As New SqliteCommand(sql, cn)
            If prm IsNot Nothing Then
                For Each kv In prm.Where(Function(y) y.Key.StartsWith("@"))
                    Dim v = kv.Value
                    If TypeOf v Is Date Then v = Canon(v)
                    If TypeOf v Is Boolean Then v = If(v, 1L, 0L)
                    If TypeOf v Is Decimal Then v = CDbl(v)
                    If TypeOf v Is TimeSpan OrElse TypeOf v Is Guid Then v = v.ToString()
                    c.Parameters.AddWithValue(kv.Key, v)
                Next
            End If
            Dim x As New Result
            Using r = c.ExecuteReader()
                Dim n = r.FieldCount
                If n > 0 Then
                    Dim decl = Enumerable.Range(0, n).Select(Function(i) r.GetDataTypeName(i)).ToArray()
                    While r.Read()
                        Dim row(n - 1) As Object
                        For i = 0 To n - 1 : row(i) = r.GetValue(i) : Next
                        x.Rows.Add(row)
                    End While
                    x.Cols = Enumerable.Range(0, n).Select(Function(i) MakeCol(r.GetName(i), decl(i), x.Rows, i)).ToArray()
                    x.Count = x.Rows.Count
                End If
                r.Close()
                If n = 0 AndAlso (kw = "INSERT" OrElse kw = "UPDATE" OrElse kw = "DELETE") Then x.Count = r.RecordsAffected
            End Using
            Return x
        End Using
    End Function

    ' The column's TDS type: from its declared T-SQL type, else from the values; values converted to it.
    Shared Function MakeCol(name As String, decl As String, rows As List(Of Object()), i As Integer) As Col
        Dim c As New Col With {.Name = If(Regex.IsMatch(name, "^[A-Za-z_@#][\w@#$]*$"), name, ""), .Kind = "s"c, .Size = 4}
        Dim t = Regex.Match(If(decl, ""), "^\s*(\w+)\s*(?:\(\s*(\d+)\s*(?:,\s*(\d+))?)?")
        Dim vals = rows.Select(Function(r) r(i)).Where(Function(v) v IsNot Nothing AndAlso Not IsDBNull(v)).ToList()
        Select Case t.Groups(1).Value.ToUpperInvariant()
            Case "INT", "INTEGER" : c.Kind = "i"c
            Case "BIGINT" : c.Kind = "i"c : c.Size = 8
            Case "SMALLINT" : c.Kind = "i"c : c.Size = 2
            Case "TINYINT" : c.Kind = "i"c : c.Size = 1
            Case "BIT", "BOOLEAN" : c.Kind = "b"c
            Case "DATETIME", "SMALLDATETIME", "DATE", "DATETIME2" : c.Kind = "d"c
            Case "FLOAT", "REAL", "DOUBLE" : c.Kind = "f"c
            Case "DECIMAL", "NUMERIC", "MONEY"
                c.Kind = "m"c
                c.Prec = If(t.Groups(2).Success, CInt(t.Groups(2).Value), If(t.Groups(1).Value.ToUpper() = "MONEY", 19, 18))
                c.Scale = If(t.Groups(3).Success, CInt(t.Groups(3).Value), If(t.Groups(1).Value.ToUpper() = "MONEY", 4, 0))
            Case "NVARCHAR", "VARCHAR", "NCHAR", "CHAR", "NTEXT", "TEXT"
            Case Else
                If vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short) Then
                    c.Kind = "i"c
                ElseIf vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal) Then
                    c.Kind = "f"c
                ElseIf vals.All(Function(v) TypeOf v Is Date OrElse TypeOf v Is String AndAlso Regex.IsMatch(v, "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d(\.\d+)?$")) Then
                    c.Kind = "d"c
                End If
        End Select
        If c.Kind = "i"c AndAlso c.Size = 4 AndAlso vals.Any(Function(v) Math.Abs(CDbl(v)) > Integer.MaxValue) Then c.Size = 8
        For Each r In rows
            Dim v = r(i)
            If v Is Nothing OrElse IsDBNull(v) Then r(i) = Nothing : Continue For
            Select Case c.Kind
                Case "i"c : r(i) = Convert.ToInt64(v, Inv)
                Case "b"c : r(i) = If(TypeOf v Is String, v.Trim() = "1" OrElse v.Trim().ToLower() = "true", Convert.ToBoolean(v, Inv))
                Case "d"c
                    Dim d = ToDate(v)
                    If Not d.HasValue Then Throw New Exception("Conversion failed when converting date and/or time from character string.")
                    r(i) = d.Value
                Case "f"c : r(i) = Convert.ToDouble(v, Inv)
                Case "m"c : r(i) = Convert.ToDecimal(v, Inv)
                Case Else
                    r(i) = If(TypeOf v Is Date, Canon(v), If(TypeOf v Is Double, CDbl(v).ToString("R", Inv), If(TypeOf v Is Boolean, If(v, "1", "0"),
                        If(TypeOf v Is Byte(), BitConverter.ToString(v).Replace("-", ""), Convert.ToString(v, Inv)))))
                    If CStr(r(i)).Length > 4000 Then c.Size = -1
            End Select
        Next
        Return c
    End Function

    Shared Function ToDate(v As Object) As Date?
        If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
        If TypeOf v Is Date Then Return v
        Dim d As Date
        If Not Date.TryParseExact(Convert.ToString(v, Inv).Trim(), DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, d) Then Return Nothing
        Return If(d.Year = 1, New Date(1900, 1, 1).Add(d.TimeOfDay), d)
    End Function

    Shared Function Canon(d As Date) As String
        ' Milliseconds are kept exactly as given, while SQL Server's datetime rounds them to steps
        ' of .000, .003 and .007, so two times a millisecond apart can differ here but match
        ' there.
        Return d.ToString(If(d.Millisecond = 0, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.fff"), Inv)
    End Function

    ' String literals become \x01n\x02 (text kept in L), N'' loses its N, [x] becomes "x", comments go.
    Shared Function Prep(s As String, L As List(Of String)) As String
        Dim o As New StringBuilder, i = 0
        While i < s.Length
            Dim c = s(i)
            If c = "'"c Then
                Dim j = i + 1, v As New StringBuilder
                While j < s.Length AndAlso (s(j) <> "'"c OrElse (j + 1 < s.Length AndAlso s(j + 1) = "'"c))
                    v.Append(s(j)) : j += If(s(j) = "'"c, 2, 1)
                End While
                If o.Length > 0 AndAlso "Nn".Contains(o(o.Length - 1)) AndAlso (o.Length = 1 OrElse Not Char.IsLetterOrDigit(o(o.Length - 2))) Then o.Length -= 1
                o.Append(ChrW(1) & L.Count & ChrW(2)) : L.Add(v.ToString()) : i = j + 1
            ElseIf c = "["c Then
                Dim j = s.IndexOf("]"c, i)
                o.Append(""""c & s.Substring(i + 1, j - i - 1) & """"c) : i = j + 1
            ElseIf String.CompareOrdinal(s, i, "--", 0, 2) = 0 Then
                i = s.IndexOf(ChrW(10), i) : If i < 0 Then i = s.Length
            ElseIf String.CompareOrdinal(s, i, "/*", 0, 2) = 0 Then
                i = s.IndexOf("*/", i) + 2 : If i < 2 Then i = s.Length
            Else
                o.Append(c) : i += 1
            End If
        End While
        Return o.ToString()
    End Function

    Shared Function Restore(s As String, L As List(Of String)) As String
        Return Regex.Replace(s, "\x01(\d+)\x02", Function(m) "'" & L(CInt(m.Groups(1).Value)).Replace("'", "''") & "'")
    End Function

    Shared Function Unq(s As String) As String
        Return Regex.Replace(s.Trim(), "^(""?dbo""?\s*\.\s*)", "", RegexOptions.IgnoreCase).Trim(""""c)
    End Function

    Shared Function SplitTop(s As String) As List(Of String)
        Dim r As New List(Of String), d = 0, st = 0
        For i = 0 To s.Length - 1
            Select Case s(i)
                Case "("c : d += 1
                Case ")"c : d -= 1
                Case ","c : If d = 0 Then r.Add(s.Substring(st, i - st)) : st = i + 1
            End Select
        Next
        r.Add(s.Substring(st))
        Return r
    End Function

    ' T-SQL to SQLite for one statement (literals still out of the way).
    Function Rewrite(s As String, L As List(Of String)) As String
        s = Regex.Replace(s, "(?<![\w.])""?dbo""?\s*\.\s*", "", IC)
        s = Regex.Replace(s, "\bINFORMATION_SCHEMA\s*\.\s*COLUMNS\b", "INFORMATION_SCHEMA_COLUMNS", IC)
        s = Regex.Replace(s, "@@IDENTITY\b|\bSCOPE_IDENTITY\s*\(\s*\)", "last_insert_rowid()", IC)
        ' datetime('now','localtime') has whole seconds, so GETDATE and SYSDATETIME carry no
        ' fractional part here, unlike SQL Server.
        s = Regex.Replace(s, "\b(GETDATE|SYSDATETIME)\s*\(\s*\)", "tsdate(datetime('now','localtime'))", IC)
        ' TOP is turned into LIMIT only at the very start of the statement, so a TOP inside a
        ' subquery reaches SQLite unchanged, though SQL Server accepts it there.
        Dim m = Regex.Match(s, "^\s*SELECT\s+(DISTINCT\s+)?TOP\s*\(?\s*(\d+)\s*\)?", IC)
        If m.Success Then s = "SELECT " & m.Groups(1).Value & s.Substring(m.Length) & " LIMIT " & m.Groups(2).Value
        s = Funcs(s)
        ' Only a + touching a string literal becomes ||; a + between two text columns or variables
        ' stays SQLite's numeric addition, whereas SQL Server concatenates the strings.
        s = Regex.Replace(s, "(\x02\s*)\+|\+(\s*\x01)", "$1||$2")
        ' Date literals ('yyyyMMdd' and the like) compared with a datetime column take the stored form.
        Dim dates As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each row In Query("SELECT COLUMN_NAME FROM INFORMATION_SCHEMA_COLUMNS WHERE DATA_TYPE LIKE '%date%'", Nothing, "").Rows
            dates.Add(row(0))
        Next
        Dim fix = Sub(col As String, n As String)
                      Dim d = ToDate(L(CInt(n)))
                      If d.HasValue AndAlso dates.Contains(col.Split("."c).Last().Trim(""""c)) Then L(CInt(n)) = Canon(d.Value)
                  End Sub
        For Each x As Match In Regex.Matches(s, "([\w"".]+)\s*(?:[<>!]?=|<>|<|>)\s*\x01(\d+)\x02")
            fix(x.Groups(1).Value, x.Groups(2).Value)
        Next
        For Each x As Match In Regex.Matches(s, "\x01(\d+)\x02\s*(?:[<>!]?=|<>|<|>)\s*([\w"".]+)")
            fix(x.Groups(2).Value, x.Groups(1).Value)
        Next
        Return s
    End Function

    ' Function calls rewritten innermost first (searching right to left).
    Shared Function Funcs(s As String) As String
        Dim rx As New Regex("\b(CONVERT|CAST|DATEPART|YEAR|MONTH|DAY|IDENT_CURRENT|ISNULL|LEN)\s*\(", IC Or RegexOptions.RightToLeft)
        Dim lim = s.Length
        Do
            Dim m = rx.Match(s, lim)
            If Not m.Success Then Return s
            Dim j = m.Index + m.Length, d = 1
            While j < s.Length AndAlso d > 0
                d += If(s(j) = "("c, 1, If(s(j) = ")"c, -1, 0))
                j += 1
            End While
            Dim inner = s.Substring(m.Index + m.Length, j - m.Index - m.Length - 1), a = SplitTop(inner), r As String
            Select Case m.Groups(1).Value.ToUpperInvariant()
                Case "ISNULL" : r = "ifnull(" & inner & ")"
                Case "LEN" : r = "length(rtrim(" & inner & "))"
                Case "IDENT_CURRENT" : r = "ifnull((SELECT seq FROM sqlite_sequence WHERE name = " & inner & " COLLATE NOCASE), 1)"
                Case "YEAR", "MONTH", "DAY" : r = DatePart(m.Groups(1).Value, inner)
                Case "DATEPART" : r = DatePart(a(0), a(1))
                Case "CAST"
                    Dim k = Regex.Match(inner, "^(.*)\bAS\s+(\w+)\s*(?:\(\s*(\w+)[^)]*\))?\s*$", IC)
                    r = ConvertTo(k.Groups(2).Value, k.Groups(3).Value, k.Groups(1).Value, Nothing)
                Case Else
                    Dim k = Regex.Match(a(0), "^\s*(\w+)\s*(?:\(\s*(\w+)[^)]*\))?\s*$", IC)
                    r = ConvertTo(k.Groups(1).Value, k.Groups(2).Value, a(1), If(a.Count > 2, a(2), Nothing))
            End Select
            s = s.Substring(0, m.Index) & r & s.Substring(j)
            lim = m.Index
        Loop
    End Function

    Shared Function DatePart(p As String, x As String) As String
        Dim f = "%d"
        ' Any part not listed, such as quarter or week, falls back to the day of the month here,
        ' while SQL Server supports those parts and rejects unknown names; weekday counts Sunday
        ' as 1, SQL Server's us_english default, since SET DATEFIRST is ignored.
        Select Case p.Trim().ToLowerInvariant()
            Case "year", "yy", "yyyy" : f = "%Y"
            Case "month", "mm", "m" : f = "%m"
            Case "hour", "hh" : f = "%H"
            Case "minute", "mi", "n" : f = "%M"
            Case "second", "ss", "s" : f = "%S"
            Case "dayofyear", "dy", "y" : f = "%j"
            Case "weekday", "dw" : f = "%w"
        End Select
        Return "(cast(strftime('" & f & "', tsdate(" & x & ")) as integer)" & If(f = "%w", " + 1)", ")")
    End Function

    Shared Function ConvertTo(t As String, n As String, x As String, style As String) As String
        Select Case t.ToLowerInvariant()
            Case "datetime", "smalldatetime", "date", "datetime2" : Return "tsdate(" & x & ")"
            Case "varchar", "nvarchar", "char", "nchar"
                Dim v = If(style Is Nothing, "cast(" & x & " as text)", "tsfmt(" & x & ", " & style & ")")
                ' Without a numeric length nothing is cut here, while SQL Server's CAST and
                ' CONVERT to character types default to 30 characters.
                Return If(IsNumeric(n), "substr(" & v & ", 1, " & n & ")", v)
            Case "int", "bigint", "smallint", "tinyint", "bit" : Return "cast(" & x & " as integer)"
            ' Any other target type, decimal, numeric and money included, becomes an SQLite real,
            ' so the exact decimal arithmetic and rounding to scale that SQL Server gives are
            ' lost.
            Case Else : Return "cast(" & x & " as real)"
        End Select
    End Function

    ' CREATE TABLE: SQLite table keeping the declared T-SQL types, INFORMATION_SCHEMA rows, and triggers that
    ' store datetime values in one form ('yyyy-MM-dd HH:mm:ss') or refuse what is no date.
    Sub CreateTable(st As String, L As List(Of String))
        Dim m = Regex.Match(st, "^CREATE\s+TABLE\s+([\w"".]+)\s*\((.*)\)\s*$", IC)
        Dim tn = Unq(m.Groups(1).Value), defs As New List(Of String), pk As New List(Of String), ident As String = Nothing, dates As New List(Of String), ord = 0
        Exec("DELETE FROM INFORMATION_SCHEMA_COLUMNS WHERE TABLE_NAME = @0", tn)
        For Each item In SplitTop(m.Groups(2).Value).Select(Function(x) x.Trim())
            Dim k = Regex.Match(item, "^(?:CONSTRAINT\s+\S+\s+)?PRIMARY\s+KEY\s*(?:NON)?(?:CLUSTERED)?\s*\((.*)\)", IC)
            If k.Success Then
                pk.AddRange(k.Groups(1).Value.Split(","c).Select(Function(x) Unq(Regex.Replace(x, "\s+(ASC|DESC)\s*$", "", IC))))
            ElseIf Regex.IsMatch(item, "^(CONSTRAINT|UNIQUE|FOREIGN|CHECK)\b", IC) Then
                defs.Add(Regex.Replace(item, "\b(NON)?CLUSTERED\b", "", IC))
            Else
                k = Regex.Match(item, "^([\w""]+)\s+(\w+)\s*(?:\(\s*(\w+)\s*(?:,\s*(\d+)\s*)?\))?(.*)$", IC)
                Dim cname = Unq(k.Groups(1).Value), ty = k.Groups(2).Value.ToLowerInvariant(), a1 = k.Groups(3).Value, rest = k.Groups(5).Value
                Dim isId = Regex.IsMatch(rest, "\bIDENTITY\b", IC), txt = Regex.IsMatch(ty, "char|text"), nn = Regex.IsMatch(rest, "\bNOT\s+NULL\b|\bPRIMARY\b|\bIDENTITY\b", IC)
                If Regex.IsMatch(rest, "\bPRIMARY\s+KEY\b", IC) Then pk.Add(cname)
                rest = Funcs(Regex.Replace(rest, "\bIDENTITY\s*(\(\s*\d+\s*,\s*\d+\s*\))?|\bPRIMARY\s+KEY\b|\b(NON)?CLUSTERED\b", "", IC))
                If isId Then ident = cname
                If ty.Contains("date") Then dates.Add(cname)
                ord += 1
                ' IDENTITY's seed and increment are dropped, so keys run 1, 2, 3 as SQLite's
                ' AUTOINCREMENT gives them whatever the declaration says, whereas SQL Server
                ' honours, say, IDENTITY(100, 10).
                defs.Add("""" & cname & """ " & If(isId, "INTEGER PRIMARY KEY AUTOINCREMENT", ty.ToUpperInvariant() &
                    If(a1 <> "" AndAlso a1.ToUpper() <> "MAX", "(" & a1 & If(k.Groups(4).Success, "," & k.Groups(4).Value, "") & ")", "")) & " " & rest & If(txt, " COLLATE CI", ""))
                Exec("INSERT INTO INFORMATION_SCHEMA_COLUMNS VALUES (@0, @1, @2, @3, @4, @5, @6, @7)", tn, cname, ord, If(nn, "NO", "YES"), ty,
                     If(txt, CObj(If(ty.Contains("text"), 1073741823, If(IsNumeric(a1), CInt(Val(a1)), -1))), DBNull.Value),
                     If(ty = "decimal" OrElse ty = "numeric", CObj(If(IsNumeric(a1), CInt(Val(a1)), 18)), DBNull.Value),
                     If(ty = "decimal" OrElse ty = "numeric", CObj(If(k.Groups(4).Success, CInt(k.Groups(4).Value), 0)), DBNull.Value))
            End If
        Next
        Dim q = Function(x As IEnumerable(Of String)) String.Join(", ", x.Select(Function(y) """" & y & """"))
        If pk.Count > 0 AndAlso ident Is Nothing Then defs.Add("PRIMARY KEY (" & q(pk) & ")")
        If pk.Count > 0 AndAlso ident IsNot Nothing AndAlso Not (pk.Count = 1 AndAlso pk(0).Equals(ident, StringComparison.OrdinalIgnoreCase)) Then defs.Add("UNIQUE (" & q(pk) & ")")
        Exec(Restore("CREATE TABLE """ & tn & """ (" & String.Join(", ", defs) & ")", L))
        For Each d In dates
            For Each ev In {"INSERT", "UPDATE OF """ & d & """"}
                Exec("CREATE TRIGGER ""_" & tn & "_" & d & "_" & ev.Substring(0, 1) & """ AFTER " & ev & " ON """ & tn & """ WHEN NEW.""" & d & """ IS NOT NULL BEGIN " &
                     "SELECT RAISE(ABORT, 'Conversion failed when converting date and/or time from character string.') WHERE tsdate(NEW.""" & d & """) IS NULL; " &
                     "UPDATE """ & tn & """ SET """ & d & """ = tsdate(""" & d & """) WHERE rowid = NEW.rowid; END")
            Next
        Next
    End Sub
End Class

<SqliteFunction(Name:="tsdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
Class FnDate
    Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Dim d = Engine.ToDate(a(0))
        Return If(d.HasValue, Engine.Canon(d.Value), DBNull.Value)
    End Function
End Class

' CONVERT(varchar, date, style) for the usual styles; a value that is no date comes back as text.
<SqliteFunction(Name:="tsfmt", Arguments:=2, FuncType:=FunctionType.Scalar)>
Class FnFormat
    Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        If IsDBNull(a(0)) Then Return DBNull.Value
        Dim d = Engine.ToDate(a(0)), f As String = Nothing
        ' Any style not in this table, 100, 106 and 111 among them, returns the value as plain
        ' text here, whereas SQL Server formats those styles.
        If Not d.HasValue OrElse Not New Dictionary(Of Long, String) From {{101, "MM/dd/yyyy"}, {102, "yyyy.MM.dd"}, {103, "dd/MM/yyyy"},
            {104, "dd.MM.yyyy"}, {105, "dd-MM-yyyy"}, {108, "HH:mm:ss"}, {112, "yyyyMMdd"}, {114, "HH:mm:ss:fff"}, {120, "yyyy-MM-dd HH:mm:ss"},
            {121, "yyyy-MM-dd HH:mm:ss.fff"}, {126, "yyyy-MM-ddTHH:mm:ss.fff"}, {23, "yyyy-MM-dd"}}.TryGetValue(Convert.ToInt64(a(1)), f) Then
            Return Convert.ToString(a(0), CultureInfo.InvariantCulture)
        End If
        Return d.Value.ToString(f, CultureInfo.InvariantCulture)
    End Function
End Class

' Text compares without case (accented letters too), as SQL Server's default collation does (NOCASE folds only ASCII).
<SqliteFunction(Name:="CI", FuncType:=FunctionType.Collation)>
Class CollCI
    Inherits SqliteFunction
    Public Overrides Function Compare(a As String, b As String) As Integer
        Return String.Compare(a, b, CultureInfo.InvariantCulture, CompareOptions.IgnoreCase)
    End Function
End Class
