' Declares a second Status data contract enum and a second SOAP service contract interface in
' their own namespace. Most operations pass one request message object and get one response
' message object back. StatusSistema and DataParada take a plain Integer and return the enum or a
' Date directly. Each blocking method has a Task-returning twin with the same Action, and WCF
' treats each pair as one remote call. No state is kept here; whatever channel is built on this
' interface carries out the calls.
Option Strict On
Option Explicit On


Namespace webservice2
    
    ''' <summary>
    ''' This enum is a separate CLR type from webservice.Status, even though both use the same data
    ''' contract name and namespace. Passing a value between them needs an explicit conversion.
    ''' CType through Integer works because the numeric values 0 to 3 line up.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Status", [Namespace]:="http://tempuri.org/")>  _
    Public Enum Status
        
        ''' <summary>
        ''' Values cross the wire by member name, so renaming Indefinido alters the XML text. Zero
        ''' is the value a Status field holds before it is assigned.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Indefinido = 0
        
        ''' <summary>
        ''' A member name from the service that is not declared here makes deserialization throw.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        EmExecucao = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Parado = 2
        
        ''' <summary>
        ''' ParadoParaManutencao and Parado are different values. Code that treats any stop the same
        ''' way must test for both.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ParadoParaManutencao = 3
    End Enum
    
    ''' <summary>
    ''' ConfigurationName "webservice2.dralalio1Soap" must match the contract named on this service's
    ''' endpoint in configuration. The operation list mirrors the webservice contract, so a change
    ''' to one side is not applied to the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="webservice2.dralalio1Soap")>  _
    Public Interface dralalio1Soap
        
        ''' <summary>
        ''' The Action string selects the remote operation and must match the service's own action
        ''' for PegaVersaoExecutavel. The method name does not select the operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaVersaoExecutavel", ReplyAction:="*")>  _
        Function PegaVersaoExecutavel(ByVal request As PegaVersaoExecutavelRequest) As PegaVersaoExecutavelResponse
        
        ''' <summary>
        ''' This method has the same Action as the synchronous method above, so it is the same
        ''' operation. A fault or transport error is held in the Task and raised on await.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaVersaoExecutavel", ReplyAction:="*")>  _
        Function PegaVersaoExecutavelAsync(ByVal request As PegaVersaoExecutavelRequest) As System.Threading.Tasks.Task(Of PegaVersaoExecutavelResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PrecisaAtualizar", ReplyAction:="*")>  _
        Function PrecisaAtualizar(ByVal request As PrecisaAtualizarRequest) As PrecisaAtualizarResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PrecisaAtualizar", ReplyAction:="*")>  _
        Function PrecisaAtualizarAsync(ByVal request As PrecisaAtualizarRequest) As System.Threading.Tasks.Task(Of PrecisaAtualizarResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaNomeAtalho", ReplyAction:="*")>  _
        Function PegaNomeAtalho(ByVal request As PegaNomeAtalhoRequest) As PegaNomeAtalhoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaNomeAtalho", ReplyAction:="*")>  _
        Function PegaNomeAtalhoAsync(ByVal request As PegaNomeAtalhoRequest) As System.Threading.Tasks.Task(Of PegaNomeAtalhoResponse)
        
        ''' <summary>
        ''' The code returned inside PegaCodigoClienteResponse is an Integer-typed input elsewhere
        ''' in this contract, for example in StatusSistema and DataParada. The caller must convert
        ''' it to Integer before passing it on.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaCodigoCliente", ReplyAction:="*")>  _
        Function PegaCodigoCliente(ByVal request As PegaCodigoClienteRequest) As PegaCodigoClienteResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaCodigoCliente", ReplyAction:="*")>  _
        Function PegaCodigoClienteAsync(ByVal request As PegaCodigoClienteRequest) As System.Threading.Tasks.Task(Of PegaCodigoClienteResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaSessaoRDP", ReplyAction:="*")>  _
        Function PegaSessaoRDP(ByVal request As PegaSessaoRDPRequest) As PegaSessaoRDPResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaSessaoRDP", ReplyAction:="*")>  _
        Function PegaSessaoRDPAsync(ByVal request As PegaSessaoRDPRequest) As System.Threading.Tasks.Task(Of PegaSessaoRDPResponse)
        
        ''' <summary>
        ''' PegaSessaoRDP2 differs from PegaSessaoRDP in its Action and in both message types. The
        ''' two cannot be swapped without changing the types the caller builds and reads.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaSessaoRDP2", ReplyAction:="*")>  _
        Function PegaSessaoRDP2(ByVal request As PegaSessaoRDP2Request) As PegaSessaoRDP2Response
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaSessaoRDP2", ReplyAction:="*")>  _
        Function PegaSessaoRDP2Async(ByVal request As PegaSessaoRDP2Request) As System.Threading.Tasks.Task(Of PegaSessaoRDP2Response)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AtualizaDadosAcesso", ReplyAction:="*")>  _
        Function AtualizaDadosAcesso(ByVal request As AtualizaDadosAcessoRequest) As AtualizaDadosAcessoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AtualizaDadosAcesso", ReplyAction:="*")>  _
        Function AtualizaDadosAcessoAsync(ByVal request As AtualizaDadosAcessoRequest) As System.Threading.Tasks.Task(Of AtualizaDadosAcessoResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AtualizaDadosServidor", ReplyAction:="*")>  _
        Function AtualizaDadosServidor(ByVal request As AtualizaDadosServidorRequest) As AtualizaDadosServidorResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AtualizaDadosServidor", ReplyAction:="*")>  _
        Function AtualizaDadosServidorAsync(ByVal request As AtualizaDadosServidorRequest) As System.Threading.Tasks.Task(Of AtualizaDadosServidorResponse)
        
        ''' <summary>
        ''' A SOAP fault from the service arrives here as a FaultException, not as a response
        ''' object.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IncluiAlerta", ReplyAction:="*")>  _
        Function IncluiAlerta(ByVal request As IncluiAlertaRequest) As IncluiAlertaResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IncluiAlerta", ReplyAction:="*")>  _
        Function IncluiAlertaAsync(ByVal request As IncluiAlertaRequest) As System.Threading.Tasks.Task(Of IncluiAlertaResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AtualizaRecursosServidor", ReplyAction:="*")>  _
        Function AtualizaRecursosServidor(ByVal request As AtualizaRecursosServidorRequest) As AtualizaRecursosServidorResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AtualizaRecursosServidor", ReplyAction:="*")>  _
        Function AtualizaRecursosServidorAsync(ByVal request As AtualizaRecursosServidorRequest) As System.Threading.Tasks.Task(Of AtualizaRecursosServidorResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AtualizaGesEmExecucao", ReplyAction:="*")>  _
        Function AtualizaGesEmExecucao(ByVal request As AtualizaGesEmExecucaoRequest) As AtualizaGesEmExecucaoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AtualizaGesEmExecucao", ReplyAction:="*")>  _
        Function AtualizaGesEmExecucaoAsync(ByVal request As AtualizaGesEmExecucaoRequest) As System.Threading.Tasks.Task(Of AtualizaGesEmExecucaoResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AtualizaVersoesGe", ReplyAction:="*")>  _
        Function AtualizaVersoesGe(ByVal request As AtualizaVersoesGeRequest) As AtualizaVersoesGeResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AtualizaVersoesGe", ReplyAction:="*")>  _
        Function AtualizaVersoesGeAsync(ByVal request As AtualizaVersoesGeRequest) As System.Threading.Tasks.Task(Of AtualizaVersoesGeResponse)
        
        ''' <summary>
        ''' This blocking call waits until the reply arrives or the binding's send timeout expires.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ConfiguraParadaParaManutencao", ReplyAction:="*")>  _
        Function ConfiguraParadaParaManutencao(ByVal request As ConfiguraParadaParaManutencaoRequest) As ConfiguraParadaParaManutencaoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ConfiguraParadaParaManutencao", ReplyAction:="*")>  _
        Function ConfiguraParadaParaManutencaoAsync(ByVal request As ConfiguraParadaParaManutencaoRequest) As System.Threading.Tasks.Task(Of ConfiguraParadaParaManutencaoResponse)
        
        ''' <summary>
        ''' CodigoCliente is a bare Integer here rather than a request wrapper. Its element name in
        ''' the message is taken from the parameter name, so renaming the parameter changes what the
        ''' service receives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/StatusSistema", ReplyAction:="*")>  _
        Function StatusSistema(ByVal CodigoCliente As Integer) As Status
        
        ''' <summary>
        ''' The Task result is the Status parsed from the reply by member name. An unrecognised name
        ''' faults the Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/StatusSistema", ReplyAction:="*")>  _
        Function StatusSistemaAsync(ByVal CodigoCliente As Integer) As System.Threading.Tasks.Task(Of Status)
        
        ''' <summary>
        ''' The Date result is a value type and can never be Nothing. Any "no date" meaning must be
        ''' a particular value agreed with the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/DataParada", ReplyAction:="*")>  _
        Function DataParada(ByVal CodigoCliente As Integer) As Date
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/DataParada", ReplyAction:="*")>  _
        Function DataParadaAsync(ByVal CodigoCliente As Integer) As System.Threading.Tasks.Task(Of Date)
        
        ''' <summary>
        ''' From here the contract goes back to request and response wrapper types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SistemaCliente", ReplyAction:="*")>  _
        Function SistemaCliente(ByVal request As SistemaClienteRequest) As SistemaClienteResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SistemaCliente", ReplyAction:="*")>  _
        Function SistemaClienteAsync(ByVal request As SistemaClienteRequest) As System.Threading.Tasks.Task(Of SistemaClienteResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/RegistraLoginLogout", ReplyAction:="*")>  _
        Function RegistraLoginLogout(ByVal request As RegistraLoginLogoutRequest) As RegistraLoginLogoutResponse
        
        ''' <summary>
        ''' A new operation added here needs both a blocking and a Task-returning method with one
        ''' shared Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/RegistraLoginLogout", ReplyAction:="*")>  _
        Function RegistraLoginLogoutAsync(ByVal request As RegistraLoginLogoutRequest) As System.Threading.Tasks.Task(Of RegistraLoginLogoutResponse)
        
    End Interface
    
End Namespace
