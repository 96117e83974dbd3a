' Stand-in for the TeltaVik SOAP web service, used because the vendor's service is not available on this machine.
' Usage: mono WebService.exe [port (8085)] [settings file (accounts.xml beside the exe)]; the settings are re-read on every call.
Module WebService
    ReadOnly Ns As XNamespace = "http://www.holidayplanner.example/"
    ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Dim settingsPath As String

    Sub Main(args As String())
        Dim port = If(args.Length > 0, args(0), "8085")
        settingsPath = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.xml"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("TeltaVik web service stand-in on http://127.0.0.1:" & port & "/ with " & settingsPath)
        Do
            Dim ctx = listener.GetContext()
            Try
                Answer(ctx)
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString())
            End Try
        Loop
    End Sub

    Sub Answer(ctx As HttpListenerContext)
        Dim status = 200, body As XElement
        Try
            Dim request As XElement
            Using sr As New StreamReader(ctx.Request.InputStream)
                request = XDocument.Load(sr).Root.Element(Soap + "Body").Elements().First()
            End Using
            Dim op = request.Name.LocalName
            Console.WriteLine(op)
            body = New XElement(Ns + (op & "Response"), New XElement(Ns + (op & "Result"), Operation(op, request)))
        Catch ex As Exception
            status = 500
            body = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Server"), New XElement("faultstring", ex.Message))
        End Try
        Dim env As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName), New XElement(Soap + "Body", body))
        Dim bytes = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & env.ToString(SaveOptions.DisableFormatting))
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    Function Operation(op As String, request As XElement) As Object
        Dim settings = XDocument.Load(settingsPath).Root
        Dim code = CStr(request.Element(Ns + "codCliente"))
        Dim acc = settings.Elements("account").FirstOrDefault(Function(a) CStr(a.Attribute("code")) = code)
        Dim field = Function(name As String) If(acc Is Nothing, "", If(CStr(acc.Attribute(name)), ""))
        Select Case op
            Case "CheckAlive"
                Return DbServerAnswers(CStr(settings.Element("account").Attribute("server")))
            Case "GetClientVersion"
                Dim v = Version.Parse(CStr(settings.Attribute("version")))
                Return {New XElement(Ns + "Version", v.ToString()), New XElement(Ns + "Major", v.Major), New XElement(Ns + "Minor", v.Minor),
                        New XElement(Ns + "MajorRevision", v.Build), New XElement(Ns + "MinorRevision", v.Revision),
                        New XElement(Ns + "DownloadUrl", CStr(settings.Attribute("downloadUrl")))}
            Case "GetDBCredentials"
                If acc IsNot Nothing AndAlso field("password") <> CStr(request.Element(Ns + "password")) Then acc = Nothing
                Return {New XElement(Ns + "Server", field("server")), New XElement(Ns + "Database", field("database")),
                        New XElement(Ns + "User", field("user")), New XElement(Ns + "Password", field("dbPassword"))}
            Case "GetPlanContratado"
                Return CInt(Val(field("plan")))
            Case "GetMaxEmpleados"
                Return CInt(Val(field("maxEmpleados")))
            Case "GetFechaCaducidad"
                Return Date.Today.AddDays(-1)
            Case "GetUserToken"
                Return field("token")
            Case "GetURLApp"
                Return field("url")
        End Select
        Throw New InvalidOperationException("Unknown operation " & op)
    End Function

    Function DbServerAnswers(server As String) As Boolean
        Dim parts = server.Split(","c)
        Try
            Using c As New Sockets.TcpClient()
                Return c.ConnectAsync(parts(0).Trim(), If(parts.Length > 1, Integer.Parse(parts(1).Trim()), 1433)).Wait(3000)
            End Using
        Catch
            Return False
        End Try
    End Function
End Module
