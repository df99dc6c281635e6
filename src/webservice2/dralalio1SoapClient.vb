Namespace webservice2
    
    ''' <summary>
    ''' Client for the dralalio1Soap contract, built on ClientBase, which owns a single channel opened
    ''' on first use. Each operation comes in two forms. The request-object members implement the
    ''' interface and hand the message straight to that channel. The plain-parameter overloads build
    ''' the request themselves. When a call fails with a communication error or a timeout, the
    ''' channel is left faulted. A faulted client must then be aborted instead of closed, and a new
    ''' instance created, because Close on a faulted channel throws. DebuggerStepThrough makes the
    ''' debugger step over these members without stopping inside them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class dralalio1SoapClient
        Inherits System.ServiceModel.ClientBase(Of Global.DralaLio.webservice2.dralalio1Soap)
        Implements Global.DralaLio.webservice2.dralalio1Soap
        
        ''' <summary>
        ''' Uses the one endpoint in the configuration file for this contract. Construction throws
        ''' if the file defines none or more than one.
        ''' </summary>
        Public Sub New()
            ' The contract type alone picks the configuration entry here. Adding a second
            ' dralalio1Soap endpoint to the file therefore makes every use of this constructor
            ' throw, while code that passes an endpoint name keeps working.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' endpointConfigurationName must match the name of an endpoint entry in the configuration
        ''' file for this contract, or construction throws.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' The lookup matches both the entry name and this contract, so an entry with the right
            ' name but a different contract does not satisfy it and construction still throws.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The configured binding is kept and only the address is replaced by this string. The
        ''' string must be a valid absolute URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' For example, one configured entry can reach two hosts if two clients are built with
            ' the same name and different remoteAddress strings. Each client then has its own
            ' channel and can fault and be replaced without affecting the other.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Takes the address as an EndpointAddress object instead of a string, so any identity or
        ''' address headers set on that object go with it. The binding and behaviors still come from
        ''' the named configuration entry, which must exist or construction throws.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file entry: binding and address fully define the endpoint.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' No configuration file is read on this path, so the client also works where the file
            ' has no entry for this contract. Construction does not contact the service, so a
            ' binding that does not match the service only shows up as an exception on the first
            ' operation call.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Request-object form of PegaVersaoExecutavel, which is the member the interface
        ''' dispatches to. A caller who uses it directly builds the request alone. Unlike the
        ''' parameterless overload below, nothing here creates a Body or fills it in.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaVersaoExecutavel(ByVal request As Global.DralaLio.webservice2.PegaVersaoExecutavelRequest) As Global.DralaLio.webservice2.PegaVersaoExecutavelResponse Implements Global.DralaLio.webservice2.dralalio1Soap.PegaVersaoExecutavel
            ' The request reaches the channel unchanged and the response comes back unchanged.
            ' There is no Nothing check, retry or error handling at this level, so any
            ' communication exception or service fault reaches the caller exactly as thrown, and
            ' the channel state described in the class summary applies.
            Return MyBase.Channel.PegaVersaoExecutavel(request)
        End Function
        
        ''' <summary>
        ''' Takes no input at all. The caller gets only the result string, taken out of the
        ''' response, and never sees the response object.
        ''' </summary>
        Public Function PegaVersaoExecutavel() As String
            Dim inValue As Global.DralaLio.webservice2.PegaVersaoExecutavelRequest = New Global.DralaLio.webservice2.PegaVersaoExecutavelRequest()
            ' Body has to be assigned before any of its fields, because a new request starts
            ' without one and setting a field first would throw. A fresh request and body are
            ' built on every call, so nothing carries over between calls.
            inValue.Body = New Global.DralaLio.webservice2.PegaVersaoExecutavelRequestBody()
            ' The call goes through the interface cast rather than by name, so it lands on
            ' whichever member carries the Implements clause, including the renamed ones. A member
            ' can therefore be renamed safely only if its Implements clause is kept.
            Dim retVal As Global.DralaLio.webservice2.PegaVersaoExecutavelResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PegaVersaoExecutavel(inValue)
            ' Body is read without a Nothing check, so a response whose Body is Nothing throws
            ' NullReferenceException on this line. A Body that is present but has no result value
            ' returns Nothing to the caller instead of throwing.
            Return retVal.Body.PegaVersaoExecutavelResult
        End Function
        
        ''' <summary>
        ''' Task-returning counterpart of the request-object member above, also reached through the
        ''' interface. It starts the channel's asynchronous operation and returns at once without
        ''' waiting for the reply.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaVersaoExecutavelAsync(ByVal request As Global.DralaLio.webservice2.PegaVersaoExecutavelRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PegaVersaoExecutavelResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.PegaVersaoExecutavelAsync
            ' The channel's task is returned as is, with no Await. No continuation runs inside
            ' this class, and the caller decides when and where the result is observed.
            Return MyBase.Channel.PegaVersaoExecutavelAsync(request)
        End Function
        
        ''' <summary>
        ''' With no parameters to copy, the only work here is building the request object before
        ''' handing it to the interface member, the same as the synchronous overload.
        ''' </summary>
        Public Function PegaVersaoExecutavelAsync() As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PegaVersaoExecutavelResponse)
            Dim inValue As Global.DralaLio.webservice2.PegaVersaoExecutavelRequest = New Global.DralaLio.webservice2.PegaVersaoExecutavelRequest()
            ' The body stays empty because this operation takes no inputs. It is still created in
            ' the same way as in the synchronous overload, so both forms send an identically built
            ' request.
            inValue.Body = New Global.DralaLio.webservice2.PegaVersaoExecutavelRequestBody()
            ' Async wrappers return the whole response task, not the unwrapped value that the
            ' synchronous overloads return. Callers must read Body and its result field after
            ' awaiting. Errors surface when the task is awaited, not here.
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PegaVersaoExecutavelAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Hidden from IntelliSense but still public. The odd name exists only on the class;
        ''' through dralalio1Soap the operation is still called PrecisaAtualizar.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_PrecisaAtualizar(ByVal request As Global.DralaLio.webservice2.PrecisaAtualizarRequest) As Global.DralaLio.webservice2.PrecisaAtualizarResponse Implements Global.DralaLio.webservice2.dralalio1Soap.PrecisaAtualizar
            ' Forwards to the channel exactly as PegaVersaoExecutavel(request) does. Only the
            ' member name differs, so callers that reach it through the interface see no
            ' difference between the two naming styles.
            Return MyBase.Channel.PrecisaAtualizar(request)
        End Function
        
        ''' <summary>
        ''' The result string is passed back exactly as the service sent it and may be Nothing. How
        ''' to read it is left entirely to the caller.
        ''' </summary>
        Public Function PrecisaAtualizar(ByVal VersaoCliente As String) As String
            ' The request and its body are locals of this call, so two concurrent calls on one
            ' client never share or overwrite each other's request object.
            Dim inValue As Global.DralaLio.webservice2.PrecisaAtualizarRequest = New Global.DralaLio.webservice2.PrecisaAtualizarRequest()
            inValue.Body = New Global.DralaLio.webservice2.PrecisaAtualizarRequestBody()
            ' VersaoCliente is the only value this request carries. Nothing and an empty string
            ' are both copied in unchanged, so any check on the version text has to happen before
            ' this call.
            inValue.Body.VersaoCliente = VersaoCliente
            ' Here the cast lands on webservice2_dralalio1Soap_PrecisaAtualizar, the member above
            ' with the Implements clause. This class's own PrecisaAtualizar takes a String and is
            ' not part of the interface.
            Dim retVal As Global.DralaLio.webservice2.PrecisaAtualizarResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PrecisaAtualizar(inValue)
            Return retVal.Body.PrecisaAtualizarResult
        End Function
        
        ''' <summary>
        ''' Renamed like its synchronous partner. Through dralalio1Soap it is still
        ''' PrecisaAtualizarAsync, so both interface callers and the String overload below end up in
        ''' this member.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_PrecisaAtualizarAsync(ByVal request As Global.DralaLio.webservice2.PrecisaAtualizarRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PrecisaAtualizarResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.PrecisaAtualizarAsync
            Return MyBase.Channel.PrecisaAtualizarAsync(request)
        End Function
        
        ''' <summary>
        ''' For example, Dim r = Await client.PrecisaAtualizarAsync(v), followed by reading
        ''' r.Body.PrecisaAtualizarResult, gives the same String that PrecisaAtualizar(v) returns
        ''' directly.
        ''' </summary>
        Public Function PrecisaAtualizarAsync(ByVal VersaoCliente As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PrecisaAtualizarResponse)
            Dim inValue As Global.DralaLio.webservice2.PrecisaAtualizarRequest = New Global.DralaLio.webservice2.PrecisaAtualizarRequest()
            inValue.Body = New Global.DralaLio.webservice2.PrecisaAtualizarRequestBody()
            ' The value is copied into the body before the task exists. Reassigning the caller's
            ' variable while the task is still pending therefore cannot change what is sent.
            inValue.Body.VersaoCliente = VersaoCliente
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PrecisaAtualizarAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Unlike PrecisaAtualizar, this request form keeps its plain name. The class therefore has
        ''' two public members called PegaNomeAtalho, one taking the request object and one taking
        ''' two strings, and overload resolution chooses between them by argument type.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaNomeAtalho(ByVal request As Global.DralaLio.webservice2.PegaNomeAtalhoRequest) As Global.DralaLio.webservice2.PegaNomeAtalhoResponse Implements Global.DralaLio.webservice2.dralalio1Soap.PegaNomeAtalho
            Return MyBase.Channel.PegaNomeAtalho(request)
        End Function
        
        ''' <summary>
        ''' Both values are sent as given, and either may be Nothing. No trimming or case change
        ''' happens on this side.
        ''' </summary>
        Public Function PegaNomeAtalho(ByVal Cnpj As String, ByVal NomeComputador As String) As String
            ' A new request per call again, so the two string fields below start unset each time
            ' and never keep values from an earlier call.
            Dim inValue As Global.DralaLio.webservice2.PegaNomeAtalhoRequest = New Global.DralaLio.webservice2.PegaNomeAtalhoRequest()
            inValue.Body = New Global.DralaLio.webservice2.PegaNomeAtalhoRequestBody()
            ' Cnpj and NomeComputador go into separate fields, so the order of these two
            ' assignments has no effect. If the two arguments are swapped at the call site, both
            ' are still Strings, so the code compiles and the values are sent in the wrong fields.
            inValue.Body.Cnpj = Cnpj
            inValue.Body.NomeComputador = NomeComputador
            ' Resolves to PegaNomeAtalho(request) above, the member with the Implements clause,
            ' and from there to the channel.
            Dim retVal As Global.DralaLio.webservice2.PegaNomeAtalhoResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PegaNomeAtalho(inValue)
            ' The string comes back untouched, so an empty string and Nothing remain distinct for
            ' the caller.
            Return retVal.Body.PegaNomeAtalhoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaNomeAtalhoAsync(ByVal request As Global.DralaLio.webservice2.PegaNomeAtalhoRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PegaNomeAtalhoResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.PegaNomeAtalhoAsync
            Return MyBase.Channel.PegaNomeAtalhoAsync(request)
        End Function
        
        ''' <summary>
        ''' Takes the same two arguments in the same order as the synchronous form. The awaited
        ''' response holds the string at Body.PegaNomeAtalhoResult.
        ''' </summary>
        Public Function PegaNomeAtalhoAsync(ByVal Cnpj As String, ByVal NomeComputador As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PegaNomeAtalhoResponse)
            Dim inValue As Global.DralaLio.webservice2.PegaNomeAtalhoRequest = New Global.DralaLio.webservice2.PegaNomeAtalhoRequest()
            inValue.Body = New Global.DralaLio.webservice2.PegaNomeAtalhoRequestBody()
            inValue.Body.Cnpj = Cnpj
            inValue.Body.NomeComputador = NomeComputador
            ' Any exception from creating the request objects above is thrown here at once.
            ' Channel and service errors travel inside the returned task instead.
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PegaNomeAtalhoAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Another renamed implementation. A caller that holds the client as dralalio1Soap sees it
        ''' as PegaCodigoCliente, while on the class that name belongs to the Integer-returning
        ''' overload below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_PegaCodigoCliente(ByVal request As Global.DralaLio.webservice2.PegaCodigoClienteRequest) As Global.DralaLio.webservice2.PegaCodigoClienteResponse Implements Global.DralaLio.webservice2.dralalio1Soap.PegaCodigoCliente
            Return MyBase.Channel.PegaCodigoCliente(request)
        End Function
        
        ''' <summary>
        ''' Integer is a value type, so the caller always gets a number and never Nothing. A CNPJ
        ''' with no match arrives as whatever number the service chooses to return.
        ''' </summary>
        Public Function PegaCodigoCliente(ByVal Cnpj As String) As Integer
            Dim inValue As Global.DralaLio.webservice2.PegaCodigoClienteRequest = New Global.DralaLio.webservice2.PegaCodigoClienteRequest()
            inValue.Body = New Global.DralaLio.webservice2.PegaCodigoClienteRequestBody()
            ' Cnpj is sent exactly as passed, so whether it includes punctuation or only digits is
            ' decided entirely by the caller.
            inValue.Body.Cnpj = Cnpj
            Dim retVal As Global.DralaLio.webservice2.PegaCodigoClienteResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PegaCodigoCliente(inValue)
            Return retVal.Body.PegaCodigoClienteResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_PegaCodigoClienteAsync(ByVal request As Global.DralaLio.webservice2.PegaCodigoClienteRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PegaCodigoClienteResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.PegaCodigoClienteAsync
            Return MyBase.Channel.PegaCodigoClienteAsync(request)
        End Function
        
        ''' <summary>
        ''' The task's result is the response object, not the Integer. The number is reachable only
        ''' after awaiting, at Body.PegaCodigoClienteResult.
        ''' </summary>
        Public Function PegaCodigoClienteAsync(ByVal Cnpj As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PegaCodigoClienteResponse)
            Dim inValue As Global.DralaLio.webservice2.PegaCodigoClienteRequest = New Global.DralaLio.webservice2.PegaCodigoClienteRequest()
            inValue.Body = New Global.DralaLio.webservice2.PegaCodigoClienteRequestBody()
            inValue.Body.Cnpj = Cnpj
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PegaCodigoClienteAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaSessaoRDP(ByVal request As Global.DralaLio.webservice2.PegaSessaoRDPRequest) As Global.DralaLio.webservice2.PegaSessaoRDPResponse Implements Global.DralaLio.webservice2.dralalio1Soap.PegaSessaoRDP
            ' The PegaSessaoRDP request form keeps its plain name, so the request overload and the
            ' two-parameter overload share the name PegaSessaoRDP on the class.
            Return MyBase.Channel.PegaSessaoRDP(request)
        End Function
        
        ''' <summary>
        ''' PegaSessaoRDP and PegaSessaoRDP2 take identical parameters and return the same
        ''' DadosSessao type. Calling the other one changes which server operation runs, and the
        ''' client side stays the same.
        ''' </summary>
        Public Function PegaSessaoRDP(ByVal CodigoCliente As Integer, ByVal ComputerName As String) As Global.DralaLio.webservice2.DadosSessao
            Dim inValue As Global.DralaLio.webservice2.PegaSessaoRDPRequest = New Global.DralaLio.webservice2.PegaSessaoRDPRequest()
            inValue.Body = New Global.DralaLio.webservice2.PegaSessaoRDPRequestBody()
            ' CodigoCliente is an Integer, so it always holds a number. Nothing here checks
            ' whether it is positive or whether it came from PegaCodigoCliente, and any value,
            ' including 0, is copied in as given.
            inValue.Body.CodigoCliente = CodigoCliente
            ' ComputerName goes in beside the code as a separate field. Both are required to build
            ' the body, and neither is validated on this side.
            inValue.Body.ComputerName = ComputerName
            Dim retVal As Global.DralaLio.webservice2.PegaSessaoRDPResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PegaSessaoRDP(inValue)
            ' The DadosSessao reference is returned unchanged, so callers should allow for Nothing
            ' before reading its fields.
            Return retVal.Body.PegaSessaoRDPResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaSessaoRDPAsync(ByVal request As Global.DralaLio.webservice2.PegaSessaoRDPRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PegaSessaoRDPResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.PegaSessaoRDPAsync
            Return MyBase.Channel.PegaSessaoRDPAsync(request)
        End Function
        
        ''' <summary>
        ''' The awaited response wraps DadosSessao. Read Body.PegaSessaoRDPResult and allow for
        ''' Nothing there, just as the synchronous form requires.
        ''' </summary>
        Public Function PegaSessaoRDPAsync(ByVal CodigoCliente As Integer, ByVal ComputerName As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PegaSessaoRDPResponse)
            Dim inValue As Global.DralaLio.webservice2.PegaSessaoRDPRequest = New Global.DralaLio.webservice2.PegaSessaoRDPRequest()
            inValue.Body = New Global.DralaLio.webservice2.PegaSessaoRDPRequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            inValue.Body.ComputerName = ComputerName
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PegaSessaoRDPAsync(inValue)
        End Function
        
        ''' <summary>
        ''' The request type here is PegaSessaoRDP2Request, distinct from PegaSessaoRDPRequest, so
        ''' passing one operation's request object to the other member is a compile-time error.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaSessaoRDP2(ByVal request As Global.DralaLio.webservice2.PegaSessaoRDP2Request) As Global.DralaLio.webservice2.PegaSessaoRDP2Response Implements Global.DralaLio.webservice2.dralalio1Soap.PegaSessaoRDP2
            Return MyBase.Channel.PegaSessaoRDP2(request)
        End Function
        
        Public Function PegaSessaoRDP2(ByVal CodigoCliente As Integer, ByVal ComputerName As String) As Global.DralaLio.webservice2.DadosSessao
            Dim inValue As Global.DralaLio.webservice2.PegaSessaoRDP2Request = New Global.DralaLio.webservice2.PegaSessaoRDP2Request()
            ' PegaSessaoRDP2RequestBody is its own type even though its field names match
            ' PegaSessaoRDPRequestBody. A body built for one operation cannot be reused for the
            ' other.
            inValue.Body = New Global.DralaLio.webservice2.PegaSessaoRDP2RequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            inValue.Body.ComputerName = ComputerName
            Dim retVal As Global.DralaLio.webservice2.PegaSessaoRDP2Response = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PegaSessaoRDP2(inValue)
            ' The result has the same DadosSessao type as PegaSessaoRDP's, so code that handles
            ' one result can take this one unchanged, including a Nothing value.
            Return retVal.Body.PegaSessaoRDP2Result
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaSessaoRDP2Async(ByVal request As Global.DralaLio.webservice2.PegaSessaoRDP2Request) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PegaSessaoRDP2Response) Implements Global.DralaLio.webservice2.dralalio1Soap.PegaSessaoRDP2Async
            Return MyBase.Channel.PegaSessaoRDP2Async(request)
        End Function
        
        ''' <summary>
        ''' Follows PegaSessaoRDPAsync step for step. Only the request, body and response types
        ''' differ, and those types are what choose the server operation.
        ''' </summary>
        Public Function PegaSessaoRDP2Async(ByVal CodigoCliente As Integer, ByVal ComputerName As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.PegaSessaoRDP2Response)
            Dim inValue As Global.DralaLio.webservice2.PegaSessaoRDP2Request = New Global.DralaLio.webservice2.PegaSessaoRDP2Request()
            inValue.Body = New Global.DralaLio.webservice2.PegaSessaoRDP2RequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            inValue.Body.ComputerName = ComputerName
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).PegaSessaoRDP2Async(inValue)
        End Function
        
        ''' <summary>
        ''' Renamed implementation for AtualizaDadosAcesso. The String overload below reaches it
        ''' through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_AtualizaDadosAcesso(ByVal request As Global.DralaLio.webservice2.AtualizaDadosAcessoRequest) As Global.DralaLio.webservice2.AtualizaDadosAcessoResponse Implements Global.DralaLio.webservice2.dralalio1Soap.AtualizaDadosAcesso
            Return MyBase.Channel.AtualizaDadosAcesso(request)
        End Function
        
        ''' <summary>
        ''' chave is copied into the body as given. Any formatting or encoding the service expects
        ''' must be done before this call.
        ''' </summary>
        Public Function AtualizaDadosAcesso(ByVal chave As String) As String
            Dim inValue As Global.DralaLio.webservice2.AtualizaDadosAcessoRequest = New Global.DralaLio.webservice2.AtualizaDadosAcessoRequest()
            inValue.Body = New Global.DralaLio.webservice2.AtualizaDadosAcessoRequestBody()
            ' chave is the only field in this body, so everything the operation needs from the
            ' caller must fit inside this one string.
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.webservice2.AtualizaDadosAcessoResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).AtualizaDadosAcesso(inValue)
            ' The String result is returned without being looked at. Nothing, an empty string and
            ' any status text all pass through the same way.
            Return retVal.Body.AtualizaDadosAcessoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_AtualizaDadosAcessoAsync(ByVal request As Global.DralaLio.webservice2.AtualizaDadosAcessoRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.AtualizaDadosAcessoResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.AtualizaDadosAcessoAsync
            Return MyBase.Channel.AtualizaDadosAcessoAsync(request)
        End Function
        
        ''' <summary>
        ''' The caller gets a task of AtualizaDadosAcessoResponse and reads
        ''' Body.AtualizaDadosAcessoResult after awaiting it.
        ''' </summary>
        Public Function AtualizaDadosAcessoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.AtualizaDadosAcessoResponse)
            Dim inValue As Global.DralaLio.webservice2.AtualizaDadosAcessoRequest = New Global.DralaLio.webservice2.AtualizaDadosAcessoRequest()
            inValue.Body = New Global.DralaLio.webservice2.AtualizaDadosAcessoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).AtualizaDadosAcessoAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_AtualizaDadosServidor(ByVal request As Global.DralaLio.webservice2.AtualizaDadosServidorRequest) As Global.DralaLio.webservice2.AtualizaDadosServidorResponse Implements Global.DralaLio.webservice2.dralalio1Soap.AtualizaDadosServidor
            Return MyBase.Channel.AtualizaDadosServidor(request)
        End Function
        
        ''' <summary>
        ''' Has the same shape as AtualizaDadosAcesso: one chave in and a String out. The two differ
        ''' only in their request and response types, and therefore in which contract operation
        ''' runs, so picking the wrong one gives no compile error.
        ''' </summary>
        Public Function AtualizaDadosServidor(ByVal chave As String) As String
            Dim inValue As Global.DralaLio.webservice2.AtualizaDadosServidorRequest = New Global.DralaLio.webservice2.AtualizaDadosServidorRequest()
            inValue.Body = New Global.DralaLio.webservice2.AtualizaDadosServidorRequestBody()
            ' chave is copied as given. Any formatting it needs is the caller's job, as it is for
            ' AtualizaDadosAcesso.
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.webservice2.AtualizaDadosServidorResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).AtualizaDadosServidor(inValue)
            Return retVal.Body.AtualizaDadosServidorResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_AtualizaDadosServidorAsync(ByVal request As Global.DralaLio.webservice2.AtualizaDadosServidorRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.AtualizaDadosServidorResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.AtualizaDadosServidorAsync
            Return MyBase.Channel.AtualizaDadosServidorAsync(request)
        End Function
        
        Public Function AtualizaDadosServidorAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.AtualizaDadosServidorResponse)
            Dim inValue As Global.DralaLio.webservice2.AtualizaDadosServidorRequest = New Global.DralaLio.webservice2.AtualizaDadosServidorRequest()
            inValue.Body = New Global.DralaLio.webservice2.AtualizaDadosServidorRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).AtualizaDadosServidorAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_IncluiAlerta(ByVal request As Global.DralaLio.webservice2.IncluiAlertaRequest) As Global.DralaLio.webservice2.IncluiAlertaResponse Implements Global.DralaLio.webservice2.dralalio1Soap.IncluiAlerta
            Return MyBase.Channel.IncluiAlerta(request)
        End Function
        
        ''' <summary>
        ''' Unlike the other chave calls, this returns a resultAlerta object instead of a string or
        ''' Boolean, so callers must check the object's fields rather than a single value.
        ''' </summary>
        Public Function IncluiAlerta(ByVal chave As String) As Global.DralaLio.webservice2.resultAlerta
            ' The body holds only chave, like the other chave operations. What differs is the
            ' return type, resultAlerta.
            Dim inValue As Global.DralaLio.webservice2.IncluiAlertaRequest = New Global.DralaLio.webservice2.IncluiAlertaRequest()
            inValue.Body = New Global.DralaLio.webservice2.IncluiAlertaRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.webservice2.IncluiAlertaResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).IncluiAlerta(inValue)
            ' The resultAlerta reference is passed back unchanged. Nothing is not turned into an
            ' empty object, so callers check for Nothing before reading its fields.
            Return retVal.Body.IncluiAlertaResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_IncluiAlertaAsync(ByVal request As Global.DralaLio.webservice2.IncluiAlertaRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.IncluiAlertaResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.IncluiAlertaAsync
            Return MyBase.Channel.IncluiAlertaAsync(request)
        End Function
        
        ''' <summary>
        ''' The awaited IncluiAlertaResponse carries the resultAlerta at Body.IncluiAlertaResult.
        ''' </summary>
        Public Function IncluiAlertaAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.IncluiAlertaResponse)
            Dim inValue As Global.DralaLio.webservice2.IncluiAlertaRequest = New Global.DralaLio.webservice2.IncluiAlertaRequest()
            inValue.Body = New Global.DralaLio.webservice2.IncluiAlertaRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).IncluiAlertaAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_AtualizaRecursosServidor(ByVal request As Global.DralaLio.webservice2.AtualizaRecursosServidorRequest) As Global.DralaLio.webservice2.AtualizaRecursosServidorResponse Implements Global.DralaLio.webservice2.dralalio1Soap.AtualizaRecursosServidor
            Return MyBase.Channel.AtualizaRecursosServidor(request)
        End Function
        
        ''' <summary>
        ''' The third chave-to-String operation, after AtualizaDadosAcesso and
        ''' AtualizaDadosServidor. The body and result handling are the same, and only the operation
        ''' types differ.
        ''' </summary>
        Public Function AtualizaRecursosServidor(ByVal chave As String) As String
            Dim inValue As Global.DralaLio.webservice2.AtualizaRecursosServidorRequest = New Global.DralaLio.webservice2.AtualizaRecursosServidorRequest()
            inValue.Body = New Global.DralaLio.webservice2.AtualizaRecursosServidorRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.webservice2.AtualizaRecursosServidorResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).AtualizaRecursosServidor(inValue)
            ' The String result is returned as is, with no parsing or check.
            Return retVal.Body.AtualizaRecursosServidorResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_AtualizaRecursosServidorAsync(ByVal request As Global.DralaLio.webservice2.AtualizaRecursosServidorRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.AtualizaRecursosServidorResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.AtualizaRecursosServidorAsync
            Return MyBase.Channel.AtualizaRecursosServidorAsync(request)
        End Function
        
        Public Function AtualizaRecursosServidorAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.AtualizaRecursosServidorResponse)
            Dim inValue As Global.DralaLio.webservice2.AtualizaRecursosServidorRequest = New Global.DralaLio.webservice2.AtualizaRecursosServidorRequest()
            inValue.Body = New Global.DralaLio.webservice2.AtualizaRecursosServidorRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).AtualizaRecursosServidorAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_AtualizaGesEmExecucao(ByVal request As Global.DralaLio.webservice2.AtualizaGesEmExecucaoRequest) As Global.DralaLio.webservice2.AtualizaGesEmExecucaoResponse Implements Global.DralaLio.webservice2.dralalio1Soap.AtualizaGesEmExecucao
            Return MyBase.Channel.AtualizaGesEmExecucao(request)
        End Function
        
        ''' <summary>
        ''' A False result comes from the service's reply. Failures to reach the service throw
        ''' instead, so they never show up as False.
        ''' </summary>
        Public Function AtualizaGesEmExecucao(ByVal chave As String) As Boolean
            ' Follows the same chave-only body pattern, but the result field is a Boolean, so the
            ' caller gets True or False and never Nothing.
            Dim inValue As Global.DralaLio.webservice2.AtualizaGesEmExecucaoRequest = New Global.DralaLio.webservice2.AtualizaGesEmExecucaoRequest()
            inValue.Body = New Global.DralaLio.webservice2.AtualizaGesEmExecucaoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.webservice2.AtualizaGesEmExecucaoResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).AtualizaGesEmExecucao(inValue)
            ' The Boolean is copied straight out of the body. A missing Body throws
            ' NullReferenceException here rather than producing False.
            Return retVal.Body.AtualizaGesEmExecucaoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_AtualizaGesEmExecucaoAsync(ByVal request As Global.DralaLio.webservice2.AtualizaGesEmExecucaoRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.AtualizaGesEmExecucaoResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.AtualizaGesEmExecucaoAsync
            Return MyBase.Channel.AtualizaGesEmExecucaoAsync(request)
        End Function
        
        ''' <summary>
        ''' The awaited response's Body.AtualizaGesEmExecucaoResult holds the Boolean that the
        ''' synchronous form returns directly.
        ''' </summary>
        Public Function AtualizaGesEmExecucaoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.AtualizaGesEmExecucaoResponse)
            Dim inValue As Global.DralaLio.webservice2.AtualizaGesEmExecucaoRequest = New Global.DralaLio.webservice2.AtualizaGesEmExecucaoRequest()
            inValue.Body = New Global.DralaLio.webservice2.AtualizaGesEmExecucaoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).AtualizaGesEmExecucaoAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_AtualizaVersoesGe(ByVal request As Global.DralaLio.webservice2.AtualizaVersoesGeRequest) As Global.DralaLio.webservice2.AtualizaVersoesGeResponse Implements Global.DralaLio.webservice2.dralalio1Soap.AtualizaVersoesGe
            Return MyBase.Channel.AtualizaVersoesGe(request)
        End Function
        
        ''' <summary>
        ''' Same Boolean contract as AtualizaGesEmExecucao: False comes from the service, while
        ''' transport errors throw.
        ''' </summary>
        Public Function AtualizaVersoesGe(ByVal chave As String) As Boolean
            Dim inValue As Global.DralaLio.webservice2.AtualizaVersoesGeRequest = New Global.DralaLio.webservice2.AtualizaVersoesGeRequest()
            inValue.Body = New Global.DralaLio.webservice2.AtualizaVersoesGeRequestBody()
            ' chave alone is sent. Nothing in this body identifies versions separately, so any
            ' version data must travel inside chave.
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.webservice2.AtualizaVersoesGeResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).AtualizaVersoesGe(inValue)
            Return retVal.Body.AtualizaVersoesGeResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_AtualizaVersoesGeAsync(ByVal request As Global.DralaLio.webservice2.AtualizaVersoesGeRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.AtualizaVersoesGeResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.AtualizaVersoesGeAsync
            Return MyBase.Channel.AtualizaVersoesGeAsync(request)
        End Function
        
        Public Function AtualizaVersoesGeAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.AtualizaVersoesGeResponse)
            Dim inValue As Global.DralaLio.webservice2.AtualizaVersoesGeRequest = New Global.DralaLio.webservice2.AtualizaVersoesGeRequest()
            inValue.Body = New Global.DralaLio.webservice2.AtualizaVersoesGeRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).AtualizaVersoesGeAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_ConfiguraParadaParaManutencao(ByVal request As Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoRequest) As Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoResponse Implements Global.DralaLio.webservice2.dralalio1Soap.ConfiguraParadaParaManutencao
            Return MyBase.Channel.ConfiguraParadaParaManutencao(request)
        End Function
        
        ''' <summary>
        ''' The chave string is the only input. Any stop schedule it carries must already be encoded
        ''' in it by the caller.
        ''' </summary>
        Public Function ConfiguraParadaParaManutencao(ByVal chave As String) As Boolean
            ' Same construction as the other chave calls. The request type
            ' ConfiguraParadaParaManutencaoRequest is what routes the call to this operation.
            Dim inValue As Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoRequest = New Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoRequest()
            inValue.Body = New Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).ConfiguraParadaParaManutencao(inValue)
            ' The Boolean result is passed back unchanged. True and False come only from the
            ' service's reply.
            Return retVal.Body.ConfiguraParadaParaManutencaoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_ConfiguraParadaParaManutencaoAsync(ByVal request As Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.ConfiguraParadaParaManutencaoAsync
            Return MyBase.Channel.ConfiguraParadaParaManutencaoAsync(request)
        End Function
        
        Public Function ConfiguraParadaParaManutencaoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoResponse)
            Dim inValue As Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoRequest = New Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoRequest()
            inValue.Body = New Global.DralaLio.webservice2.ConfiguraParadaParaManutencaoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).ConfiguraParadaParaManutencaoAsync(inValue)
        End Function
        
        ''' <summary>
        ''' StatusSistema and DataParada are declared on the contract with plain parameters. There
        ''' is no request or response body to build here: the integer goes directly to the channel
        ''' and the result comes back as is.
        ''' </summary>
        Public Function [StatusSistema](ByVal CodigoCliente As Integer) As Global.DralaLio.webservice2.Status Implements Global.DralaLio.webservice2.dralalio1Soap.StatusSistema
            ' The brackets are VB identifier escaping. The name is the ordinary StatusSistema, and
            ' callers write it without brackets.
            Return MyBase.Channel.[StatusSistema](CodigoCliente)
        End Function
        
        ''' <summary>
        ''' This is the only async pair in the class whose task yields the final value directly,
        ''' because the contract for it carries no response wrapper.
        ''' </summary>
        Public Function [StatusSistemaAsync](ByVal CodigoCliente As Integer) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.Status) Implements Global.DralaLio.webservice2.dralalio1Soap.StatusSistemaAsync
            ' With no wrapper, the interface member and the callable member are one and the same.
            ' There is no second overload to keep in step, and the Status value arrives directly
            ' on await.
            Return MyBase.Channel.[StatusSistemaAsync](CodigoCliente)
        End Function
        
        ''' <summary>
        ''' Date is a value type, so this result is never Nothing. Whatever the service sends when
        ''' no stop is planned reaches the caller as an ordinary Date value.
        ''' </summary>
        Public Function [DataParada](ByVal CodigoCliente As Integer) As Date Implements Global.DralaLio.webservice2.dralalio1Soap.DataParada
            ' CodigoCliente goes to the channel as a plain argument, with no request body. The
            ' Date comes back with no unwrapping step at all.
            Return MyBase.Channel.[DataParada](CodigoCliente)
        End Function
        
        ''' <summary>
        ''' The task's result is the Date itself, with no response wrapper to unpack.
        ''' </summary>
        Public Function [DataParadaAsync](ByVal CodigoCliente As Integer) As System.Threading.Tasks.Task(Of Date) Implements Global.DralaLio.webservice2.dralalio1Soap.DataParadaAsync
            Return MyBase.Channel.[DataParadaAsync](CodigoCliente)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_SistemaCliente(ByVal request As Global.DralaLio.webservice2.SistemaClienteRequest) As Global.DralaLio.webservice2.SistemaClienteResponse Implements Global.DralaLio.webservice2.dralalio1Soap.SistemaCliente
            Return MyBase.Channel.SistemaCliente(request)
        End Function
        
        ''' <summary>
        ''' The clsSistemaCliente reference is returned unchanged and may be Nothing if the response
        ''' carries no value.
        ''' </summary>
        Public Function SistemaCliente(ByVal CodigoCliente As Integer) As Global.DralaLio.webservice2.clsSistemaCliente
            ' Takes the same CodigoCliente Integer as StatusSistema and DataParada, but this
            ' operation uses a request body, so the code is first copied into
            ' SistemaClienteRequestBody.
            Dim inValue As Global.DralaLio.webservice2.SistemaClienteRequest = New Global.DralaLio.webservice2.SistemaClienteRequest()
            inValue.Body = New Global.DralaLio.webservice2.SistemaClienteRequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            Dim retVal As Global.DralaLio.webservice2.SistemaClienteResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).SistemaCliente(inValue)
            Return retVal.Body.SistemaClienteResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_SistemaClienteAsync(ByVal request As Global.DralaLio.webservice2.SistemaClienteRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.SistemaClienteResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.SistemaClienteAsync
            Return MyBase.Channel.SistemaClienteAsync(request)
        End Function
        
        ''' <summary>
        ''' The awaited SistemaClienteResponse holds the clsSistemaCliente at
        ''' Body.SistemaClienteResult. It may be Nothing, as the synchronous summary notes.
        ''' </summary>
        Public Function SistemaClienteAsync(ByVal CodigoCliente As Integer) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.SistemaClienteResponse)
            Dim inValue As Global.DralaLio.webservice2.SistemaClienteRequest = New Global.DralaLio.webservice2.SistemaClienteRequest()
            inValue.Body = New Global.DralaLio.webservice2.SistemaClienteRequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).SistemaClienteAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_RegistraLoginLogout(ByVal request As Global.DralaLio.webservice2.RegistraLoginLogoutRequest) As Global.DralaLio.webservice2.RegistraLoginLogoutResponse Implements Global.DralaLio.webservice2.dralalio1Soap.RegistraLoginLogout
            Return MyBase.Channel.RegistraLoginLogout(request)
        End Function
        
        ''' <summary>
        ''' A single operation covers both login and logout. Which one is meant must be carried
        ''' inside chave, because there is no separate parameter.
        ''' </summary>
        Public Function RegistraLoginLogout(ByVal chave As String) As Boolean
            ' Built like every other chave call. The request type is what selects the login and
            ' logout operation.
            Dim inValue As Global.DralaLio.webservice2.RegistraLoginLogoutRequest = New Global.DralaLio.webservice2.RegistraLoginLogoutRequest()
            inValue.Body = New Global.DralaLio.webservice2.RegistraLoginLogoutRequestBody()
            inValue.Body.chave = chave
            Dim retVal As Global.DralaLio.webservice2.RegistraLoginLogoutResponse = CType(Me,Global.DralaLio.webservice2.dralalio1Soap).RegistraLoginLogout(inValue)
            ' The Boolean is returned unchanged. A False here is a reply from the service, while
            ' failures to reach it throw before this line.
            Return retVal.Body.RegistraLoginLogoutResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice2_dralalio1Soap_RegistraLoginLogoutAsync(ByVal request As Global.DralaLio.webservice2.RegistraLoginLogoutRequest) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.RegistraLoginLogoutResponse) Implements Global.DralaLio.webservice2.dralalio1Soap.RegistraLoginLogoutAsync
            Return MyBase.Channel.RegistraLoginLogoutAsync(request)
        End Function
        
        Public Function RegistraLoginLogoutAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of Global.DralaLio.webservice2.RegistraLoginLogoutResponse)
            Dim inValue As Global.DralaLio.webservice2.RegistraLoginLogoutRequest = New Global.DralaLio.webservice2.RegistraLoginLogoutRequest()
            inValue.Body = New Global.DralaLio.webservice2.RegistraLoginLogoutRequestBody()
            inValue.Body.chave = chave
            ' Last of the async wrappers. Like the others, it hands back the channel's task
            ' through the interface, without awaiting it and without catching errors.
            Return CType(Me,Global.DralaLio.webservice2.dralalio1Soap).RegistraLoginLogoutAsync(inValue)
        End Function
    End Class
End Namespace
