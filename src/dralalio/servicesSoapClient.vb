' Wraps the SOAP contract servicesSoap in a WCF client, so callers can invoke each operation
' either with a single string or with full request and response messages. Every operation follows
' the same path. A public wrapper builds a request message and puts its string argument into
' Body.chave. It then calls through the servicesSoap interface, and the interface member forwards
' to the channel proxy held by ClientBase. Synchronous wrappers unwrap one value from the reply
' body, while the Async wrappers return a Task of the whole response message. The only shared
' state is that channel, which serves every call on an instance until the client is closed or
' aborted.
Namespace dralalio
    
    ''' <summary>
    ''' Client proxy for servicesSoap, marked so the debugger steps over its members. Each contract
    ''' member has two forms here: a message-level implementation that forwards to Channel, and a
    ''' public wrapper that takes one string. ClientBase holds a communication object, so callers
    ''' should Close the client after use. They should Abort it instead if a call left it faulted,
    ''' because a faulted instance cannot carry further calls.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class servicesSoapClient
        Inherits System.ServiceModel.ClientBase(Of Global.DralaLio.dralalio.servicesSoap)
        Implements Global.DralaLio.dralalio.servicesSoap
        
        ''' <summary>
        ''' Reads the client endpoint for the servicesSoap contract from the application
        ''' configuration. If there is no matching endpoint, or more than one, construction throws
        ''' InvalidOperationException.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the configuration endpoint whose name equals endpointConfigurationName, so a
        ''' config file that lists several endpoints for this contract can still be used.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviors from the named endpoint but replaces its address with
        ''' remoteAddress. That string must form an absolute URI, so a malformed value fails here,
        ''' before any message is sent.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same address override as the string form, but an EndpointAddress can carry identity and
        ''' address headers along with the URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client without reading any configuration. The caller must supply a binding
        ''' whose message version and security match the service, and nothing checks that before the
        ''' first call.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Message-level implementation of UsuarioExiste. It hands the request to Channel, the
        ''' proxy that ClientBase creates and opens on first use, and returns the response message
        ''' as is. EditorBrowsable Advanced keeps this form out of default IntelliSense lists, so
        ''' callers normally see the string wrapper below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_UsuarioExiste(ByVal request As Global.DralaLio.dralalio.UsuarioExisteRequest) As Global.DralaLio.dralalio.UsuarioExisteResponse Implements Global.DralaLio.dralalio.servicesSoap.UsuarioExiste
            Return MyBase.Channel.UsuarioExiste(request)
        End Function
        
        ''' <summary>
        ''' String form of UsuarioExiste: the service sees only what is placed in Body.chave, and
        ''' the Boolean comes from Body.UsuarioExisteResult of the reply. For example,
        ''' UsuarioExiste("abc") sends a body holding chave = "abc" and returns whatever Boolean the
        ''' reply carries. A SOAP fault or a transport error surfaces as an exception from this
        ''' call, never as False.
        ''' </summary>
        Public Function UsuarioExiste(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.UsuarioExisteRequest = New Global.DralaLio.dralalio.UsuarioExisteRequest()
            ' A fresh body object is made on every call, so no request data carries over from one
            ' call to the next.
            inValue.Body = New Global.DralaLio.dralalio.UsuarioExisteRequestBody()
            inValue.Body.chave = chave
            ' Casting Me to servicesSoap routes the call through the interface map to the member
            ' that implements UsuarioExiste, the one that talks to Channel. The call blocks until
            ' the reply arrives or the binding's send timeout elapses.
            Dim retVal As Global.DralaLio.dralalio.UsuarioExisteResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).UsuarioExiste(inValue)
            ' No check is made on retVal.Body, so a reply without a body would raise
            ' NullReferenceException here.
            Return retVal.Body.UsuarioExisteResult
        End Function
        
        ''' <summary>
        ''' Task-based form of the forwarder above. It returns the channel's task without awaiting
        ''' it, so no continuation runs on this client's side.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_UsuarioExisteAsync(ByVal request As Global.DralaLio.dralalio.UsuarioExisteRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.UsuarioExisteResponse) Implements Global.DralaLio.dralalio.servicesSoap.UsuarioExisteAsync
            Return MyBase.Channel.UsuarioExisteAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike UsuarioExiste, this returns the whole response message rather than a Boolean;
        ''' after awaiting, read Body.UsuarioExisteResult. Service faults show up when the task is
        ''' awaited, not when this method returns.
        ''' </summary>
        Public Function UsuarioExisteAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.UsuarioExisteResponse)
            Dim inValue As Global.DralaLio.dralalio.UsuarioExisteRequest = New Global.DralaLio.dralalio.UsuarioExisteRequest()
            inValue.Body = New Global.DralaLio.dralalio.UsuarioExisteRequestBody()
            inValue.Body.chave = chave
            ' Nothing is awaited here; the task is handed back as soon as the channel has the
            ' request.
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).UsuarioExisteAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for CriaUsuario. Like every forwarder here, it adds no handling of its own, so
        ''' faults and timeouts reach the caller straight from Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_CriaUsuario(ByVal request As Global.DralaLio.dralalio.CriaUsuarioRequest) As Global.DralaLio.dralalio.CriaUsuarioResponse Implements Global.DralaLio.dralalio.servicesSoap.CriaUsuario
            Return MyBase.Channel.CriaUsuario(request)
        End Function
        
        ''' <summary>
        ''' Sends chave in a CriaUsuarioRequest and returns Body.CriaUsuarioResult. This wrapper
        ''' neither retries nor calls UsuarioExiste first, so any ordering between those two
        ''' operations is up to the caller.
        ''' </summary>
        Public Function CriaUsuario(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.CriaUsuarioRequest = New Global.DralaLio.dralalio.CriaUsuarioRequest()
            inValue.Body = New Global.DralaLio.dralalio.CriaUsuarioRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.CriaUsuarioResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).CriaUsuario(inValue)
            Return retVal.Body.CriaUsuarioResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for CriaUsuario. Neither this member nor its wrapper accepts a
        ''' CancellationToken, so the binding's timeouts are the only limit on how long the task can
        ''' run.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_CriaUsuarioAsync(ByVal request As Global.DralaLio.dralalio.CriaUsuarioRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.CriaUsuarioResponse) Implements Global.DralaLio.dralalio.servicesSoap.CriaUsuarioAsync
            Return MyBase.Channel.CriaUsuarioAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns Task(Of CriaUsuarioResponse); await it and read Body.CriaUsuarioResult to get
        ''' the Boolean that the synchronous CriaUsuario returns.
        ''' </summary>
        Public Function CriaUsuarioAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.CriaUsuarioResponse)
            Dim inValue As Global.DralaLio.dralalio.CriaUsuarioRequest = New Global.DralaLio.dralalio.CriaUsuarioRequest()
            inValue.Body = New Global.DralaLio.dralalio.CriaUsuarioRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).CriaUsuarioAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for GrupoExiste. It has the same shape as the UsuarioExiste forwarder but is
        ''' bound to its own request and response types, so the two messages cannot be swapped.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_GrupoExiste(ByVal request As Global.DralaLio.dralalio.GrupoExisteRequest) As Global.DralaLio.dralalio.GrupoExisteResponse Implements Global.DralaLio.dralalio.servicesSoap.GrupoExiste
            Return MyBase.Channel.GrupoExiste(request)
        End Function
        
        ''' <summary>
        ''' Queries GrupoExiste with a single string and returns Body.GrupoExisteResult. For
        ''' example, GrupoExiste(Nothing) still builds and sends a request, with chave left as
        ''' Nothing; how that is read is decided by the service.
        ''' </summary>
        Public Function GrupoExiste(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.GrupoExisteRequest = New Global.DralaLio.dralalio.GrupoExisteRequest()
            inValue.Body = New Global.DralaLio.dralalio.GrupoExisteRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.GrupoExisteResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).GrupoExiste(inValue)
            Return retVal.Body.GrupoExisteResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for GrupoExiste, returning the channel's task directly.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_GrupoExisteAsync(ByVal request As Global.DralaLio.dralalio.GrupoExisteRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.GrupoExisteResponse) Implements Global.DralaLio.dralalio.servicesSoap.GrupoExisteAsync
            Return MyBase.Channel.GrupoExisteAsync(request)
        End Function
        
        ''' <summary>
        ''' Await this and read Body.GrupoExisteResult; the task holds the response message, not the
        ''' Boolean.
        ''' </summary>
        Public Function GrupoExisteAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.GrupoExisteResponse)
            Dim inValue As Global.DralaLio.dralalio.GrupoExisteRequest = New Global.DralaLio.dralalio.GrupoExisteRequest()
            inValue.Body = New Global.DralaLio.dralalio.GrupoExisteRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).GrupoExisteAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for CriaGrupo, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_CriaGrupo(ByVal request As Global.DralaLio.dralalio.CriaGrupoRequest) As Global.DralaLio.dralalio.CriaGrupoResponse Implements Global.DralaLio.dralalio.servicesSoap.CriaGrupo
            Return MyBase.Channel.CriaGrupo(request)
        End Function
        
        ''' <summary>
        ''' Sends chave to CriaGrupo and returns Body.CriaGrupoResult. A False result and an
        ''' exception are different outcomes. False is an answer the service sent back, while an
        ''' exception means no usable reply was read.
        ''' </summary>
        Public Function CriaGrupo(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.CriaGrupoRequest = New Global.DralaLio.dralalio.CriaGrupoRequest()
            inValue.Body = New Global.DralaLio.dralalio.CriaGrupoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.CriaGrupoResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).CriaGrupo(inValue)
            Return retVal.Body.CriaGrupoResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for CriaGrupo; the returned task completes with the raw response
        ''' message.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_CriaGrupoAsync(ByVal request As Global.DralaLio.dralalio.CriaGrupoRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.CriaGrupoResponse) Implements Global.DralaLio.dralalio.servicesSoap.CriaGrupoAsync
            Return MyBase.Channel.CriaGrupoAsync(request)
        End Function
        
        ''' <summary>
        ''' After awaiting, the Boolean sits in Body.CriaGrupoResult of the response.
        ''' </summary>
        Public Function CriaGrupoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.CriaGrupoResponse)
            Dim inValue As Global.DralaLio.dralalio.CriaGrupoRequest = New Global.DralaLio.dralalio.CriaGrupoRequest()
            inValue.Body = New Global.DralaLio.dralalio.CriaGrupoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).CriaGrupoAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for ApagaGrupo, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ApagaGrupo(ByVal request As Global.DralaLio.dralalio.ApagaGrupoRequest) As Global.DralaLio.dralalio.ApagaGrupoResponse Implements Global.DralaLio.dralalio.servicesSoap.ApagaGrupo
            Return MyBase.Channel.ApagaGrupo(request)
        End Function
        
        ''' <summary>
        ''' Sends chave to ApagaGrupo and returns Body.ApagaGrupoResult. A timeout exception does
        ''' not tell whether the service already acted, so a caller that retries may get a different
        ''' answer the second time.
        ''' </summary>
        Public Function ApagaGrupo(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.ApagaGrupoRequest = New Global.DralaLio.dralalio.ApagaGrupoRequest()
            inValue.Body = New Global.DralaLio.dralalio.ApagaGrupoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.ApagaGrupoResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).ApagaGrupo(inValue)
            Return retVal.Body.ApagaGrupoResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for ApagaGrupo, returning the channel's task unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ApagaGrupoAsync(ByVal request As Global.DralaLio.dralalio.ApagaGrupoRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ApagaGrupoResponse) Implements Global.DralaLio.dralalio.servicesSoap.ApagaGrupoAsync
            Return MyBase.Channel.ApagaGrupoAsync(request)
        End Function
        
        ''' <summary>
        ''' The task yields ApagaGrupoResponse; read Body.ApagaGrupoResult after awaiting.
        ''' </summary>
        Public Function ApagaGrupoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ApagaGrupoResponse)
            Dim inValue As Global.DralaLio.dralalio.ApagaGrupoRequest = New Global.DralaLio.dralalio.ApagaGrupoRequest()
            inValue.Body = New Global.DralaLio.dralalio.ApagaGrupoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).ApagaGrupoAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for IncluiUsuarioNoGrupo, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_IncluiUsuarioNoGrupo(ByVal request As Global.DralaLio.dralalio.IncluiUsuarioNoGrupoRequest) As Global.DralaLio.dralalio.IncluiUsuarioNoGrupoResponse Implements Global.DralaLio.dralalio.servicesSoap.IncluiUsuarioNoGrupo
            Return MyBase.Channel.IncluiUsuarioNoGrupo(request)
        End Function
        
        ''' <summary>
        ''' The wrapper fills only chave on the request body and neither builds nor checks that
        ''' string. Its format is therefore agreed only between the caller and the service, and the
        ''' Boolean is read from Body.IncluiUsuarioNoGrupoResult.
        ''' </summary>
        Public Function IncluiUsuarioNoGrupo(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.IncluiUsuarioNoGrupoRequest = New Global.DralaLio.dralalio.IncluiUsuarioNoGrupoRequest()
            inValue.Body = New Global.DralaLio.dralalio.IncluiUsuarioNoGrupoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.IncluiUsuarioNoGrupoResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).IncluiUsuarioNoGrupo(inValue)
            Return retVal.Body.IncluiUsuarioNoGrupoResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for IncluiUsuarioNoGrupo.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_IncluiUsuarioNoGrupoAsync(ByVal request As Global.DralaLio.dralalio.IncluiUsuarioNoGrupoRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.IncluiUsuarioNoGrupoResponse) Implements Global.DralaLio.dralalio.servicesSoap.IncluiUsuarioNoGrupoAsync
            Return MyBase.Channel.IncluiUsuarioNoGrupoAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same single-field request as the synchronous form, but returns the task of
        ''' the full response.
        ''' </summary>
        Public Function IncluiUsuarioNoGrupoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.IncluiUsuarioNoGrupoResponse)
            Dim inValue As Global.DralaLio.dralalio.IncluiUsuarioNoGrupoRequest = New Global.DralaLio.dralalio.IncluiUsuarioNoGrupoRequest()
            inValue.Body = New Global.DralaLio.dralalio.IncluiUsuarioNoGrupoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).IncluiUsuarioNoGrupoAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for ExcluiUsuarioDoGrupo, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ExcluiUsuarioDoGrupo(ByVal request As Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoRequest) As Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoResponse Implements Global.DralaLio.dralalio.servicesSoap.ExcluiUsuarioDoGrupo
            Return MyBase.Channel.ExcluiUsuarioDoGrupo(request)
        End Function
        
        ''' <summary>
        ''' Same pattern as IncluiUsuarioNoGrupo, applied to ExcluiUsuarioDoGrupo: one string goes
        ''' out in Body.chave, and the Boolean comes back from Body.ExcluiUsuarioDoGrupoResult.
        ''' </summary>
        Public Function ExcluiUsuarioDoGrupo(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoRequest = New Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoRequest()
            inValue.Body = New Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).ExcluiUsuarioDoGrupo(inValue)
            Return retVal.Body.ExcluiUsuarioDoGrupoResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for ExcluiUsuarioDoGrupo.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ExcluiUsuarioDoGrupoAsync(ByVal request As Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoResponse) Implements Global.DralaLio.dralalio.servicesSoap.ExcluiUsuarioDoGrupoAsync
            Return MyBase.Channel.ExcluiUsuarioDoGrupoAsync(request)
        End Function
        
        ''' <summary>
        ''' After awaiting, read Body.ExcluiUsuarioDoGrupoResult from the returned response.
        ''' </summary>
        Public Function ExcluiUsuarioDoGrupoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoResponse)
            Dim inValue As Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoRequest = New Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoRequest()
            inValue.Body = New Global.DralaLio.dralalio.ExcluiUsuarioDoGrupoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).ExcluiUsuarioDoGrupoAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for GruposDoUsuario, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_GruposDoUsuario(ByVal request As Global.DralaLio.dralalio.GruposDoUsuarioRequest) As Global.DralaLio.dralalio.GruposDoUsuarioResponse Implements Global.DralaLio.dralalio.servicesSoap.GruposDoUsuario
            Return MyBase.Channel.GruposDoUsuario(request)
        End Function
        
        ''' <summary>
        ''' Returns Object, not Boolean. Body.GruposDoUsuarioResult is passed back as whatever the
        ''' deserializer produced, so callers must test its runtime type, or Nothing, before using
        ''' it. For example, code that expects a collection should use TryCast and handle a Nothing
        ''' result.
        ''' </summary>
        Public Function GruposDoUsuario(ByVal chave As String) As Object
            Dim inValue As Global.DralaLio.dralalio.GruposDoUsuarioRequest = New Global.DralaLio.dralalio.GruposDoUsuarioRequest()
            inValue.Body = New Global.DralaLio.dralalio.GruposDoUsuarioRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.GruposDoUsuarioResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).GruposDoUsuario(inValue)
            Return retVal.Body.GruposDoUsuarioResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for GruposDoUsuario.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_GruposDoUsuarioAsync(ByVal request As Global.DralaLio.dralalio.GruposDoUsuarioRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.GruposDoUsuarioResponse) Implements Global.DralaLio.dralalio.servicesSoap.GruposDoUsuarioAsync
            Return MyBase.Channel.GruposDoUsuarioAsync(request)
        End Function
        
        ''' <summary>
        ''' The awaited response exposes the same Object-typed GruposDoUsuarioResult as the
        ''' synchronous form, with the same need to check its runtime type.
        ''' </summary>
        Public Function GruposDoUsuarioAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.GruposDoUsuarioResponse)
            Dim inValue As Global.DralaLio.dralalio.GruposDoUsuarioRequest = New Global.DralaLio.dralalio.GruposDoUsuarioRequest()
            inValue.Body = New Global.DralaLio.dralalio.GruposDoUsuarioRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).GruposDoUsuarioAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for UsuarioEstaNoGrupo, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_UsuarioEstaNoGrupo(ByVal request As Global.DralaLio.dralalio.UsuarioEstaNoGrupoRequest) As Global.DralaLio.dralalio.UsuarioEstaNoGrupoResponse Implements Global.DralaLio.dralalio.servicesSoap.UsuarioEstaNoGrupo
            Return MyBase.Channel.UsuarioEstaNoGrupo(request)
        End Function
        
        ''' <summary>
        ''' Returns Body.UsuarioEstaNoGrupoResult for a single chave. Two round trips, such as this
        ''' one followed by IncluiUsuarioNoGrupo, are separate calls, so the first answer may be
        ''' stale by the time the second call runs.
        ''' </summary>
        Public Function UsuarioEstaNoGrupo(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.UsuarioEstaNoGrupoRequest = New Global.DralaLio.dralalio.UsuarioEstaNoGrupoRequest()
            inValue.Body = New Global.DralaLio.dralalio.UsuarioEstaNoGrupoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.UsuarioEstaNoGrupoResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).UsuarioEstaNoGrupo(inValue)
            Return retVal.Body.UsuarioEstaNoGrupoResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for UsuarioEstaNoGrupo.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_UsuarioEstaNoGrupoAsync(ByVal request As Global.DralaLio.dralalio.UsuarioEstaNoGrupoRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.UsuarioEstaNoGrupoResponse) Implements Global.DralaLio.dralalio.servicesSoap.UsuarioEstaNoGrupoAsync
            Return MyBase.Channel.UsuarioEstaNoGrupoAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the task of the full response; the Boolean is in Body.UsuarioEstaNoGrupoResult.
        ''' </summary>
        Public Function UsuarioEstaNoGrupoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.UsuarioEstaNoGrupoResponse)
            Dim inValue As Global.DralaLio.dralalio.UsuarioEstaNoGrupoRequest = New Global.DralaLio.dralalio.UsuarioEstaNoGrupoRequest()
            inValue.Body = New Global.DralaLio.dralalio.UsuarioEstaNoGrupoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).UsuarioEstaNoGrupoAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for AlteraDadosUsuario, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_AlteraDadosUsuario(ByVal request As Global.DralaLio.dralalio.AlteraDadosUsuarioRequest) As Global.DralaLio.dralalio.AlteraDadosUsuarioResponse Implements Global.DralaLio.dralalio.servicesSoap.AlteraDadosUsuario
            Return MyBase.Channel.AlteraDadosUsuario(request)
        End Function
        
        ''' <summary>
        ''' Sends chave to AlteraDadosUsuario and returns its Boolean from
        ''' Body.AlteraDadosUsuarioResult. As with every wrapper here, the request body is given
        ''' only that string.
        ''' </summary>
        Public Function AlteraDadosUsuario(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.AlteraDadosUsuarioRequest = New Global.DralaLio.dralalio.AlteraDadosUsuarioRequest()
            inValue.Body = New Global.DralaLio.dralalio.AlteraDadosUsuarioRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.AlteraDadosUsuarioResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).AlteraDadosUsuario(inValue)
            Return retVal.Body.AlteraDadosUsuarioResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for AlteraDadosUsuario.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_AlteraDadosUsuarioAsync(ByVal request As Global.DralaLio.dralalio.AlteraDadosUsuarioRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.AlteraDadosUsuarioResponse) Implements Global.DralaLio.dralalio.servicesSoap.AlteraDadosUsuarioAsync
            Return MyBase.Channel.AlteraDadosUsuarioAsync(request)
        End Function
        
        ''' <summary>
        ''' After awaiting, read Body.AlteraDadosUsuarioResult from the returned response.
        ''' </summary>
        Public Function AlteraDadosUsuarioAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.AlteraDadosUsuarioResponse)
            Dim inValue As Global.DralaLio.dralalio.AlteraDadosUsuarioRequest = New Global.DralaLio.dralalio.AlteraDadosUsuarioRequest()
            inValue.Body = New Global.DralaLio.dralalio.AlteraDadosUsuarioRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).AlteraDadosUsuarioAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for AlteraSenhaUsuario, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_AlteraSenhaUsuario(ByVal request As Global.DralaLio.dralalio.AlteraSenhaUsuarioRequest) As Global.DralaLio.dralalio.AlteraSenhaUsuarioResponse Implements Global.DralaLio.dralalio.servicesSoap.AlteraSenhaUsuario
            Return MyBase.Channel.AlteraSenhaUsuario(request)
        End Function
        
        ''' <summary>
        ''' The chave string goes into the SOAP body as given. Whether it is protected in transit
        ''' depends only on the binding chosen in the constructor, because nothing here encrypts or
        ''' masks it.
        ''' </summary>
        Public Function AlteraSenhaUsuario(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.AlteraSenhaUsuarioRequest = New Global.DralaLio.dralalio.AlteraSenhaUsuarioRequest()
            inValue.Body = New Global.DralaLio.dralalio.AlteraSenhaUsuarioRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.AlteraSenhaUsuarioResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).AlteraSenhaUsuario(inValue)
            Return retVal.Body.AlteraSenhaUsuarioResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for AlteraSenhaUsuario; the same binding settings govern the message as
        ''' in the synchronous call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_AlteraSenhaUsuarioAsync(ByVal request As Global.DralaLio.dralalio.AlteraSenhaUsuarioRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.AlteraSenhaUsuarioResponse) Implements Global.DralaLio.dralalio.servicesSoap.AlteraSenhaUsuarioAsync
            Return MyBase.Channel.AlteraSenhaUsuarioAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the task of AlteraSenhaUsuarioResponse; the Boolean is in
        ''' Body.AlteraSenhaUsuarioResult.
        ''' </summary>
        Public Function AlteraSenhaUsuarioAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.AlteraSenhaUsuarioResponse)
            Dim inValue As Global.DralaLio.dralalio.AlteraSenhaUsuarioRequest = New Global.DralaLio.dralalio.AlteraSenhaUsuarioRequest()
            inValue.Body = New Global.DralaLio.dralalio.AlteraSenhaUsuarioRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).AlteraSenhaUsuarioAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for ApagaUsuario, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ApagaUsuario(ByVal request As Global.DralaLio.dralalio.ApagaUsuarioRequest) As Global.DralaLio.dralalio.ApagaUsuarioResponse Implements Global.DralaLio.dralalio.servicesSoap.ApagaUsuario
            Return MyBase.Channel.ApagaUsuario(request)
        End Function
        
        ''' <summary>
        ''' Sends chave to ApagaUsuario and returns Body.ApagaUsuarioResult. The wrapper makes no
        ''' calls of its own to the group operations, so it does not touch the user's group
        ''' memberships.
        ''' </summary>
        Public Function ApagaUsuario(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.ApagaUsuarioRequest = New Global.DralaLio.dralalio.ApagaUsuarioRequest()
            inValue.Body = New Global.DralaLio.dralalio.ApagaUsuarioRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.ApagaUsuarioResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).ApagaUsuario(inValue)
            Return retVal.Body.ApagaUsuarioResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for ApagaUsuario.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ApagaUsuarioAsync(ByVal request As Global.DralaLio.dralalio.ApagaUsuarioRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ApagaUsuarioResponse) Implements Global.DralaLio.dralalio.servicesSoap.ApagaUsuarioAsync
            Return MyBase.Channel.ApagaUsuarioAsync(request)
        End Function
        
        ''' <summary>
        ''' After awaiting, read Body.ApagaUsuarioResult from the returned response.
        ''' </summary>
        Public Function ApagaUsuarioAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ApagaUsuarioResponse)
            Dim inValue As Global.DralaLio.dralalio.ApagaUsuarioRequest = New Global.DralaLio.dralalio.ApagaUsuarioRequest()
            inValue.Body = New Global.DralaLio.dralalio.ApagaUsuarioRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).ApagaUsuarioAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for ApagaUsuariosVinculados, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ApagaUsuariosVinculados(ByVal request As Global.DralaLio.dralalio.ApagaUsuariosVinculadosRequest) As Global.DralaLio.dralalio.ApagaUsuariosVinculadosResponse Implements Global.DralaLio.dralalio.servicesSoap.ApagaUsuariosVinculados
            Return MyBase.Channel.ApagaUsuariosVinculados(request)
        End Function
        
        ''' <summary>
        ''' Like GruposDoUsuario, this returns Object, so Body.ApagaUsuariosVinculadosResult must be
        ''' inspected by its runtime type. A test such as If result Then needs an implicit
        ''' conversion and throws InvalidCastException when the value cannot convert to Boolean.
        ''' </summary>
        Public Function ApagaUsuariosVinculados(ByVal chave As String) As Object
            Dim inValue As Global.DralaLio.dralalio.ApagaUsuariosVinculadosRequest = New Global.DralaLio.dralalio.ApagaUsuariosVinculadosRequest()
            inValue.Body = New Global.DralaLio.dralalio.ApagaUsuariosVinculadosRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.ApagaUsuariosVinculadosResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).ApagaUsuariosVinculados(inValue)
            Return retVal.Body.ApagaUsuariosVinculadosResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for ApagaUsuariosVinculados.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ApagaUsuariosVinculadosAsync(ByVal request As Global.DralaLio.dralalio.ApagaUsuariosVinculadosRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ApagaUsuariosVinculadosResponse) Implements Global.DralaLio.dralalio.servicesSoap.ApagaUsuariosVinculadosAsync
            Return MyBase.Channel.ApagaUsuariosVinculadosAsync(request)
        End Function
        
        ''' <summary>
        ''' The awaited response carries the same Object-typed result as the synchronous form.
        ''' </summary>
        Public Function ApagaUsuariosVinculadosAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ApagaUsuariosVinculadosResponse)
            Dim inValue As Global.DralaLio.dralalio.ApagaUsuariosVinculadosRequest = New Global.DralaLio.dralalio.ApagaUsuariosVinculadosRequest()
            inValue.Body = New Global.DralaLio.dralalio.ApagaUsuariosVinculadosRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).ApagaUsuariosVinculadosAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for CriaEstruturaPastas, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_CriaEstruturaPastas(ByVal request As Global.DralaLio.dralalio.CriaEstruturaPastasRequest) As Global.DralaLio.dralalio.CriaEstruturaPastasResponse Implements Global.DralaLio.dralalio.servicesSoap.CriaEstruturaPastas
            Return MyBase.Channel.CriaEstruturaPastas(request)
        End Function
        
        ''' <summary>
        ''' Sends chave to CriaEstruturaPastas and returns Body.CriaEstruturaPastasResult. Any work
        ''' the service does happens on its side during this single blocking call.
        ''' </summary>
        Public Function CriaEstruturaPastas(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.CriaEstruturaPastasRequest = New Global.DralaLio.dralalio.CriaEstruturaPastasRequest()
            inValue.Body = New Global.DralaLio.dralalio.CriaEstruturaPastasRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.CriaEstruturaPastasResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).CriaEstruturaPastas(inValue)
            Return retVal.Body.CriaEstruturaPastasResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for CriaEstruturaPastas; it suits long service-side work because the
        ''' calling thread is not held while waiting.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_CriaEstruturaPastasAsync(ByVal request As Global.DralaLio.dralalio.CriaEstruturaPastasRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.CriaEstruturaPastasResponse) Implements Global.DralaLio.dralalio.servicesSoap.CriaEstruturaPastasAsync
            Return MyBase.Channel.CriaEstruturaPastasAsync(request)
        End Function
        
        ''' <summary>
        ''' After awaiting, read Body.CriaEstruturaPastasResult from the returned response.
        ''' </summary>
        Public Function CriaEstruturaPastasAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.CriaEstruturaPastasResponse)
            Dim inValue As Global.DralaLio.dralalio.CriaEstruturaPastasRequest = New Global.DralaLio.dralalio.CriaEstruturaPastasRequest()
            inValue.Body = New Global.DralaLio.dralalio.CriaEstruturaPastasRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).CriaEstruturaPastasAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for ApagaEstruturaPastas, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ApagaEstruturaPastas(ByVal request As Global.DralaLio.dralalio.ApagaEstruturaPastasRequest) As Global.DralaLio.dralalio.ApagaEstruturaPastasResponse Implements Global.DralaLio.dralalio.servicesSoap.ApagaEstruturaPastas
            Return MyBase.Channel.ApagaEstruturaPastas(request)
        End Function
        
        ''' <summary>
        ''' Sends chave to ApagaEstruturaPastas and returns Body.ApagaEstruturaPastasResult. It is
        ''' independent of CriaEstruturaPastas on this side, with no local record of what was
        ''' created.
        ''' </summary>
        Public Function ApagaEstruturaPastas(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.ApagaEstruturaPastasRequest = New Global.DralaLio.dralalio.ApagaEstruturaPastasRequest()
            inValue.Body = New Global.DralaLio.dralalio.ApagaEstruturaPastasRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.ApagaEstruturaPastasResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).ApagaEstruturaPastas(inValue)
            Return retVal.Body.ApagaEstruturaPastasResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for ApagaEstruturaPastas.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ApagaEstruturaPastasAsync(ByVal request As Global.DralaLio.dralalio.ApagaEstruturaPastasRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ApagaEstruturaPastasResponse) Implements Global.DralaLio.dralalio.servicesSoap.ApagaEstruturaPastasAsync
            Return MyBase.Channel.ApagaEstruturaPastasAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the task of the full response; the Boolean is in
        ''' Body.ApagaEstruturaPastasResult.
        ''' </summary>
        Public Function ApagaEstruturaPastasAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ApagaEstruturaPastasResponse)
            Dim inValue As Global.DralaLio.dralalio.ApagaEstruturaPastasRequest = New Global.DralaLio.dralalio.ApagaEstruturaPastasRequest()
            inValue.Body = New Global.DralaLio.dralalio.ApagaEstruturaPastasRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).ApagaEstruturaPastasAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for ApagaArquivo, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ApagaArquivo(ByVal request As Global.DralaLio.dralalio.ApagaArquivoRequest) As Global.DralaLio.dralalio.ApagaArquivoResponse Implements Global.DralaLio.dralalio.servicesSoap.ApagaArquivo
            Return MyBase.Channel.ApagaArquivo(request)
        End Function
        
        ''' <summary>
        ''' Sends chave to ApagaArquivo and returns Body.ApagaArquivoResult. No file is opened or
        ''' touched locally; the string is only sent to the service.
        ''' </summary>
        Public Function ApagaArquivo(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.ApagaArquivoRequest = New Global.DralaLio.dralalio.ApagaArquivoRequest()
            inValue.Body = New Global.DralaLio.dralalio.ApagaArquivoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.ApagaArquivoResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).ApagaArquivo(inValue)
            Return retVal.Body.ApagaArquivoResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for ApagaArquivo.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ApagaArquivoAsync(ByVal request As Global.DralaLio.dralalio.ApagaArquivoRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ApagaArquivoResponse) Implements Global.DralaLio.dralalio.servicesSoap.ApagaArquivoAsync
            Return MyBase.Channel.ApagaArquivoAsync(request)
        End Function
        
        ''' <summary>
        ''' After awaiting, read Body.ApagaArquivoResult from the returned response.
        ''' </summary>
        Public Function ApagaArquivoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ApagaArquivoResponse)
            Dim inValue As Global.DralaLio.dralalio.ApagaArquivoRequest = New Global.DralaLio.dralalio.ApagaArquivoRequest()
            inValue.Body = New Global.DralaLio.dralalio.ApagaArquivoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).ApagaArquivoAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for EncerraGE, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_EncerraGE(ByVal request As Global.DralaLio.dralalio.EncerraGERequest) As Global.DralaLio.dralalio.EncerraGEResponse Implements Global.DralaLio.dralalio.servicesSoap.EncerraGE
            Return MyBase.Channel.EncerraGE(request)
        End Function
        
        ''' <summary>
        ''' Sends chave to EncerraGE and returns Body.EncerraGEResult. Pairing it with ExecutandoGE
        ''' is left to the caller, since neither wrapper calls the other.
        ''' </summary>
        Public Function EncerraGE(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.EncerraGERequest = New Global.DralaLio.dralalio.EncerraGERequest()
            inValue.Body = New Global.DralaLio.dralalio.EncerraGERequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.EncerraGEResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).EncerraGE(inValue)
            Return retVal.Body.EncerraGEResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for EncerraGE.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_EncerraGEAsync(ByVal request As Global.DralaLio.dralalio.EncerraGERequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.EncerraGEResponse) Implements Global.DralaLio.dralalio.servicesSoap.EncerraGEAsync
            Return MyBase.Channel.EncerraGEAsync(request)
        End Function
        
        ''' <summary>
        ''' The task yields EncerraGEResponse; the Boolean is in Body.EncerraGEResult.
        ''' </summary>
        Public Function EncerraGEAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.EncerraGEResponse)
            Dim inValue As Global.DralaLio.dralalio.EncerraGERequest = New Global.DralaLio.dralalio.EncerraGERequest()
            inValue.Body = New Global.DralaLio.dralalio.EncerraGERequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).EncerraGEAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for PegaStatusGe, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_PegaStatusGe(ByVal request As Global.DralaLio.dralalio.PegaStatusGeRequest) As Global.DralaLio.dralalio.PegaStatusGeResponse Implements Global.DralaLio.dralalio.servicesSoap.PegaStatusGe
            Return MyBase.Channel.PegaStatusGe(request)
        End Function
        
        ''' <summary>
        ''' The only operation returning a contract type, StatusDralaLio, which holds whatever fields
        ''' the service fills in.
        ''' </summary>
        Public Function PegaStatusGe(ByVal chave As String) As Global.DralaLio.dralalio.StatusDralaLio
            ' The request is built exactly as for the Boolean operations; only the type read back
            ' from the reply differs.
            Dim inValue As Global.DralaLio.dralalio.PegaStatusGeRequest = New Global.DralaLio.dralalio.PegaStatusGeRequest()
            inValue.Body = New Global.DralaLio.dralalio.PegaStatusGeRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.PegaStatusGeResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).PegaStatusGe(inValue)
            ' No Nothing check is made on the result, so callers should test the returned object
            ' before reading its fields.
            Return retVal.Body.PegaStatusGeResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for PegaStatusGe.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_PegaStatusGeAsync(ByVal request As Global.DralaLio.dralalio.PegaStatusGeRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.PegaStatusGeResponse) Implements Global.DralaLio.dralalio.servicesSoap.PegaStatusGeAsync
            Return MyBase.Channel.PegaStatusGeAsync(request)
        End Function
        
        ''' <summary>
        ''' After awaiting, the status object is found in Body.PegaStatusGeResult of the response.
        ''' </summary>
        Public Function PegaStatusGeAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.PegaStatusGeResponse)
            Dim inValue As Global.DralaLio.dralalio.PegaStatusGeRequest = New Global.DralaLio.dralalio.PegaStatusGeRequest()
            inValue.Body = New Global.DralaLio.dralalio.PegaStatusGeRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).PegaStatusGeAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Forwarder for ExecutandoGE, passing the request message straight to Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ExecutandoGE(ByVal request As Global.DralaLio.dralalio.ExecutandoGERequest) As Global.DralaLio.dralalio.ExecutandoGEResponse Implements Global.DralaLio.dralalio.servicesSoap.ExecutandoGE
            Return MyBase.Channel.ExecutandoGE(request)
        End Function
        
        ''' <summary>
        ''' Returns Body.ExecutandoGEResult for a single chave. Polling this in a loop reuses the
        ''' same channel, so after a faulted call the client must be replaced before polling
        ''' continues.
        ''' </summary>
        Public Function ExecutandoGE(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.dralalio.ExecutandoGERequest = New Global.DralaLio.dralalio.ExecutandoGERequest()
            inValue.Body = New Global.DralaLio.dralalio.ExecutandoGERequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.dralalio.ExecutandoGEResponse = CType(Me,Global.DralaLio.dralalio.servicesSoap).ExecutandoGE(inValue)
            Return retVal.Body.ExecutandoGEResult
        End Function
        
        ''' <summary>
        ''' Async forwarder for ExecutandoGE, returning the channel's task directly.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function dralalio_servicesSoap_ExecutandoGEAsync(ByVal request As Global.DralaLio.dralalio.ExecutandoGERequest) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ExecutandoGEResponse) Implements Global.DralaLio.dralalio.servicesSoap.ExecutandoGEAsync
            Return MyBase.Channel.ExecutandoGEAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the task of the full response; read Body.ExecutandoGEResult once it completes.
        ''' </summary>
        Public Function ExecutandoGEAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.dralalio.ExecutandoGEResponse)
            Dim inValue As Global.DralaLio.dralalio.ExecutandoGERequest = New Global.DralaLio.dralalio.ExecutandoGERequest()
            inValue.Body = New Global.DralaLio.dralalio.ExecutandoGERequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.dralalio.servicesSoap).ExecutandoGEAsync(inValue)
        End Function
    End Class
    
End Namespace
