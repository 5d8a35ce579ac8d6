' SOAP client proxy over HTTP for a remote service with three string-returning operations:
' Veure_Parametres, Establir_Parametres and Estacio. Each operation has a blocking call that sends
' its arguments through Invoke and returns the first result as a String. Each also has
' asynchronous overloads that go through InvokeAsync and a per-operation callback, which wraps the
' completion data in a typed event-args class and raises a matching Completed event. The class
' also tracks whether the caller chose UseDefaultCredentials, so that moving Url off a localhost
' service turns off credentials the constructor switched on by itself.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace org.dynalias.colo
    
    ''' <summary>
    ''' The binding name and namespace must match the service description, because the SOAP action
    ''' strings on each method are built on that namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WSColoSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class WSColo
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each callback field starts as Nothing and is filled on the first asynchronous call of
        ''' its operation, then reused for later calls.
        ''' </summary>
        Private Veure_ParametresOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Establir_ParametresOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EstacioOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Stays False only when the constructor enabled default credentials for a localhost URL.
        ''' It becomes True as soon as the caller sets UseDefaultCredentials, or when the starting
        ''' URL is not local.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings and is assigned through the shadowing
            ' Url property below, so that property's credential check already runs here.
            Me.Url = My.MySettings.Default.Generacion_ficheros_Meteoclimatic_org_dynalias_colo_WSColo
            ' Example: a URL with host localhost and port 8080 turns default credentials on and
            ' leaves the flag False. A later change to a remote Url then turns them off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions are needed: the old URL was local, the caller never chose
                ' credentials, and the new URL is not local. Moving from localhost:8080 to a
                ' remote host clears credentials, while moving from one localhost port to another
                ' keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base Url is written only after the check, because the check must read the
                ' old value.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Marking the choice as the caller's means the Url setter will never undo it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event Veure_ParametresCompleted As Veure_ParametresCompletedEventHandler
        
        Public Event Establir_ParametresCompleted As Establir_ParametresCompletedEventHandler
        
        Public Event EstacioCompleted As EstacioCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Veure_Parametres", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Veure_Parametres(ByVal codideseguretat As String) As String
            ' The name passed to Invoke must match this method's SOAP name, and the array order
            ' must match the parameter order. results(0) holds the operation's return value.
            Dim results() As Object = Me.Invoke("Veure_Parametres", New Object() {codideseguretat})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub Veure_ParametresAsync(ByVal codideseguretat As String)
            Me.Veure_ParametresAsync(codideseguretat, Nothing)
        End Sub
        
        Public Overloads Sub Veure_ParametresAsync(ByVal codideseguretat As String, ByVal userState As Object)
            If (Me.Veure_ParametresOperationCompleted Is Nothing) Then
                Me.Veure_ParametresOperationCompleted = AddressOf Me.OnVeure_ParametresOperationCompleted
            End If
            ' userState is handed back in the completion event, so a caller can tell overlapping
            ' calls apart. It is also the key that CancelAsync uses.
            Me.InvokeAsync("Veure_Parametres", New Object() {codideseguretat}, Me.Veure_ParametresOperationCompleted, userState)
        End Sub
        
        Private Sub OnVeure_ParametresOperationCompleted(ByVal arg As Object)
            ' Not applies to the whole Is test, so the event is raised only when at least one
            ' handler is attached. Veure_ParametresCompletedEvent is the implicit backing field of
            ' the event.
            If (Not (Me.Veure_ParametresCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync passes an InvokeCompletedEventArgs to the
                ' callback it was given.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Veure_ParametresCompleted(Me, New Veure_ParametresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Establir_Parametres", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Establir_Parametres(ByVal servidor As String, ByVal bbdd As String, ByVal usuari As String, ByVal password As String, ByVal empresa As String, ByVal serie As String, ByVal codideseguretat As String) As String
            ' All seven values are sent in this fixed order, including the password as a plain
            ' string argument, so reordering the parameters changes what the service receives.
            Dim results() As Object = Me.Invoke("Establir_Parametres", New Object() {servidor, bbdd, usuari, password, empresa, serie, codideseguretat})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub Establir_ParametresAsync(ByVal servidor As String, ByVal bbdd As String, ByVal usuari As String, ByVal password As String, ByVal empresa As String, ByVal serie As String, ByVal codideseguretat As String)
            Me.Establir_ParametresAsync(servidor, bbdd, usuari, password, empresa, serie, codideseguretat, Nothing)
        End Sub
        
        Public Overloads Sub Establir_ParametresAsync(ByVal servidor As String, ByVal bbdd As String, ByVal usuari As String, ByVal password As String, ByVal empresa As String, ByVal serie As String, ByVal codideseguretat As String, ByVal userState As Object)
            If (Me.Establir_ParametresOperationCompleted Is Nothing) Then
                Me.Establir_ParametresOperationCompleted = AddressOf Me.OnEstablir_ParametresOperationCompleted
            End If
            ' Uses the same argument order as the blocking call, with the cached callback routing
            ' completion to OnEstablir_ParametresOperationCompleted.
            Me.InvokeAsync("Establir_Parametres", New Object() {servidor, bbdd, usuari, password, empresa, serie, codideseguretat}, Me.Establir_ParametresOperationCompleted, userState)
        End Sub
        
        Private Sub OnEstablir_ParametresOperationCompleted(ByVal arg As Object)
            If (Not (Me.Establir_ParametresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Establir_ParametresCompleted(Me, New Establir_ParametresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Estacio", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Estacio(ByVal codideseguretat As String, ByVal Estaciocodi As String) As String
            ' codideseguretat comes first and Estaciocodi second, in the same order as the
            ' method's parameters.
            Dim results() As Object = Me.Invoke("Estacio", New Object() {codideseguretat, Estaciocodi})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub EstacioAsync(ByVal codideseguretat As String, ByVal Estaciocodi As String)
            Me.EstacioAsync(codideseguretat, Estaciocodi, Nothing)
        End Sub
        
        Public Overloads Sub EstacioAsync(ByVal codideseguretat As String, ByVal Estaciocodi As String, ByVal userState As Object)
            If (Me.EstacioOperationCompleted Is Nothing) Then
                Me.EstacioOperationCompleted = AddressOf Me.OnEstacioOperationCompleted
            End If
            Me.InvokeAsync("Estacio", New Object() {codideseguretat, Estaciocodi}, Me.EstacioOperationCompleted, userState)
        End Sub
        
        Private Sub OnEstacioOperationCompleted(ByVal arg As Object)
            If (Not (Me.EstacioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied over unchanged, so a failed
                ' call still raises the event and reports its problem through Error.
                RaiseEvent EstacioCompleted(Me, New EstacioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending call started with the same
        ''' userState. That call's Completed event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a service on this machine. It returns True only when the
        ''' host is localhost, compared without regard to case, and the port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws on relative or malformed text, so an invalid Url fails
            ' here rather than returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Handlers receive the proxy as sender and read the outcome from the typed args.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub Veure_ParametresCompletedEventHandler(ByVal sender As Object, ByVal e As Veure_ParametresCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Veure_ParametresCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw result array exactly as the base class delivered it; only the first
        ''' element is ever read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary throws if the call failed or was cancelled, so
                ' results(0) is read only after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub Establir_ParametresCompletedEventHandler(ByVal sender As Object, ByVal e As Establir_ParametresCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Establir_ParametresCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Filled from InvokeCompletedEventArgs.Results; it is not read until the Result property
        ''' passes its error and cancellation check.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result after a failed or cancelled call throws instead of returning a
                ' value, so handlers should check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub EstacioCompletedEventHandler(ByVal sender As Object, ByVal e As EstacioCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EstacioCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the other args classes: the first element of the array is the string
        ''' returned by Estacio.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' The throw comes from AsyncCompletedEventArgs, which wraps the stored Error.
                ' Cancellation is raised as an invalid-operation error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
