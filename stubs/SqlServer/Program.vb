' Stand-in for SQL Server used because SQL Server is not available on this machine: settings and the listener.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Listens on the loopback address only, so unlike SQL Server it takes no connections from other
''' machines.
''' </summary>
Module Program
    Public Cfg As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Sub Main(args As String())
        Dim ini As String, fresh = False, i = Array.IndexOf(args, "--settings")
        If i >= 0 Then
            ini = Path.GetFullPath(args(i + 1))
        Else
            Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "SqlServerStub.ini"))
                d = d.Parent
            End While
            If d Is Nothing Then Console.Error.WriteLine("SqlServerStub.ini not found") : Environment.Exit(1)
            ini = Path.Combine(d.FullName, "SqlServerStub.ini")
        End If
        For Each l In File.ReadAllLines(ini)
            Dim k = l.IndexOf("="c)
            If k > 0 AndAlso Not l.StartsWith("#") Then Cfg(l.Substring(0, k).Trim()) = l.Substring(k + 1).Trim()
        Next
        For Each key In {"data", "schema"}
            Cfg(key) = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(ini), Cfg(key)))
        Next
        i = 0
        While i < args.Length
            If args(i) = "--fresh" Then
                fresh = True
            ElseIf args(i).StartsWith("--") AndAlso i + 1 < args.Length Then
                Cfg(args(i).Substring(2)) = If(args(i) = "--port", args(i + 1), Path.GetFullPath(args(i + 1)))
                i += 1
            End If
            i += 1
        End While
        Directory.CreateDirectory(Cfg("data"))
        Engine.Prepare(Cfg("database"), fresh)
        Dim lis As New TcpListener(IPAddress.Loopback, CInt(Cfg("port")))
        lis.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1:" & Cfg("port") & ", data in " & Cfg("data"))
        Do
            Dim c = lis.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New Tds(c).Run())
            t.IsBackground = True
            t.Start()
        Loop
    End Sub
End Module
