' Wraps the dralalio1Soap service contract in a ClientBase proxy, so callers can invoke each
' remote operation with plain arguments instead of building SOAP messages. Fifteen of the
' seventeen operations have four entry points. Two of them take a request message and pass it
' straight to MyBase.Channel, one synchronous and one asynchronous. The other two are convenience
' overloads that build that request, copy the arguments into its Body and send it through the
' interface. Data flows from the arguments into a Body, across the channel, and back out of the
' response Body. Every call on one instance shares the single channel that ClientBase keeps for
' it.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace webservice
    
    ''' <summary>
    ''' WCF proxy for the dralalio1Soap contract. Every call goes through MyBase.Channel, so a
    ''' transport error or SOAP fault leaves the channel Faulted; after that, calls on this instance
    ''' fail, and it must be aborted and replaced rather than reused. Most operations use request
    ''' and response wrappers with a Body. StatusSistema and DataParada pass plain values instead,
    ''' so their shapes must not be mixed when editing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class dralalio1SoapClient
        Inherits System.ServiceModel.ClientBase(Of dralalio1Soap)
        Implements dralalio1Soap
        
        ''' <summary>
        ''' Reads binding and address from the application configuration. ClientBase expects exactly
        ''' one client endpoint configured for dralalio1Soap, and construction fails if there are
        ''' none or several.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the configured client endpoint whose name equals endpointConfigurationName, so
        ''' several endpoints for this contract can coexist in configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding and behaviors of the named configuration entry but sends calls to
        ''' remoteAddress instead. This lets one configuration entry target different servers chosen
        ''' at run time; the string is parsed as a URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the caller supplies a ready EndpointAddress, which can
        ''' also carry identity or address headers along with the URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Ignores configuration entirely: the binding and the address come only from the caller,
        ''' so timeouts, message sizes and security all follow the Binding object passed in.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Message-level entry point, hidden from default IntelliSense listings; the convenience
        ''' overloads below reach it through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaVersaoExecutavel(ByVal request As PegaVersaoExecutavelRequest) As PegaVersaoExecutavelResponse Implements dralalio1Soap.PegaVersaoExecutavel
            ' ClientBase creates and opens the channel on first use, so the first remote call of
            ' an instance also pays for connection setup. Timeouts, faults and communication
            ' errors propagate unchanged to the caller.
            Return MyBase.Channel.PegaVersaoExecutavel(request)
        End Function
        
        ''' <summary>
        ''' The operation takes no arguments, so the request Body is sent empty, and only the string
        ''' result is handed back, with the envelope discarded.
        ''' </summary>
        Public Function PegaVersaoExecutavel() As String
            Dim inValue As PegaVersaoExecutavelRequest = New PegaVersaoExecutavelRequest()
            inValue.Body = New PegaVersaoExecutavelRequestBody()
            ' Dispatching through the interface lands in the Implements method above rather than
            ' touching Channel directly, so anything added to that method affects both the
            ' message-level and the convenience path.
            Dim retVal As PegaVersaoExecutavelResponse = CType(Me,dralalio1Soap).PegaVersaoExecutavel(inValue)
            ' Reading Body here assumes the reply carried one; if the deserialized response had no
            ' Body, this line would throw NullReferenceException instead of returning Nothing.
            Return retVal.Body.PegaVersaoExecutavelResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaVersaoExecutavelAsync(ByVal request As PegaVersaoExecutavelRequest) As System.Threading.Tasks.Task(Of PegaVersaoExecutavelResponse) Implements dralalio1Soap.PegaVersaoExecutavelAsync
            Return MyBase.Channel.PegaVersaoExecutavelAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous overload, this returns a Task of the whole response message. A
        ''' caller that awaits it must read Body.PegaVersaoExecutavelResult itself.
        ''' </summary>
        Public Function PegaVersaoExecutavelAsync() As System.Threading.Tasks.Task(Of PegaVersaoExecutavelResponse)
            Dim inValue As PegaVersaoExecutavelRequest = New PegaVersaoExecutavelRequest()
            inValue.Body = New PegaVersaoExecutavelRequestBody()
            Return CType(Me,dralalio1Soap).PegaVersaoExecutavelAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Renamed so it does not collide with the public PrecisaAtualizar(String). The only way to
        ''' reach it by its contract name is through the dralalio1Soap interface, which is why the
        ''' wrappers cast Me.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_PrecisaAtualizar(ByVal request As PrecisaAtualizarRequest) As PrecisaAtualizarResponse Implements dralalio1Soap.PrecisaAtualizar
            ' Passes the caller's request through untouched. VersaoCliente inside its Body is
            ' whatever the caller set, including Nothing, because nothing is checked here.
            Return MyBase.Channel.PrecisaAtualizar(request)
        End Function
        
        ''' <summary>
        ''' Copies the client's version string into the request and returns the service's string
        ''' answer exactly as received. No decision about updating is made locally; the caller must
        ''' interpret the returned text.
        ''' </summary>
        Public Function PrecisaAtualizar(ByVal VersaoCliente As String) As String
            Dim inValue As PrecisaAtualizarRequest = New PrecisaAtualizarRequest()
            inValue.Body = New PrecisaAtualizarRequestBody()
            inValue.Body.VersaoCliente = VersaoCliente
            Dim retVal As PrecisaAtualizarResponse = CType(Me,dralalio1Soap).PrecisaAtualizar(inValue)
            Return retVal.Body.PrecisaAtualizarResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_PrecisaAtualizarAsync(ByVal request As PrecisaAtualizarRequest) As System.Threading.Tasks.Task(Of PrecisaAtualizarResponse) Implements dralalio1Soap.PrecisaAtualizarAsync
            Return MyBase.Channel.PrecisaAtualizarAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same request as the synchronous PrecisaAtualizar, but the awaited result is
        ''' the full PrecisaAtualizarResponse, not the string inside it.
        ''' </summary>
        Public Function PrecisaAtualizarAsync(ByVal VersaoCliente As String) As System.Threading.Tasks.Task(Of PrecisaAtualizarResponse)
            Dim inValue As PrecisaAtualizarRequest = New PrecisaAtualizarRequest()
            inValue.Body = New PrecisaAtualizarRequestBody()
            inValue.Body.VersaoCliente = VersaoCliente
            Return CType(Me,dralalio1Soap).PrecisaAtualizarAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaNomeAtalho(ByVal request As PegaNomeAtalhoRequest) As PegaNomeAtalhoResponse Implements dralalio1Soap.PegaNomeAtalho
            ' Keeps the contract name because its request-message parameter already makes it
            ' distinct from the two-string overload below.
            Return MyBase.Channel.PegaNomeAtalho(request)
        End Function
        
        ''' <summary>
        ''' Both parameters are String, so swapping Cnpj and NomeComputador at a call site still
        ''' compiles but sends each value in the other's field. Keep argument order in mind when
        ''' editing callers.
        ''' </summary>
        Public Function PegaNomeAtalho(ByVal Cnpj As String, ByVal NomeComputador As String) As String
            Dim inValue As PegaNomeAtalhoRequest = New PegaNomeAtalhoRequest()
            inValue.Body = New PegaNomeAtalhoRequestBody()
            inValue.Body.Cnpj = Cnpj
            ' The fields are filled independently; a Nothing in either one is sent as is, with no
            ' local validation.
            inValue.Body.NomeComputador = NomeComputador
            Dim retVal As PegaNomeAtalhoResponse = CType(Me,dralalio1Soap).PegaNomeAtalho(inValue)
            Return retVal.Body.PegaNomeAtalhoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaNomeAtalhoAsync(ByVal request As PegaNomeAtalhoRequest) As System.Threading.Tasks.Task(Of PegaNomeAtalhoResponse) Implements dralalio1Soap.PegaNomeAtalhoAsync
            ' Returns the channel's Task directly; the remote call is not awaited or wrapped here,
            ' so the caller owns waiting for it and observing its errors.
            Return MyBase.Channel.PegaNomeAtalhoAsync(request)
        End Function
        
        ''' <summary>
        ''' Same body construction as the synchronous PegaNomeAtalho; the Task yields the response
        ''' message, so the shortcut name is at Body.PegaNomeAtalhoResult.
        ''' </summary>
        Public Function PegaNomeAtalhoAsync(ByVal Cnpj As String, ByVal NomeComputador As String) As System.Threading.Tasks.Task(Of PegaNomeAtalhoResponse)
            Dim inValue As PegaNomeAtalhoRequest = New PegaNomeAtalhoRequest()
            inValue.Body = New PegaNomeAtalhoRequestBody()
            inValue.Body.Cnpj = Cnpj
            inValue.Body.NomeComputador = NomeComputador
            Return CType(Me,dralalio1Soap).PegaNomeAtalhoAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_PegaCodigoCliente(ByVal request As PegaCodigoClienteRequest) As PegaCodigoClienteResponse Implements dralalio1Soap.PegaCodigoCliente
            ' Forwards the request message unchanged to the channel; the convenience overloads
            ' reach this method only through the interface cast.
            Return MyBase.Channel.PegaCodigoCliente(request)
        End Function
        
        ''' <summary>
        ''' Maps one Cnpj string to an Integer result. Because the return type is a value type, the
        ''' caller always gets a number back whenever the call itself succeeds.
        ''' </summary>
        Public Function PegaCodigoCliente(ByVal Cnpj As String) As Integer
            Dim inValue As PegaCodigoClienteRequest = New PegaCodigoClienteRequest()
            inValue.Body = New PegaCodigoClienteRequestBody()
            inValue.Body.Cnpj = Cnpj
            Dim retVal As PegaCodigoClienteResponse = CType(Me,dralalio1Soap).PegaCodigoCliente(inValue)
            Return retVal.Body.PegaCodigoClienteResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_PegaCodigoClienteAsync(ByVal request As PegaCodigoClienteRequest) As System.Threading.Tasks.Task(Of PegaCodigoClienteResponse) Implements dralalio1Soap.PegaCodigoClienteAsync
            Return MyBase.Channel.PegaCodigoClienteAsync(request)
        End Function
        
        ''' <summary>
        ''' Sends the same single-field request as PegaCodigoCliente, but leaves extracting the
        ''' Integer from Body.PegaCodigoClienteResult to whoever awaits the Task.
        ''' </summary>
        Public Function PegaCodigoClienteAsync(ByVal Cnpj As String) As System.Threading.Tasks.Task(Of PegaCodigoClienteResponse)
            Dim inValue As PegaCodigoClienteRequest = New PegaCodigoClienteRequest()
            inValue.Body = New PegaCodigoClienteRequestBody()
            inValue.Body.Cnpj = Cnpj
            Return CType(Me,dralalio1Soap).PegaCodigoClienteAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaSessaoRDP(ByVal request As PegaSessaoRDPRequest) As PegaSessaoRDPResponse Implements dralalio1Soap.PegaSessaoRDP
            ' Message-level form: the caller builds PegaSessaoRDPRequest with its Body and
            ' receives the whole response envelope.
            Return MyBase.Channel.PegaSessaoRDP(request)
        End Function
        
        ''' <summary>
        ''' Combines an Integer client code, as returned by PegaCodigoCliente, with a computer name.
        ''' It returns the DadosSessao object as deserialized, with no copy or check here.
        ''' </summary>
        Public Function PegaSessaoRDP(ByVal CodigoCliente As Integer, ByVal ComputerName As String) As DadosSessao
            Dim inValue As PegaSessaoRDPRequest = New PegaSessaoRDPRequest()
            inValue.Body = New PegaSessaoRDPRequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            inValue.Body.ComputerName = ComputerName
            Dim retVal As PegaSessaoRDPResponse = CType(Me,dralalio1Soap).PegaSessaoRDP(inValue)
            Return retVal.Body.PegaSessaoRDPResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaSessaoRDPAsync(ByVal request As PegaSessaoRDPRequest) As System.Threading.Tasks.Task(Of PegaSessaoRDPResponse) Implements dralalio1Soap.PegaSessaoRDPAsync
            Return MyBase.Channel.PegaSessaoRDPAsync(request)
        End Function
        
        ''' <summary>
        ''' Fills CodigoCliente and ComputerName exactly as the synchronous overload does; the Task
        ''' resolves to the response message, whose Body holds the DadosSessao.
        ''' </summary>
        Public Function PegaSessaoRDPAsync(ByVal CodigoCliente As Integer, ByVal ComputerName As String) As System.Threading.Tasks.Task(Of PegaSessaoRDPResponse)
            Dim inValue As PegaSessaoRDPRequest = New PegaSessaoRDPRequest()
            inValue.Body = New PegaSessaoRDPRequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            inValue.Body.ComputerName = ComputerName
            Return CType(Me,dralalio1Soap).PegaSessaoRDPAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaSessaoRDP2(ByVal request As PegaSessaoRDP2Request) As PegaSessaoRDP2Response Implements dralalio1Soap.PegaSessaoRDP2
            ' Separate contract operation from PegaSessaoRDP even though its request carries the
            ' same two fields.
            Return MyBase.Channel.PegaSessaoRDP2(request)
        End Function
        
        ''' <summary>
        ''' Has the same parameters and return type as PegaSessaoRDP. Locally the only difference is
        ''' which remote operation is invoked, so switching between them changes server behavior,
        ''' not client handling.
        ''' </summary>
        Public Function PegaSessaoRDP2(ByVal CodigoCliente As Integer, ByVal ComputerName As String) As DadosSessao
            Dim inValue As PegaSessaoRDP2Request = New PegaSessaoRDP2Request()
            inValue.Body = New PegaSessaoRDP2RequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            inValue.Body.ComputerName = ComputerName
            Dim retVal As PegaSessaoRDP2Response = CType(Me,dralalio1Soap).PegaSessaoRDP2(inValue)
            Return retVal.Body.PegaSessaoRDP2Result
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PegaSessaoRDP2Async(ByVal request As PegaSessaoRDP2Request) As System.Threading.Tasks.Task(Of PegaSessaoRDP2Response) Implements dralalio1Soap.PegaSessaoRDP2Async
            Return MyBase.Channel.PegaSessaoRDP2Async(request)
        End Function
        
        ''' <summary>
        ''' Mirrors PegaSessaoRDPAsync but targets the PegaSessaoRDP2 operation; the DadosSessao
        ''' sits at Body.PegaSessaoRDP2Result of the awaited response.
        ''' </summary>
        Public Function PegaSessaoRDP2Async(ByVal CodigoCliente As Integer, ByVal ComputerName As String) As System.Threading.Tasks.Task(Of PegaSessaoRDP2Response)
            Dim inValue As PegaSessaoRDP2Request = New PegaSessaoRDP2Request()
            inValue.Body = New PegaSessaoRDP2RequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            inValue.Body.ComputerName = ComputerName
            Return CType(Me,dralalio1Soap).PegaSessaoRDP2Async(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_AtualizaDadosAcesso(ByVal request As AtualizaDadosAcessoRequest) As AtualizaDadosAcessoResponse Implements dralalio1Soap.AtualizaDadosAcesso
            ' Message-level implementation; the convenience overload of the same contract name
            ' sends through the interface to arrive here.
            Return MyBase.Channel.AtualizaDadosAcesso(request)
        End Function
        
        ''' <summary>
        ''' Several operations from here on take a single chave string. It is copied verbatim into
        ''' the Body, and any format or encoding the service expects must be produced by the caller
        ''' before this point.
        ''' </summary>
        Public Function AtualizaDadosAcesso(ByVal chave As String) As String
            Dim inValue As AtualizaDadosAcessoRequest = New AtualizaDadosAcessoRequest()
            inValue.Body = New AtualizaDadosAcessoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As AtualizaDadosAcessoResponse = CType(Me,dralalio1Soap).AtualizaDadosAcesso(inValue)
            ' Returns the service's string reply unchanged; whether it signals success is decided
            ' by the caller, not here.
            Return retVal.Body.AtualizaDadosAcessoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_AtualizaDadosAcessoAsync(ByVal request As AtualizaDadosAcessoRequest) As System.Threading.Tasks.Task(Of AtualizaDadosAcessoResponse) Implements dralalio1Soap.AtualizaDadosAcessoAsync
            Return MyBase.Channel.AtualizaDadosAcessoAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same one-field request; the awaited response's Body.AtualizaDadosAcessoResult
        ''' holds the string the synchronous overload would return.
        ''' </summary>
        Public Function AtualizaDadosAcessoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of AtualizaDadosAcessoResponse)
            Dim inValue As AtualizaDadosAcessoRequest = New AtualizaDadosAcessoRequest()
            inValue.Body = New AtualizaDadosAcessoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,dralalio1Soap).AtualizaDadosAcessoAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_AtualizaDadosServidor(ByVal request As AtualizaDadosServidorRequest) As AtualizaDadosServidorResponse Implements dralalio1Soap.AtualizaDadosServidor
            Return MyBase.Channel.AtualizaDadosServidor(request)
        End Function
        
        ''' <summary>
        ''' Same shape as AtualizaDadosAcesso, a chave string in and a string out, but invokes the
        ''' AtualizaDadosServidor operation.
        ''' </summary>
        Public Function AtualizaDadosServidor(ByVal chave As String) As String
            Dim inValue As AtualizaDadosServidorRequest = New AtualizaDadosServidorRequest()
            inValue.Body = New AtualizaDadosServidorRequestBody()
            inValue.Body.chave = chave
            Dim retVal As AtualizaDadosServidorResponse = CType(Me,dralalio1Soap).AtualizaDadosServidor(inValue)
            Return retVal.Body.AtualizaDadosServidorResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_AtualizaDadosServidorAsync(ByVal request As AtualizaDadosServidorRequest) As System.Threading.Tasks.Task(Of AtualizaDadosServidorResponse) Implements dralalio1Soap.AtualizaDadosServidorAsync
            Return MyBase.Channel.AtualizaDadosServidorAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same one-field request as the synchronous overload; the string reply is at
        ''' Body.AtualizaDadosServidorResult once the Task completes.
        ''' </summary>
        Public Function AtualizaDadosServidorAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of AtualizaDadosServidorResponse)
            Dim inValue As AtualizaDadosServidorRequest = New AtualizaDadosServidorRequest()
            inValue.Body = New AtualizaDadosServidorRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,dralalio1Soap).AtualizaDadosServidorAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_IncluiAlerta(ByVal request As IncluiAlertaRequest) As IncluiAlertaResponse Implements dralalio1Soap.IncluiAlerta
            Return MyBase.Channel.IncluiAlerta(request)
        End Function
        
        ''' <summary>
        ''' The result is a resultAlerta object rather than a string or Boolean, returned exactly as
        ''' the serializer produced it.
        ''' </summary>
        Public Function IncluiAlerta(ByVal chave As String) As resultAlerta
            Dim inValue As IncluiAlertaRequest = New IncluiAlertaRequest()
            inValue.Body = New IncluiAlertaRequestBody()
            inValue.Body.chave = chave
            Dim retVal As IncluiAlertaResponse = CType(Me,dralalio1Soap).IncluiAlerta(inValue)
            Return retVal.Body.IncluiAlertaResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_IncluiAlertaAsync(ByVal request As IncluiAlertaRequest) As System.Threading.Tasks.Task(Of IncluiAlertaResponse) Implements dralalio1Soap.IncluiAlertaAsync
            Return MyBase.Channel.IncluiAlertaAsync(request)
        End Function
        
        ''' <summary>
        ''' The Task yields IncluiAlertaResponse, so the resultAlerta is reached through
        ''' Body.IncluiAlertaResult after awaiting.
        ''' </summary>
        Public Function IncluiAlertaAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of IncluiAlertaResponse)
            Dim inValue As IncluiAlertaRequest = New IncluiAlertaRequest()
            inValue.Body = New IncluiAlertaRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,dralalio1Soap).IncluiAlertaAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_AtualizaRecursosServidor(ByVal request As AtualizaRecursosServidorRequest) As AtualizaRecursosServidorResponse Implements dralalio1Soap.AtualizaRecursosServidor
            Return MyBase.Channel.AtualizaRecursosServidor(request)
        End Function
        
        ''' <summary>
        ''' Same chave-in, string-out pattern as the other Atualiza operations, sent to
        ''' AtualizaRecursosServidor.
        ''' </summary>
        Public Function AtualizaRecursosServidor(ByVal chave As String) As String
            Dim inValue As AtualizaRecursosServidorRequest = New AtualizaRecursosServidorRequest()
            inValue.Body = New AtualizaRecursosServidorRequestBody()
            inValue.Body.chave = chave
            Dim retVal As AtualizaRecursosServidorResponse = CType(Me,dralalio1Soap).AtualizaRecursosServidor(inValue)
            Return retVal.Body.AtualizaRecursosServidorResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_AtualizaRecursosServidorAsync(ByVal request As AtualizaRecursosServidorRequest) As System.Threading.Tasks.Task(Of AtualizaRecursosServidorResponse) Implements dralalio1Soap.AtualizaRecursosServidorAsync
            Return MyBase.Channel.AtualizaRecursosServidorAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same single-field request; the awaited response carries the string at
        ''' Body.AtualizaRecursosServidorResult.
        ''' </summary>
        Public Function AtualizaRecursosServidorAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of AtualizaRecursosServidorResponse)
            Dim inValue As AtualizaRecursosServidorRequest = New AtualizaRecursosServidorRequest()
            inValue.Body = New AtualizaRecursosServidorRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,dralalio1Soap).AtualizaRecursosServidorAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_AtualizaGesEmExecucao(ByVal request As AtualizaGesEmExecucaoRequest) As AtualizaGesEmExecucaoResponse Implements dralalio1Soap.AtualizaGesEmExecucao
            Return MyBase.Channel.AtualizaGesEmExecucao(request)
        End Function
        
        ''' <summary>
        ''' Returns the Boolean from the reply directly. A False here is the service's answer, while
        ''' a transport failure surfaces as an exception instead, so callers must handle both.
        ''' </summary>
        Public Function AtualizaGesEmExecucao(ByVal chave As String) As Boolean
            Dim inValue As AtualizaGesEmExecucaoRequest = New AtualizaGesEmExecucaoRequest()
            inValue.Body = New AtualizaGesEmExecucaoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As AtualizaGesEmExecucaoResponse = CType(Me,dralalio1Soap).AtualizaGesEmExecucao(inValue)
            Return retVal.Body.AtualizaGesEmExecucaoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_AtualizaGesEmExecucaoAsync(ByVal request As AtualizaGesEmExecucaoRequest) As System.Threading.Tasks.Task(Of AtualizaGesEmExecucaoResponse) Implements dralalio1Soap.AtualizaGesEmExecucaoAsync
            Return MyBase.Channel.AtualizaGesEmExecucaoAsync(request)
        End Function
        
        ''' <summary>
        ''' The Task yields the response message, and the Boolean is read from
        ''' Body.AtualizaGesEmExecucaoResult after awaiting.
        ''' </summary>
        Public Function AtualizaGesEmExecucaoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of AtualizaGesEmExecucaoResponse)
            Dim inValue As AtualizaGesEmExecucaoRequest = New AtualizaGesEmExecucaoRequest()
            inValue.Body = New AtualizaGesEmExecucaoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,dralalio1Soap).AtualizaGesEmExecucaoAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_AtualizaVersoesGe(ByVal request As AtualizaVersoesGeRequest) As AtualizaVersoesGeResponse Implements dralalio1Soap.AtualizaVersoesGe
            Return MyBase.Channel.AtualizaVersoesGe(request)
        End Function
        
        ''' <summary>
        ''' Same chave-in, Boolean-out pattern as AtualizaGesEmExecucao, invoking AtualizaVersoesGe.
        ''' </summary>
        Public Function AtualizaVersoesGe(ByVal chave As String) As Boolean
            Dim inValue As AtualizaVersoesGeRequest = New AtualizaVersoesGeRequest()
            inValue.Body = New AtualizaVersoesGeRequestBody()
            inValue.Body.chave = chave
            Dim retVal As AtualizaVersoesGeResponse = CType(Me,dralalio1Soap).AtualizaVersoesGe(inValue)
            Return retVal.Body.AtualizaVersoesGeResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_AtualizaVersoesGeAsync(ByVal request As AtualizaVersoesGeRequest) As System.Threading.Tasks.Task(Of AtualizaVersoesGeResponse) Implements dralalio1Soap.AtualizaVersoesGeAsync
            Return MyBase.Channel.AtualizaVersoesGeAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same single-field request; after awaiting, the Boolean sits at
        ''' Body.AtualizaVersoesGeResult.
        ''' </summary>
        Public Function AtualizaVersoesGeAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of AtualizaVersoesGeResponse)
            Dim inValue As AtualizaVersoesGeRequest = New AtualizaVersoesGeRequest()
            inValue.Body = New AtualizaVersoesGeRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,dralalio1Soap).AtualizaVersoesGeAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_ConfiguraParadaParaManutencao(ByVal request As ConfiguraParadaParaManutencaoRequest) As ConfiguraParadaParaManutencaoResponse Implements dralalio1Soap.ConfiguraParadaParaManutencao
            Return MyBase.Channel.ConfiguraParadaParaManutencao(request)
        End Function
        
        ''' <summary>
        ''' Chave-in, Boolean-out like the two operations above, dispatched to
        ''' ConfiguraParadaParaManutencao through the interface.
        ''' </summary>
        Public Function ConfiguraParadaParaManutencao(ByVal chave As String) As Boolean
            Dim inValue As ConfiguraParadaParaManutencaoRequest = New ConfiguraParadaParaManutencaoRequest()
            inValue.Body = New ConfiguraParadaParaManutencaoRequestBody()
            inValue.Body.chave = chave
            Dim retVal As ConfiguraParadaParaManutencaoResponse = CType(Me,dralalio1Soap).ConfiguraParadaParaManutencao(inValue)
            Return retVal.Body.ConfiguraParadaParaManutencaoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_ConfiguraParadaParaManutencaoAsync(ByVal request As ConfiguraParadaParaManutencaoRequest) As System.Threading.Tasks.Task(Of ConfiguraParadaParaManutencaoResponse) Implements dralalio1Soap.ConfiguraParadaParaManutencaoAsync
            Return MyBase.Channel.ConfiguraParadaParaManutencaoAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same one-field request; the Boolean is at
        ''' Body.ConfiguraParadaParaManutencaoResult once the Task completes.
        ''' </summary>
        Public Function ConfiguraParadaParaManutencaoAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of ConfiguraParadaParaManutencaoResponse)
            Dim inValue As ConfiguraParadaParaManutencaoRequest = New ConfiguraParadaParaManutencaoRequest()
            inValue.Body = New ConfiguraParadaParaManutencaoRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,dralalio1Soap).ConfiguraParadaParaManutencaoAsync(inValue)
        End Function
        
        ''' <summary>
        ''' One method serves as both the contract implementation and the public call. There is no
        ''' request object to build, so the Integer goes to the channel as is and the Status comes
        ''' back unchanged.
        ''' </summary>
        Public Function StatusSistema(ByVal CodigoCliente As Integer) As Status Implements dralalio1Soap.StatusSistema
            Return MyBase.Channel.StatusSistema(CodigoCliente)
        End Function
        
        ''' <summary>
        ''' Returns the channel's Task of Status directly; no unwrapping is needed because no
        ''' response envelope exists for this operation.
        ''' </summary>
        Public Function StatusSistemaAsync(ByVal CodigoCliente As Integer) As System.Threading.Tasks.Task(Of Status) Implements dralalio1Soap.StatusSistemaAsync
            Return MyBase.Channel.StatusSistemaAsync(CodigoCliente)
        End Function
        
        ''' <summary>
        ''' Returns a Date value type, so callers always receive a Date when the call succeeds.
        ''' </summary>
        Public Function DataParada(ByVal CodigoCliente As Integer) As Date Implements dralalio1Soap.DataParada
            Return MyBase.Channel.DataParada(CodigoCliente)
        End Function
        
        ''' <summary>
        ''' Returns the channel's Task of Date directly, with the same plain-value shape as the
        ''' synchronous DataParada.
        ''' </summary>
        Public Function DataParadaAsync(ByVal CodigoCliente As Integer) As System.Threading.Tasks.Task(Of Date) Implements dralalio1Soap.DataParadaAsync
            Return MyBase.Channel.DataParadaAsync(CodigoCliente)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_SistemaCliente(ByVal request As SistemaClienteRequest) As SistemaClienteResponse Implements dralalio1Soap.SistemaCliente
            Return MyBase.Channel.SistemaCliente(request)
        End Function
        
        ''' <summary>
        ''' Takes the same Integer client code as StatusSistema and DataParada, but this operation
        ''' still uses a request wrapper, so the code is copied into Body.CodigoCliente first.
        ''' </summary>
        Public Function SistemaCliente(ByVal CodigoCliente As Integer) As clsSistemaCliente
            Dim inValue As SistemaClienteRequest = New SistemaClienteRequest()
            inValue.Body = New SistemaClienteRequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            Dim retVal As SistemaClienteResponse = CType(Me,dralalio1Soap).SistemaCliente(inValue)
            ' Hands back the clsSistemaCliente object from the response Body as deserialized.
            Return retVal.Body.SistemaClienteResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_SistemaClienteAsync(ByVal request As SistemaClienteRequest) As System.Threading.Tasks.Task(Of SistemaClienteResponse) Implements dralalio1Soap.SistemaClienteAsync
            Return MyBase.Channel.SistemaClienteAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same wrapped request as SistemaCliente; the awaited response exposes the
        ''' clsSistemaCliente at Body.SistemaClienteResult.
        ''' </summary>
        Public Function SistemaClienteAsync(ByVal CodigoCliente As Integer) As System.Threading.Tasks.Task(Of SistemaClienteResponse)
            Dim inValue As SistemaClienteRequest = New SistemaClienteRequest()
            inValue.Body = New SistemaClienteRequestBody()
            inValue.Body.CodigoCliente = CodigoCliente
            Return CType(Me,dralalio1Soap).SistemaClienteAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_RegistraLoginLogout(ByVal request As RegistraLoginLogoutRequest) As RegistraLoginLogoutResponse Implements dralalio1Soap.RegistraLoginLogout
            Return MyBase.Channel.RegistraLoginLogout(request)
        End Function
        
        ''' <summary>
        ''' Chave-in, Boolean-out: sends the key through the RegistraLoginLogout operation and
        ''' returns the service's Boolean reply directly.
        ''' </summary>
        Public Function RegistraLoginLogout(ByVal chave As String) As Boolean
            Dim inValue As RegistraLoginLogoutRequest = New RegistraLoginLogoutRequest()
            inValue.Body = New RegistraLoginLogoutRequestBody()
            inValue.Body.chave = chave
            Dim retVal As RegistraLoginLogoutResponse = CType(Me,dralalio1Soap).RegistraLoginLogout(inValue)
            Return retVal.Body.RegistraLoginLogoutResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function webservice_dralalio1Soap_RegistraLoginLogoutAsync(ByVal request As RegistraLoginLogoutRequest) As System.Threading.Tasks.Task(Of RegistraLoginLogoutResponse) Implements dralalio1Soap.RegistraLoginLogoutAsync
            Return MyBase.Channel.RegistraLoginLogoutAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same single-field request as the synchronous overload; after awaiting, the
        ''' Boolean is read from Body.RegistraLoginLogoutResult.
        ''' </summary>
        Public Function RegistraLoginLogoutAsync(ByVal chave As String) As System.Threading.Tasks.Task(Of RegistraLoginLogoutResponse)
            Dim inValue As RegistraLoginLogoutRequest = New RegistraLoginLogoutRequest()
            inValue.Body = New RegistraLoginLogoutRequestBody()
            inValue.Body.chave = chave
            Return CType(Me,dralalio1Soap).RegistraLoginLogoutAsync(inValue)
        End Function
    End Class
End Namespace
