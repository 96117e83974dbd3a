' Calls a remote SOAP web service and turns its replies into typed .NET values and objects.
' TeltaVik inherits SoapHttpClientProtocol, and every operation comes in two forms. The blocking
' form passes the operation name and an argument array to Invoke and casts the first returned
' element. The event form hands a lazily created callback to InvokeAsync, and that callback
' rewraps the completion data into a typed event argument before raising the matching event. The
' Url property and a private flag together decide whether default Windows credentials go with
' requests, and ClientInfo, SponsorInfo and SQLCredentials are the shapes the XmlSerializer fills
' from replies.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace TeltaVik
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.79.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TeltaVikSoap", [Namespace]:="http://www.holidayplanner.example/")>  _
    Partial Public Class TeltaVik
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each OperationCompleted field caches the delegate given to InvokeAsync for one
        ''' operation; it stays Nothing until the first event-style call of that operation and is
        ''' then reused, so repeated calls do not allocate a new delegate.
        ''' </summary>
        Private CheckAliveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetClientVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDBCredentialsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPlanContratadoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserTokenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetURLAppOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFechaCaducidadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMaxEmpleadosOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSponsorOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Starts False. It becomes True when a caller assigns UseDefaultCredentials through this
        ''' class, or when the constructor finds a non-local URL. While it is False, the Url setter
        ''' may switch default credentials off again when the address moves away from a local one.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Example: a setting pointing at host localhost on port 8080 passes the local test, so
        ''' default credentials are switched on and still counted as implicit; a remote host leaves
        ''' them as the base class had them and marks the choice explicit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowing Url setter below while the flag still
            ' holds its default False, so that setter's local-to-remote check also runs here.
            Me.Url = My.MySettings.Default.IxbeRen_TeltaVik_TeltaVik
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This passes through the shadowing UseDefaultCredentials setter, which forces the
                ' flag to True; the next line must come after it to put the flag back to False, so
                ' the local case stays implicit and can be undone by a later Url change.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Marking the choice explicit here means that later changes to Url never alter the
                ' credentials setting for a proxy that started with a remote address.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving away from a local service can undo credentials that
        ''' were only switched on because the address was local. Example: going from localhost:8080
        ''' to a remote host, with the flag False, turns UseDefaultCredentials off. Going from
        ''' localhost:8080 to localhost:9090 keeps it on. If the caller set UseDefaultCredentials
        ''' explicitly, no Url change touches it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes to MyBase rather than Me so the shadowing setter does not run and the
                    ' flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller made the choice, which stops
        ''' the Url setter from overriding it afterwards.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' One completion event per operation. Each is raised from the matching private callback
        ''' once InvokeAsync finishes, whether it succeeded, failed or was cancelled, and only if a
        ''' handler is attached.
        ''' </summary>
        Public Event CheckAliveCompleted As CheckAliveCompletedEventHandler
        
        Public Event GetClientVersionCompleted As GetClientVersionCompletedEventHandler
        
        Public Event GetDBCredentialsCompleted As GetDBCredentialsCompletedEventHandler
        
        Public Event GetPlanContratadoCompleted As GetPlanContratadoCompletedEventHandler
        
        Public Event GetUserTokenCompleted As GetUserTokenCompletedEventHandler
        
        Public Event GetURLAppCompleted As GetURLAppCompletedEventHandler
        
        Public Event GetFechaCaducidadCompleted As GetFechaCaducidadCompletedEventHandler
        
        Public Event GetMaxEmpleadosCompleted As GetMaxEmpleadosCompletedEventHandler
        
        Public Event GetSponsorCompleted As GetSponsorCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.holidayplanner.example/CheckAlive", RequestNamespace:="http://www.holidayplanner.example/", ResponseNamespace:="http://www.holidayplanner.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckAlive() As Boolean
            ' Invoke blocks until the reply arrives, sends the operation with an empty argument
            ' array because CheckAlive takes no parameters, and returns the reply's values in
            ' order; a SOAP fault or transport error comes out of Invoke as an exception instead
            ' of a result.
            Dim results() As Object = Me.Invoke("CheckAlive", New Object(-1) {})
            ' Element 0 holds the operation's return value as deserialized by the XmlSerializer;
            ' the cast unboxes it to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. The value passed as userState is the token CancelAsync uses
        ''' to find a call, so a caller that may need to cancel should use the other overload.
        ''' </summary>
        Public Overloads Sub CheckAliveAsync()
            Me.CheckAliveAsync(Nothing)
        End Sub
        
        Public Overloads Sub CheckAliveAsync(ByVal userState As Object)
            ' The delegate is made once and kept, so every CheckAlive call on this proxy completes
            ' through the same method.
            If (Me.CheckAliveOperationCompleted Is Nothing) Then
                Me.CheckAliveOperationCompleted = AddressOf Me.OnCheckAliveOperationCompleted
            End If
            ' Returns at once. The base class runs the request and later calls the cached
            ' delegate, posting it through the synchronization context that was current when this
            ' method ran, so a caller on a UI thread gets the event back on that thread.
            Me.InvokeAsync("CheckAlive", New Object(-1) {}, Me.CheckAliveOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's InvokeCompletedEventArgs as a plain Object.
        ''' CheckAliveCompletedEvent is the hidden backing field Visual Basic creates for the event;
        ''' when no handler is attached, the result and any error are simply dropped.
        ''' </summary>
        Private Sub OnCheckAliveOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckAliveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies results, error, cancelled state and userState into the typed argument,
                ' whose Result property rethrows any stored error when read.
                RaiseEvent CheckAliveCompleted(Me, New CheckAliveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.holidayplanner.example/GetClientVersion", RequestNamespace:="http://www.holidayplanner.example/", ResponseNamespace:="http://www.holidayplanner.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientVersion() As ClientInfo
            Dim results() As Object = Me.Invoke("GetClientVersion", New Object(-1) {})
            ' The XmlSerializer builds the ClientInfo from the reply; the cast only changes the
            ' static type of the object already in element 0.
            Return CType(results(0),ClientInfo)
        End Function
        
        Public Overloads Sub GetClientVersionAsync()
            Me.GetClientVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetClientVersionAsync(ByVal userState As Object)
            If (Me.GetClientVersionOperationCompleted Is Nothing) Then
                Me.GetClientVersionOperationCompleted = AddressOf Me.OnGetClientVersionOperationCompleted
            End If
            Me.InvokeAsync("GetClientVersion", New Object(-1) {}, Me.GetClientVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetClientVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetClientVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetClientVersionCompleted(Me, New GetClientVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.holidayplanner.example/GetDBCredentials", RequestNamespace:="http://www.holidayplanner.example/", ResponseNamespace:="http://www.holidayplanner.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDBCredentials(ByVal codCliente As String, ByVal password As String) As SQLCredentials
            ' The array order must match the parameter order the service expects, client code
            ' first and then password, because the values are serialized by position as child
            ' elements of the request.
            Dim results() As Object = Me.Invoke("GetDBCredentials", New Object() {codCliente, password})
            ' Returns the SQLCredentials object built from the reply; its four strings are passed
            ' on exactly as received.
            Return CType(results(0),SQLCredentials)
        End Function
        
        Public Overloads Sub GetDBCredentialsAsync(ByVal codCliente As String, ByVal password As String)
            Me.GetDBCredentialsAsync(codCliente, password, Nothing)
        End Sub
        
        Public Overloads Sub GetDBCredentialsAsync(ByVal codCliente As String, ByVal password As String, ByVal userState As Object)
            If (Me.GetDBCredentialsOperationCompleted Is Nothing) Then
                Me.GetDBCredentialsOperationCompleted = AddressOf Me.OnGetDBCredentialsOperationCompleted
            End If
            Me.InvokeAsync("GetDBCredentials", New Object() {codCliente, password}, Me.GetDBCredentialsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDBCredentialsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDBCredentialsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDBCredentialsCompleted(Me, New GetDBCredentialsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.holidayplanner.example/GetPlanContratado", RequestNamespace:="http://www.holidayplanner.example/", ResponseNamespace:="http://www.holidayplanner.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPlanContratado(ByVal codCliente As String) As Integer
            ' Sends the single client code and waits; the plan comes back as a number and is
            ' unboxed from element 0 by the cast below.
            Dim results() As Object = Me.Invoke("GetPlanContratado", New Object() {codCliente})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetPlanContratadoAsync(ByVal codCliente As String)
            Me.GetPlanContratadoAsync(codCliente, Nothing)
        End Sub
        
        Public Overloads Sub GetPlanContratadoAsync(ByVal codCliente As String, ByVal userState As Object)
            If (Me.GetPlanContratadoOperationCompleted Is Nothing) Then
                Me.GetPlanContratadoOperationCompleted = AddressOf Me.OnGetPlanContratadoOperationCompleted
            End If
            Me.InvokeAsync("GetPlanContratado", New Object() {codCliente}, Me.GetPlanContratadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPlanContratadoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPlanContratadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPlanContratadoCompleted(Me, New GetPlanContratadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.holidayplanner.example/GetUserToken", RequestNamespace:="http://www.holidayplanner.example/", ResponseNamespace:="http://www.holidayplanner.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserToken(ByVal codCliente As String) As String
            ' The token arrives as text; the cast does not check or reshape it.
            Dim results() As Object = Me.Invoke("GetUserToken", New Object() {codCliente})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetUserTokenAsync(ByVal codCliente As String)
            Me.GetUserTokenAsync(codCliente, Nothing)
        End Sub
        
        Public Overloads Sub GetUserTokenAsync(ByVal codCliente As String, ByVal userState As Object)
            If (Me.GetUserTokenOperationCompleted Is Nothing) Then
                Me.GetUserTokenOperationCompleted = AddressOf Me.OnGetUserTokenOperationCompleted
            End If
            Me.InvokeAsync("GetUserToken", New Object() {codCliente}, Me.GetUserTokenOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserTokenOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserTokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserTokenCompleted(Me, New GetUserTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.holidayplanner.example/GetURLApp", RequestNamespace:="http://www.holidayplanner.example/", ResponseNamespace:="http://www.holidayplanner.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetURLApp(ByVal codCliente As String) As String
            Dim results() As Object = Me.Invoke("GetURLApp", New Object() {codCliente})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetURLAppAsync(ByVal codCliente As String)
            Me.GetURLAppAsync(codCliente, Nothing)
        End Sub
        
        Public Overloads Sub GetURLAppAsync(ByVal codCliente As String, ByVal userState As Object)
            If (Me.GetURLAppOperationCompleted Is Nothing) Then
                Me.GetURLAppOperationCompleted = AddressOf Me.OnGetURLAppOperationCompleted
            End If
            Me.InvokeAsync("GetURLApp", New Object() {codCliente}, Me.GetURLAppOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetURLAppOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetURLAppCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetURLAppCompleted(Me, New GetURLAppCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.holidayplanner.example/GetFechaCaducidad", RequestNamespace:="http://www.holidayplanner.example/", ResponseNamespace:="http://www.holidayplanner.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFechaCaducidad(ByVal codCliente As String) As Date
            ' The reply value is deserialized as a Date, so time-zone handling follows the
            ' XmlSerializer's reading of the XML date value.
            Dim results() As Object = Me.Invoke("GetFechaCaducidad", New Object() {codCliente})
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub GetFechaCaducidadAsync(ByVal codCliente As String)
            Me.GetFechaCaducidadAsync(codCliente, Nothing)
        End Sub
        
        Public Overloads Sub GetFechaCaducidadAsync(ByVal codCliente As String, ByVal userState As Object)
            If (Me.GetFechaCaducidadOperationCompleted Is Nothing) Then
                Me.GetFechaCaducidadOperationCompleted = AddressOf Me.OnGetFechaCaducidadOperationCompleted
            End If
            Me.InvokeAsync("GetFechaCaducidad", New Object() {codCliente}, Me.GetFechaCaducidadOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFechaCaducidadOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFechaCaducidadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFechaCaducidadCompleted(Me, New GetFechaCaducidadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.holidayplanner.example/GetMaxEmpleados", RequestNamespace:="http://www.holidayplanner.example/", ResponseNamespace:="http://www.holidayplanner.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMaxEmpleados(ByVal codCliente As String) As Integer
            ' Like GetPlanContratado, this sends only the client code and unboxes an Integer from
            ' element 0.
            Dim results() As Object = Me.Invoke("GetMaxEmpleados", New Object() {codCliente})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetMaxEmpleadosAsync(ByVal codCliente As String)
            Me.GetMaxEmpleadosAsync(codCliente, Nothing)
        End Sub
        
        Public Overloads Sub GetMaxEmpleadosAsync(ByVal codCliente As String, ByVal userState As Object)
            If (Me.GetMaxEmpleadosOperationCompleted Is Nothing) Then
                Me.GetMaxEmpleadosOperationCompleted = AddressOf Me.OnGetMaxEmpleadosOperationCompleted
            End If
            Me.InvokeAsync("GetMaxEmpleados", New Object() {codCliente}, Me.GetMaxEmpleadosOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMaxEmpleadosOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMaxEmpleadosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMaxEmpleadosCompleted(Me, New GetMaxEmpleadosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.holidayplanner.example/GetSponsor", RequestNamespace:="http://www.holidayplanner.example/", ResponseNamespace:="http://www.holidayplanner.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSponsor(ByVal codCliente As String) As SponsorInfo
            ' Returns the SponsorInfo built from the reply, holding the name, logo and link
            ' strings.
            Dim results() As Object = Me.Invoke("GetSponsor", New Object() {codCliente})
            Return CType(results(0),SponsorInfo)
        End Function
        
        Public Overloads Sub GetSponsorAsync(ByVal codCliente As String)
            Me.GetSponsorAsync(codCliente, Nothing)
        End Sub
        
        Public Overloads Sub GetSponsorAsync(ByVal codCliente As String, ByVal userState As Object)
            If (Me.GetSponsorOperationCompleted Is Nothing) Then
                Me.GetSponsorOperationCompleted = AddressOf Me.OnGetSponsorOperationCompleted
            End If
            Me.InvokeAsync("GetSponsor", New Object() {codCliente}, Me.GetSponsorOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSponsorOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSponsorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSponsorCompleted(Me, New GetSponsorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending call started with the same
        ''' userState; that call's completion event then reports Cancelled, and reading its Result
        ''' throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed string, so such a
            ' value fails in the constructor or in the Url setter before the base URL is changed.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.holidayplanner.example/")>  _
    Partial Public Class ClientInfo
        
        ''' <summary>
        ''' ClientInfo carries the version data that GetClientVersion returns. Each property maps to
        ''' an element of the same name, and nothing here keeps the Version text consistent with the
        ''' four numeric parts.
        ''' </summary>
        Private versionField As String
        
        Private majorField As Integer
        
        Private minorField As Integer
        
        Private majorRevisionField As Integer
        
        Private minorRevisionField As Integer
        
        ''' <summary>
        ''' Holds the download address sent by the service, stored without any check.
        ''' </summary>
        Private downloadUrlField As String
        
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property Major() As Integer
            Get
                Return Me.majorField
            End Get
            Set
                Me.majorField = value
            End Set
        End Property
        
        Public Property Minor() As Integer
            Get
                Return Me.minorField
            End Get
            Set
                Me.minorField = value
            End Set
        End Property
        
        Public Property MajorRevision() As Integer
            Get
                Return Me.majorRevisionField
            End Get
            Set
                Me.majorRevisionField = value
            End Set
        End Property
        
        Public Property MinorRevision() As Integer
            Get
                Return Me.minorRevisionField
            End Get
            Set
                Me.minorRevisionField = value
            End Set
        End Property
        
        Public Property DownloadUrl() As String
            Get
                Return Me.downloadUrlField
            End Get
            Set
                Me.downloadUrlField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.holidayplanner.example/")>  _
    Partial Public Class SponsorInfo
        
        ''' <summary>
        ''' SponsorInfo holds the three strings GetSponsor returns. Because the class is marked
        ''' Serializable, binary serialization copies these private fields directly.
        ''' </summary>
        Private nombreField As String
        
        Private logoField As String
        
        Private linkField As String
        
        Public Property Nombre() As String
            Get
                Return Me.nombreField
            End Get
            Set
                Me.nombreField = value
            End Set
        End Property
        
        Public Property Logo() As String
            Get
                Return Me.logoField
            End Get
            Set
                Me.logoField = value
            End Set
        End Property
        
        Public Property Link() As String
            Get
                Return Me.linkField
            End Get
            Set
                Me.linkField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1064.2"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.holidayplanner.example/")>  _
    Partial Public Class SQLCredentials
        
        ''' <summary>
        ''' SQLCredentials is filled by the XmlSerializer from the GetDBCredentials reply. The four
        ''' strings stay exactly as sent, and any of them is Nothing if its element is missing from
        ''' the reply.
        ''' </summary>
        Private serverField As String
        
        Private databaseField As String
        
        Private userField As String
        
        Private passwordField As String
        
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        Public Property Database() As String
            Get
                Return Me.databaseField
            End Get
            Set
                Me.databaseField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.79.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class CheckAliveCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Keeps the array from InvokeCompletedEventArgs; element 0 is the return value, and the
        ''' array is only read after the error check in Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as the proxy's completion callback, creates
        ''' these arguments; the base class stores the error, the cancelled state and userState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' AsyncCompletedEventArgs throws here: an InvalidOperationException when the call
                ' was cancelled, or a TargetInvocationException wrapping Error when the call
                ' failed. This keeps a failed call from yielding a default Boolean.
                Me.RaiseExceptionIfNecessary
                ' Reached only after a successful call, so element 0 holds the boxed Boolean that
                ' CheckAlive returned.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
