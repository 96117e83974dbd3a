' Stand-in for SQL Server used because SQL Server is not available on this machine: one TDS 7.4 client session.
Imports System.Net.Sockets

Class Tds
    Private ReadOnly s As NetworkStream
    Private ReadOnly w As New MemoryStream
    Private pkt As Integer = 4096
    Private eng As Engine

    Sub New(c As TcpClient)
        s = c.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim typ As Integer, m = ReadMsg(typ)
                If m Is Nothing Then Exit Do
                w.SetLength(0)
                Try
                    Select Case typ
                        Case &H12 ' PRELOGIN: version 11.0, no encryption, no instance, no MARS
                            B(0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF, 11, 0, 0, 0, 0, 0, 2, 0, 0)
                        Case &H10
                            If Not Login(m) Then Send() : Exit Do
                        Case &H1
                            Dim h = BitConverter.ToInt32(m, 0)
                            Reply(Encoding.Unicode.GetString(m, h, m.Length - h), Nothing, False)
                        Case &H3 : Rpc(m)
                        ' Unlike SQL Server, nothing gets cancelled here: each request has already
                        ' run to completion before the next message is read, so this only
                        ' acknowledges the attention.
                        Case &H6 : Done(&HFD, &H20, 0)
                        ' Transaction manager requests and any other type not listed end here as
                        ' an error, whereas SQL Server serves them.
                        Case Else : Reply(Nothing, Nothing, False, "Request type " & typ & " is not supported by the stand-in.")
                    End Select
                Catch ex As Exception When Not TypeOf ex Is IOException
                    w.SetLength(0) : Reply(Nothing, Nothing, typ = 3, Engine.Msg(ex))
                End Try
                Send()
            Loop
        Catch ex As Exception
        Finally
            s.Close()
            If eng IsNot Nothing Then eng.Dispose()
        End Try
    End Sub

    Function ReadMsg(ByRef typ As Integer) As Byte()
        Dim ms As New MemoryStream, h(7) As Byte
        Do
            If Not Fill(h, 8) Then Return Nothing
            typ = h(0)
            Dim n = (CInt(h(2)) << 8 Or h(3)) - 8, b(n - 1) As Byte
            If Not Fill(b, n) Then Return Nothing
            ms.Write(b, 0, n)
            If (h(1) And 1) = 1 Then Return ms.ToArray()
        Loop
    End Function

    Function Fill(b As Byte(), n As Integer) As Boolean
        Dim o = 0
        While o < n
            Dim k = s.Read(b, o, n - o)
            If k <= 0 Then Return False
            o += k
        End While
        Return True
    End Function

    Sub Send()
        Dim d = w.ToArray(), o = 0, id = 1
        Do
            Dim n = Math.Min(pkt - 8, d.Length - o)
            s.Write({4, If(o + n >= d.Length, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, id And 255, 0}.Select(Function(x) CByte(x)).ToArray(), 0, 8)
            s.Write(d, o, n)
            o += n : id += 1
        Loop While o < d.Length
    End Sub

    Sub B(ParamArray v As Integer())
        For Each x In v : w.WriteByte(CByte(x And 255)) : Next
    End Sub
    Sub W2(d As Byte())
        w.Write(d, 0, d.Length)
    End Sub
    Sub U16(v As Integer)
        B(v, v >> 8)
    End Sub
    Sub BStr(t As String)
        B(t.Length) : W2(Encoding.Unicode.GetBytes(t))
    End Sub
    Function Start(tok As Integer) As Long
        B(tok) : U16(0) : Return w.Position
    End Function
    Sub Finish(p As Long)
        Dim e = w.Position
        w.Position = p - 2 : U16(CInt(e - p)) : w.Position = e
    End Sub
    Sub Done(tok As Integer, st As Integer, n As Long, Optional cmd As Integer = 0)
        B(tok) : U16(st) : U16(cmd) : W2(BitConverter.GetBytes(n))
    End Sub
    Sub Env(t As Integer, nv As String, ov As String)
        Dim p = Start(&HE3) : B(t) : BStr(nv) : BStr(ov) : Finish(p)
    End Sub
    Sub Err(msg As String, num As Integer, cls As Integer)
        Dim p = Start(&HAA)
        W2(BitConverter.GetBytes(num)) : B(1, cls) : U16(msg.Length) : W2(Encoding.Unicode.GetBytes(msg))
        ' The server name and line number are fixed here, whereas SQL Server reports its own name
        ' and the line that failed.
        BStr("STUB") : BStr("") : W2(BitConverter.GetBytes(1))
        Finish(p)
    End Sub

    Function Login(m As Byte()) As Boolean
        Dim f = Function(o As Integer) Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, o), BitConverter.ToUInt16(m, o + 2) * 2)
        Dim po = BitConverter.ToUInt16(m, 44)
        For i = po To po + BitConverter.ToUInt16(m, 46) * 2 - 1
            Dim x = m(i) Xor &HA5
            m(i) = CByte(((x << 4) Or (x >> 4)) And 255)
        Next
        Dim user = f(40), db = f(68)
        If db = "" Then db = Cfg("database")
        Dim msg As String = Nothing
        If Not String.Equals(user, Cfg("user"), StringComparison.OrdinalIgnoreCase) OrElse f(44) <> Cfg("password") Then
            msg = "Login failed for user '" & user & "'."
        ElseIf Not Engine.Exists(db) Then
            msg = "Cannot open database """ & db & """ requested by the login. The login failed."
        End If
        If msg IsNot Nothing Then Err(msg, 18456, 14) : Done(&HFD, 2, 0) : Return False
        eng = New Engine(db)
        pkt = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(m, 8)))
        Env(1, db, "master")
        Dim p = Start(&HE3) : B(7, 5, 9, 4, &HD0, 0, &H34, 0) : Finish(p) ' collation Latin1_General_CI_AS
        Env(2, "us_english", "")
        Env(4, pkt.ToString(), pkt.ToString())
        p = Start(&HAD) : B(1, &H74, 0, 0, 4) : BStr("Microsoft SQL Server") : B(11, 0, 0, 0) : Finish(p)
        Done(&HFD, 0, 0)
        Return True
    End Function

    ' RPC: sp_executesql (statement, declarations, parameters) or a stored procedure by name.
    Sub Rpc(m As Byte())
        Dim p = BitConverter.ToInt32(m, 0), n = CInt(BitConverter.ToUInt16(m, p)), name As String
        p += 2
        If n = &HFFFF Then
            name = If(BitConverter.ToUInt16(m, p) = 10, "sp_executesql", "#" & BitConverter.ToUInt16(m, p))
            p += 2
        Else
            name = Encoding.Unicode.GetString(m, p, n * 2)
            p += n * 2
        End If
        p += 2
        Dim args As New List(Of KeyValuePair(Of String, Object))
        While p < m.Length
            Dim nl = m(p), pn = Encoding.Unicode.GetString(m, p + 1, nl * 2)
            p += nl * 2 + 2
            args.Add(New KeyValuePair(Of String, Object)(pn, ReadVal(m, p)))
        End While
        Dim prm As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim sp = name.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase)
        For i = If(sp, 2, 0) To args.Count - 1
            prm(If(args(i).Key = "", "#" & i, If(args(i).Key.StartsWith("@"), "", "@") & args(i).Key)) = args(i).Value
        Next
        If sp Then Reply(args(0).Value.ToString(), prm, True) Else Reply(name, prm, True, Nothing, True)
    End Sub

    Function ReadVal(m As Byte(), ByRef p As Integer) As Object
        Dim t = m(p), l As Integer, o As Integer
        p += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUID
                l = m(p + 1) : o = p + 2 : p = o + l
                If l = 0 Then Return DBNull.Value
                Select Case t
                    Case &H26 : Return If(l = 1, m(o), If(l = 2, BitConverter.ToInt16(m, o), If(l = 4, BitConverter.ToInt32(m, o), BitConverter.ToInt64(m, o))))
                    Case &H68 : Return m(o) <> 0
                    Case &H6D : Return If(l = 4, BitConverter.ToSingle(m, o), BitConverter.ToDouble(m, o))
                    Case &H6E : Return If(l = 4, BitConverter.ToInt32(m, o), (CLng(BitConverter.ToInt32(m, o)) << 32) + BitConverter.ToUInt32(m, o + 4)) / 10000D
                    Case &H6F
                        If l = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(m, o)).AddMinutes(BitConverter.ToUInt16(m, o + 2))
                        Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(m, o)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(m, o + 4) / 0.3))
                    Case Else : Return New Guid(m.Skip(o).Take(16).ToArray())
                End Select
            Case &H6A, &H6C ' DECIMALN NUMERICN
                Dim sc = m(p + 2)
                l = m(p + 3) : o = p + 4 : p = o + l
                If l = 0 Then Return DBNull.Value
                Dim b(15) As Byte
                Array.Copy(m, o + 1, b, 0, l - 1)
                Return New Decimal(BitConverter.ToInt32(b, 0), BitConverter.ToInt32(b, 4), BitConverter.ToInt32(b, 8), m(o) = 0, sc)
            Case &H28, &H29, &H2A, &H2B ' DATE TIME DATETIME2 DATETIMEOFFSET
                Dim sc = If(t = &H28, 0, m(p))
                If t <> &H28 Then p += 1
                l = m(p) : o = p + 1 : p = o + l
                If l = 0 Then Return DBNull.Value
                Dim tl = If(t = &H28, 0, If(sc <= 2, 3, If(sc <= 4, 4, 5))), ticks = 0L
                For i = tl - 1 To 0 Step -1 : ticks = ticks * 256 + m(o + i) : Next
                ticks *= CLng(10 ^ (7 - sc))
                If t = &H29 Then Return New TimeSpan(ticks)
                Return New Date(1, 1, 1).AddDays(m(o + tl) Or CInt(m(o + tl + 1)) << 8 Or CInt(m(o + tl + 2)) << 16).AddTicks(ticks)
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD ' NVARCHAR VARCHAR NCHAR CHAR VARBINARY BINARY
                Dim ml = BitConverter.ToUInt16(m, p), txt = t <> &HA5 AndAlso t <> &HAD, ms As New MemoryStream
                p += If(txt, 7, 2)
                If ml = &HFFFF Then
                    If BitConverter.ToInt64(m, p) = -1 Then p += 8 : Return DBNull.Value
                    p += 8
                    Do
                        l = BitConverter.ToInt32(m, p) : p += 4
                        If l = 0 Then Exit Do
                        ms.Write(m, p, l) : p += l
                    Loop
                Else
                    l = BitConverter.ToUInt16(m, p) : p += 2
                    If l = &HFFFF Then Return DBNull.Value
                    ms.Write(m, p, l) : p += l
                End If
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(ms.ToArray())
                If txt Then Return Encoding.GetEncoding(1252).GetString(ms.ToArray())
                Return ms.ToArray()
        End Select
        ' Types not handled above, such as XML, table-valued or sql_variant parameters, end here,
        ' although SQL Server accepts them.
        Throw New NotSupportedException("Parameter type 0x" & Hex(t) & " is not supported by the stand-in.")
    End Function

    ' Runs the SQL (or the procedure) and writes its results: COLMETADATA, ROWs and a DONE per statement.
    Sub Reply(sql As String, prm As Dictionary(Of String, Object), rpc As Boolean, Optional er As String = Nothing, Optional proc As Boolean = False)
        Dim res As New List(Of Result)
        If er Is Nothing Then
            Try
                ' One shared lock makes statements from all sessions run one at a time, whereas
                ' SQL Server runs sessions concurrently.
                SyncLock Engine.Lock
                    If proc Then eng.CallProc(sql, prm, res) Else eng.Run(sql, prm, res)
                End SyncLock
            Catch ex As Exception
                er = Engine.Msg(ex)
            End Try
        End If
        For i = 0 To res.Count - 1
            Dim r = res(i), more = rpc OrElse er IsNot Nothing OrElse i < res.Count - 1
            If r.Cols IsNot Nothing Then WriteRows(r)
            Done(If(rpc, &HFF, &HFD), If(more, 1, 0) Or If(r.Count >= 0, &H10, 0), Math.Max(r.Count, 0), If(r.Cols Is Nothing, 0, &HC1))
        Next
        ' Every failure is sent as error 50000 with severity 16 and the engine's message, where
        ' SQL Server would send the specific error number and severity.
        If er IsNot Nothing Then Err(er, 50000, 16)
        If rpc Then
            B(&H79, 0, 0, 0, 0) : Done(&HFE, If(er Is Nothing, 0, 2), 0)
        ElseIf er IsNot Nothing OrElse res.Count = 0 Then
            Done(&HFD, If(er Is Nothing, 0, 2), 0)
        End If
    End Sub

    Sub WriteRows(r As Result)
        B(&H81) : U16(r.Cols.Length)
        For Each c In r.Cols
            B(0, 0, 0, 0, 1, 0)
            ' Only these column kinds exist: dates always go out as datetime, and every unlisted
            ' kind goes out as NVARCHAR with one fixed collation, whereas SQL Server describes
            ' each column by its real type.
            Select Case c.Kind
                Case "i"c : B(&H26, c.Size)
                Case "b"c : B(&H68, 1)
                Case "d"c : B(&H6F, 8)
                Case "f"c : B(&H6D, 8)
                Case "m"c : B(&H6A, 17, c.Prec, c.Scale)
                Case Else : B(&HE7) : U16(If(c.Size < 0, &HFFFF, 8000)) : B(9, 4, &HD0, 0, &H34)
            End Select
            BStr(c.Name)
        Next
        For Each row In r.Rows
            B(&HD1)
            For i = 0 To r.Cols.Length - 1
                Dim c = r.Cols(i), v = row(i)
                If v Is Nothing Then
                    If c.Kind <> "s"c Then
                        B(0)
                    ElseIf c.Size < 0 Then
                        W2(BitConverter.GetBytes(-1L))
                    Else
                        U16(&HFFFF)
                    End If
                    Continue For
                End If
                Select Case c.Kind
                    Case "i"c : B(c.Size) : W2(BitConverter.GetBytes(CLng(v)).Take(c.Size).ToArray())
                    Case "b"c : B(1, If(v, 1, 0))
                    Case "d"c
                        Dim d = CDate(v)
                        B(8) : W2(BitConverter.GetBytes((d.Date - New Date(1900, 1, 1)).Days))
                        W2(BitConverter.GetBytes(CInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))))
                    Case "f"c : B(8) : W2(BitConverter.GetBytes(CDbl(v)))
                    Case "m"c
                        Dim d = Decimal.Round(CDec(v), c.Scale), bits = Decimal.GetBits(Decimal.Truncate(Math.Abs(d) * CDec(10 ^ c.Scale)))
                        B(17, If(d < 0, 0, 1)) : For k = 0 To 2 : W2(BitConverter.GetBytes(bits(k))) : Next : W2(BitConverter.GetBytes(0))
                    Case Else
                        Dim d = Encoding.Unicode.GetBytes(CStr(v))
                        If c.Size >= 0 Then
                            U16(d.Length) : W2(d)
                        Else
                            W2(BitConverter.GetBytes(CLng(d.Length)))
                            If d.Length > 0 Then W2(BitConverter.GetBytes(d.Length)) : W2(d)
                            W2(BitConverter.GetBytes(0))
                        End If
                End Select
            Next
        Next
    End Sub
End Class
