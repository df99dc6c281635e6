' Declares a SOAP service contract as an interface of paired operations. In each pair, the
' blocking method and its Task-returning twin share one Action string, so a caller may use either
' for the same remote call. Every operation takes one request message object and returns one
' response message object. Parameters and results therefore travel inside those wrapper types
' rather than as separate method arguments. No state lives here: a channel or client built on this
' interface makes the calls, and the interface only fixes names, actions and message shapes.
' Option Strict and Option Explicit turn narrowing conversions and undeclared variables into
' compile errors throughout the file.
Option Strict On
Option Explicit On


Namespace dralalio
    
    ''' <summary>
    ''' ConfigurationName "dralalio.servicesSoap" is the key that an endpoint in application
    ''' configuration must name as its contract. Renaming the interface or its namespace leaves
    ''' configuration working as long as this string stays the same. Changing the string breaks any
    ''' endpoint that still refers to the old value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="dralalio.servicesSoap")>  _
    Public Interface servicesSoap
        
        ''' <summary>
        ''' The service picks the operation from this Action value, so it must equal the action the
        ''' service publishes for UsuarioExiste. If they differ, the call fails instead of reaching
        ''' that operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/UsuarioExiste", ReplyAction:="*")>  _
        Function UsuarioExiste(ByVal request As UsuarioExisteRequest) As UsuarioExisteResponse
        
        ''' <summary>
        ''' This method has the same Action as the synchronous UsuarioExiste, so WCF treats the two
        ''' as one operation. The Task completes with the response, or faults with the exception the
        ''' blocking call would have thrown.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/UsuarioExiste", ReplyAction:="*")>  _
        Function UsuarioExisteAsync(ByVal request As UsuarioExisteRequest) As System.Threading.Tasks.Task(Of UsuarioExisteResponse)
        
        ''' <summary>
        ''' The synchronous form blocks the calling thread until the response arrives or the
        ''' binding's send timeout expires. On a thread that must stay responsive, CriaUsuarioAsync
        ''' avoids that wait.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CriaUsuario", ReplyAction:="*")>  _
        Function CriaUsuario(ByVal request As CriaUsuarioRequest) As CriaUsuarioResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CriaUsuario", ReplyAction:="*")>  _
        Function CriaUsuarioAsync(ByVal request As CriaUsuarioRequest) As System.Threading.Tasks.Task(Of CriaUsuarioResponse)
        
        ''' <summary>
        ''' GrupoExiste and GrupoExisteAsync must keep identical Action strings. Editing only one of
        ''' them splits the pair, and the two methods would then send different messages.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GrupoExiste", ReplyAction:="*")>  _
        Function GrupoExiste(ByVal request As GrupoExisteRequest) As GrupoExisteResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GrupoExiste", ReplyAction:="*")>  _
        Function GrupoExisteAsync(ByVal request As GrupoExisteRequest) As System.Threading.Tasks.Task(Of GrupoExisteResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CriaGrupo", ReplyAction:="*")>  _
        Function CriaGrupo(ByVal request As CriaGrupoRequest) As CriaGrupoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CriaGrupo", ReplyAction:="*")>  _
        Function CriaGrupoAsync(ByVal request As CriaGrupoRequest) As System.Threading.Tasks.Task(Of CriaGrupoResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ApagaGrupo", ReplyAction:="*")>  _
        Function ApagaGrupo(ByVal request As ApagaGrupoRequest) As ApagaGrupoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ApagaGrupo", ReplyAction:="*")>  _
        Function ApagaGrupoAsync(ByVal request As ApagaGrupoRequest) As System.Threading.Tasks.Task(Of ApagaGrupoResponse)
        
        ''' <summary>
        ''' A SOAP fault returned by the service surfaces from this method as a FaultException, not
        ''' as an IncluiUsuarioNoGrupoResponse. Callers must catch it to tell a refused request from
        ''' a transport failure.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IncluiUsuarioNoGrupo", ReplyAction:="*")>  _
        Function IncluiUsuarioNoGrupo(ByVal request As IncluiUsuarioNoGrupoRequest) As IncluiUsuarioNoGrupoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IncluiUsuarioNoGrupo", ReplyAction:="*")>  _
        Function IncluiUsuarioNoGrupoAsync(ByVal request As IncluiUsuarioNoGrupoRequest) As System.Threading.Tasks.Task(Of IncluiUsuarioNoGrupoResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ExcluiUsuarioDoGrupo", ReplyAction:="*")>  _
        Function ExcluiUsuarioDoGrupo(ByVal request As ExcluiUsuarioDoGrupoRequest) As ExcluiUsuarioDoGrupoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ExcluiUsuarioDoGrupo", ReplyAction:="*")>  _
        Function ExcluiUsuarioDoGrupoAsync(ByVal request As ExcluiUsuarioDoGrupoRequest) As System.Threading.Tasks.Task(Of ExcluiUsuarioDoGrupoResponse)
        
        ''' <summary>
        ''' The request and response types describe the whole message for this operation. Adding a
        ''' member to GruposDoUsuarioRequest changes what is sent without any change to this
        ''' signature.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GruposDoUsuario", ReplyAction:="*")>  _
        Function GruposDoUsuario(ByVal request As GruposDoUsuarioRequest) As GruposDoUsuarioResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GruposDoUsuario", ReplyAction:="*")>  _
        Function GruposDoUsuarioAsync(ByVal request As GruposDoUsuarioRequest) As System.Threading.Tasks.Task(Of GruposDoUsuarioResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/UsuarioEstaNoGrupo", ReplyAction:="*")>  _
        Function UsuarioEstaNoGrupo(ByVal request As UsuarioEstaNoGrupoRequest) As UsuarioEstaNoGrupoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/UsuarioEstaNoGrupo", ReplyAction:="*")>  _
        Function UsuarioEstaNoGrupoAsync(ByVal request As UsuarioEstaNoGrupoRequest) As System.Threading.Tasks.Task(Of UsuarioEstaNoGrupoResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AlteraDadosUsuario", ReplyAction:="*")>  _
        Function AlteraDadosUsuario(ByVal request As AlteraDadosUsuarioRequest) As AlteraDadosUsuarioResponse
        
        ''' <summary>
        ''' With the Task form, a fault or communication error is stored in the returned Task. It is
        ''' raised when the Task is awaited, not when this method returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AlteraDadosUsuario", ReplyAction:="*")>  _
        Function AlteraDadosUsuarioAsync(ByVal request As AlteraDadosUsuarioRequest) As System.Threading.Tasks.Task(Of AlteraDadosUsuarioResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AlteraSenhaUsuario", ReplyAction:="*")>  _
        Function AlteraSenhaUsuario(ByVal request As AlteraSenhaUsuarioRequest) As AlteraSenhaUsuarioResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/AlteraSenhaUsuario", ReplyAction:="*")>  _
        Function AlteraSenhaUsuarioAsync(ByVal request As AlteraSenhaUsuarioRequest) As System.Threading.Tasks.Task(Of AlteraSenhaUsuarioResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ApagaUsuario", ReplyAction:="*")>  _
        Function ApagaUsuario(ByVal request As ApagaUsuarioRequest) As ApagaUsuarioResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ApagaUsuario", ReplyAction:="*")>  _
        Function ApagaUsuarioAsync(ByVal request As ApagaUsuarioRequest) As System.Threading.Tasks.Task(Of ApagaUsuarioResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ApagaUsuariosVinculados", ReplyAction:="*")>  _
        Function ApagaUsuariosVinculados(ByVal request As ApagaUsuariosVinculadosRequest) As ApagaUsuariosVinculadosResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ApagaUsuariosVinculados", ReplyAction:="*")>  _
        Function ApagaUsuariosVinculadosAsync(ByVal request As ApagaUsuariosVinculadosRequest) As System.Threading.Tasks.Task(Of ApagaUsuariosVinculadosResponse)
        
        ''' <summary>
        ''' CriaEstruturaPastas and ApagaEstruturaPastas are independent operations with their own
        ''' Actions and message types. Nothing in the contract ties a deletion to an earlier
        ''' creation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CriaEstruturaPastas", ReplyAction:="*")>  _
        Function CriaEstruturaPastas(ByVal request As CriaEstruturaPastasRequest) As CriaEstruturaPastasResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CriaEstruturaPastas", ReplyAction:="*")>  _
        Function CriaEstruturaPastasAsync(ByVal request As CriaEstruturaPastasRequest) As System.Threading.Tasks.Task(Of CriaEstruturaPastasResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ApagaEstruturaPastas", ReplyAction:="*")>  _
        Function ApagaEstruturaPastas(ByVal request As ApagaEstruturaPastasRequest) As ApagaEstruturaPastasResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ApagaEstruturaPastas", ReplyAction:="*")>  _
        Function ApagaEstruturaPastasAsync(ByVal request As ApagaEstruturaPastasRequest) As System.Threading.Tasks.Task(Of ApagaEstruturaPastasResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ApagaArquivo", ReplyAction:="*")>  _
        Function ApagaArquivo(ByVal request As ApagaArquivoRequest) As ApagaArquivoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ApagaArquivo", ReplyAction:="*")>  _
        Function ApagaArquivoAsync(ByVal request As ApagaArquivoRequest) As System.Threading.Tasks.Task(Of ApagaArquivoResponse)
        
        ''' <summary>
        ''' The contract does not require a session. Each call is a separate request-response
        ''' exchange, and nothing here links a later PegaStatusGe or ExecutandoGE call to an earlier
        ''' EncerraGE.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/EncerraGE", ReplyAction:="*")>  _
        Function EncerraGE(ByVal request As EncerraGERequest) As EncerraGEResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/EncerraGE", ReplyAction:="*")>  _
        Function EncerraGEAsync(ByVal request As EncerraGERequest) As System.Threading.Tasks.Task(Of EncerraGEResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaStatusGe", ReplyAction:="*")>  _
        Function PegaStatusGe(ByVal request As PegaStatusGeRequest) As PegaStatusGeResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/PegaStatusGe", ReplyAction:="*")>  _
        Function PegaStatusGeAsync(ByVal request As PegaStatusGeRequest) As System.Threading.Tasks.Task(Of PegaStatusGeResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ExecutandoGE", ReplyAction:="*")>  _
        Function ExecutandoGE(ByVal request As ExecutandoGERequest) As ExecutandoGEResponse
        
        ''' <summary>
        ''' A new operation added to this interface needs both a blocking and a Task-returning
        ''' method with one shared Action, matching the pattern above.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ExecutandoGE", ReplyAction:="*")>  _
        Function ExecutandoGEAsync(ByVal request As ExecutandoGERequest) As System.Threading.Tasks.Task(Of ExecutandoGEResponse)
        
    End Interface
    
End Namespace
