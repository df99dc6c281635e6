Option Strict On
Option Explicit On


Namespace dralalio
    
    ''' <summary>
    ''' IExtensibleDataObject keeps members this contract does not declare, so they survive a round
    ''' trip.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="StatusDralaLio", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class StatusDralaLio
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Left out of binary serialization; only the data contract path carries extension data.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Backing store for GeEmExecucao. It starts as False, so assigning False to a fresh
        ''' instance raises no PropertyChanged. Members without an Order, like this one, are written
        ''' before ordered members and are sorted by name among themselves. A new unordered member
        ''' named "Alpha" would therefore come before GeEmExecucao. One named "Zeta" would come
        ''' after it, but still before DataUltimoBackup.
        ''' </summary>
        Private GeEmExecucaoField As Boolean
        
        ''' <summary>
        ''' Starts as Date.MinValue (midnight, 1 January of year 1), so setting exactly that value
        ''' on a new instance raises no event. The setter compares values with Date.Equals, which
        ''' looks only at ticks and ignores DateTimeKind. Replacing a Utc value with a Local value
        ''' of the same ticks is therefore treated as no change, and the stored Kind stays Utc.
        ''' </summary>
        Private DataUltimoBackupField As Date
        
        '''<summary>
        '''Retrieves the serialization information associated with this instance.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns Nothing until the serializer stores unrecognised elements here during a
                ' read, or until a caller assigns a value. Whatever is held here is written back
                ' out the next time this instance is serialized through its data contract.
                Return Me.extensionDataField
            End Get
            Set
                ' Assigning here raises no PropertyChanged. Setting it to Nothing drops any
                ' retained unknown elements from the next write.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Deserialization fails if the reply omits this member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property GeEmExecucao() As Boolean
            Get
                ' A plain read of the field; reading never raises an event.
                Return Me.GeEmExecucaoField
            End Get
            Set
                ' PropertyChanged fires only when the value actually changes.
                If (Me.GeEmExecucaoField.Equals(value) <> true) Then
                    ' The field is updated before the event fires, so a handler that reads
                    ' GeEmExecucao inside its callback already sees the new value.
                    Me.GeEmExecucaoField = value
                    ' The string must match the property name exactly. A misspelled name would
                    ' still raise the event, but listeners that filter on the name would ignore
                    ' it.
                    Me.RaisePropertyChanged("GeEmExecucao")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 puts this element after GeEmExecucao; it is also required.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
        Public Property DataUltimoBackup() As Date
            Get
                ' Returns the value with whatever DateTimeKind was stored, including the Kind that
                ' deserialization produced.
                Return Me.DataUltimoBackupField
            End Get
            Set
                ' Same no-change guard as GeEmExecucao: setting 10:00 twice in a row raises one
                ' event, not two. When Equals returns True, the comparison with true is False and
                ' the whole block is skipped.
                If (Me.DataUltimoBackupField.Equals(value) <> true) Then
                    ' Assigned before the notification for the same reason as in GeEmExecucao:
                    ' handlers must observe the updated date.
                    Me.DataUltimoBackupField = value
                    Me.RaisePropertyChanged("DataUltimoBackup")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' When no handler is attached, RaiseEvent in Visual Basic does nothing, so both setters
        ''' behave the same whether or not anything listens.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can announce changes to its own properties through the
        ''' same event. The name is passed to listeners unchanged, even when it is Nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run synchronously on the thread that called the setter, before the setter
            ' returns. An exception thrown by a handler propagates out of the property assignment
            ' after the field has already changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Not wrapped: Body is written directly as the UsuarioExiste element in the tempuri.org
    ''' namespace, with no outer element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class UsuarioExisteRequest
        
        ''' <summary>
        ''' Because the contract is unwrapped, this Name and Namespace form the outermost element
        ''' inside the SOAP body. Renaming the field does not change the wire format, but changing
        ''' Name here does.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UsuarioExiste", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As UsuarioExisteRequestBody
        
        ''' <summary>
        ''' Leaves Body as Nothing, so a caller using this constructor must assign Body before the
        ''' request is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Builds the message in one step. Only this request type offers such a constructor; every
        ''' other request here exposes just the parameterless one and needs its Body field assigned
        ''' afterwards.
        ''' </summary>
        Public Sub New(ByVal Body As UsuarioExisteRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ' Contratos de mensagem das operações (corpo SOAP document/literal em http://tempuri.org/).
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UsuarioExisteRequestBody
        
        ''' <summary>
        ''' With EmitDefaultValue false, a chave of Nothing is left out of the message entirely
        ''' instead of being written as a nil element. Order 0 matters only if further members are
        ''' added to this body.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    ''' <summary>
    ''' Reply counterpart of UsuarioExisteRequest. The UsuarioExisteResponse element is read
    ''' directly from the SOAP body into Body, with no wrapper around it.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class UsuarioExisteResponse
        
        ''' <summary>
        ''' Name and Namespace must match the element the service sends; otherwise the element is
        ''' not bound to Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UsuarioExisteResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As UsuarioExisteResponseBody
        
        ''' <summary>
        ''' This is the only constructor, so Body is filled from the reply rather than passed in.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UsuarioExisteResponseBody
        
        ''' <summary>
        ''' Written even when False, because EmitDefaultValue keeps its default. IsRequired is not
        ''' set, so on reading, a reply that omits this element leaves it False, exactly like an
        ''' explicit False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public UsuarioExisteResult As Boolean
    End Class
    
    ''' <summary>
    ''' Same unwrapped layout as UsuarioExisteRequest, with CriaUsuario as the body element. The
    ''' chave string is the only input this operation sends.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CriaUsuarioRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CriaUsuario", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As CriaUsuarioRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CriaUsuarioRequestBody
        
        ''' <summary>
        ''' As in every request body in this namespace, a chave of Nothing removes the element from
        ''' the message rather than sending an empty value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    ''' <summary>
    ''' The reply body holds a single Boolean and nothing else, so the caller learns only True or
    ''' False from the body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CriaUsuarioResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CriaUsuarioResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As CriaUsuarioResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CriaUsuarioResponseBody
        
        ''' <summary>
        ''' A missing element and an explicit False both arrive here as False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public CriaUsuarioResult As Boolean
    End Class
    
    ''' <summary>
    ''' Request for GrupoExiste, again carrying only chave; the caller must set Body after
    ''' construction.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GrupoExisteRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GrupoExiste", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As GrupoExisteRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GrupoExisteRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    ''' <summary>
    ''' Each response's body element name is the operation name followed by "Response". For example,
    ''' GrupoExiste is answered by GrupoExisteResponse.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GrupoExisteResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GrupoExisteResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As GrupoExisteResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GrupoExisteResponseBody
        
        ''' <summary>
        ''' Order 0 on the only member has no effect on placement. A second member given Order 1
        ''' would be written after this one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public GrupoExisteResult As Boolean
    End Class
    
    ''' <summary>
    ''' CriaGrupo takes the same single chave input as the other requests.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CriaGrupoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CriaGrupo", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As CriaGrupoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CriaGrupoRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    ''' <summary>
    ''' Like the other Boolean replies, the body carries nothing but the result flag.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CriaGrupoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CriaGrupoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As CriaGrupoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CriaGrupoResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public CriaGrupoResult As Boolean
    End Class
    
    ''' <summary>
    ''' ApagaGrupo request; its body element is ApagaGrupo in the same namespace as every other
    ''' message here.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ApagaGrupoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApagaGrupo", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ApagaGrupoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ApagaGrupoRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    ''' <summary>
    ''' The reply arrives unwrapped, so the ApagaGrupoResponse element is the direct child of the
    ''' SOAP body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ApagaGrupoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApagaGrupoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ApagaGrupoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ApagaGrupoResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public ApagaGrupoResult As Boolean
    End Class
    
    ''' <summary>
    ''' IncluiUsuarioNoGrupo request: even though the operation involves both a user and a group,
    ''' its body declares only the chave string.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class IncluiUsuarioNoGrupoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="IncluiUsuarioNoGrupo", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As IncluiUsuarioNoGrupoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class IncluiUsuarioNoGrupoRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    ''' <summary>
    ''' Counterpart reply, again a single Boolean in the ApagaGrupo style.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class IncluiUsuarioNoGrupoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="IncluiUsuarioNoGrupoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As IncluiUsuarioNoGrupoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class IncluiUsuarioNoGrupoResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public IncluiUsuarioNoGrupoResult As Boolean
    End Class
    
    ''' <summary>
    ''' ExcluiUsuarioDoGrupo request, built exactly like IncluiUsuarioNoGrupoRequest apart from the
    ''' element name.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ExcluiUsuarioDoGrupoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ExcluiUsuarioDoGrupo", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ExcluiUsuarioDoGrupoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ExcluiUsuarioDoGrupoRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ExcluiUsuarioDoGrupoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ExcluiUsuarioDoGrupoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ExcluiUsuarioDoGrupoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ExcluiUsuarioDoGrupoResponseBody
        
        ''' <summary>
        ''' A False here cannot be told apart from a reply that omitted the element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public ExcluiUsuarioDoGrupoResult As Boolean
    End Class
    
    ''' <summary>
    ''' GruposDoUsuario request, with the same chave-only body as the others.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GruposDoUsuarioRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GruposDoUsuario", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As GruposDoUsuarioRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GruposDoUsuarioRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GruposDoUsuarioResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GruposDoUsuarioResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As GruposDoUsuarioResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GruposDoUsuarioResponseBody
        
        ''' <summary>
        ''' Declared as Object, so the serializer chooses the runtime type from the xsi:type on the
        ''' element, and data of a type the serializer does not know makes deserialization fail.
        ''' Callers must test the runtime type, for example with TypeOf, before using the value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public GruposDoUsuarioResult As Object
    End Class
    
    ''' <summary>
    ''' UsuarioEstaNoGrupo request; like IncluiUsuarioNoGrupo, it carries only chave.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class UsuarioEstaNoGrupoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UsuarioEstaNoGrupo", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As UsuarioEstaNoGrupoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UsuarioEstaNoGrupoRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class UsuarioEstaNoGrupoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UsuarioEstaNoGrupoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As UsuarioEstaNoGrupoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UsuarioEstaNoGrupoResponseBody
        
        ''' <summary>
        ''' Boolean answer; when the element is absent it defaults to False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public UsuarioEstaNoGrupoResult As Boolean
    End Class
    
    ''' <summary>
    ''' AlteraDadosUsuario request, sending only the chave string in its body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AlteraDadosUsuarioRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AlteraDadosUsuario", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AlteraDadosUsuarioRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AlteraDadosUsuarioRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    ''' <summary>
    ''' Reply with the same single-Boolean shape as the other Altera operations.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AlteraDadosUsuarioResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AlteraDadosUsuarioResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AlteraDadosUsuarioResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AlteraDadosUsuarioResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public AlteraDadosUsuarioResult As Boolean
    End Class
    
    ''' <summary>
    ''' AlteraSenhaUsuario request; its one member follows the same omit-when-Nothing rule as every
    ''' other chave.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AlteraSenhaUsuarioRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AlteraSenhaUsuario", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AlteraSenhaUsuarioRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AlteraSenhaUsuarioRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AlteraSenhaUsuarioResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AlteraSenhaUsuarioResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AlteraSenhaUsuarioResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AlteraSenhaUsuarioResponseBody
        
        ''' <summary>
        ''' Read as False when the reply leaves this element out.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public AlteraSenhaUsuarioResult As Boolean
    End Class
    
    ''' <summary>
    ''' ApagaUsuario request, with body element ApagaUsuario.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ApagaUsuarioRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApagaUsuario", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ApagaUsuarioRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ApagaUsuarioRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ApagaUsuarioResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApagaUsuarioResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ApagaUsuarioResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ApagaUsuarioResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public ApagaUsuarioResult As Boolean
    End Class
    
    ''' <summary>
    ''' ApagaUsuariosVinculados request, again with chave as its only member.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ApagaUsuariosVinculadosRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApagaUsuariosVinculados", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ApagaUsuariosVinculadosRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ApagaUsuariosVinculadosRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ApagaUsuariosVinculadosResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApagaUsuariosVinculadosResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ApagaUsuariosVinculadosResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ApagaUsuariosVinculadosResponseBody
        
        ''' <summary>
        ''' Unlike most replies here, this result is typed Object, so the runtime type comes from
        ''' the reply's xsi:type and must be checked before use, as with GruposDoUsuarioResult.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public ApagaUsuariosVinculadosResult As Object
    End Class
    
    ''' <summary>
    ''' CriaEstruturaPastas request, unwrapped like the rest.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CriaEstruturaPastasRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CriaEstruturaPastas", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As CriaEstruturaPastasRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CriaEstruturaPastasRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CriaEstruturaPastasResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CriaEstruturaPastasResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As CriaEstruturaPastasResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CriaEstruturaPastasResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public CriaEstruturaPastasResult As Boolean
    End Class
    
    ''' <summary>
    ''' ApagaEstruturaPastas request, built the same way as CriaEstruturaPastasRequest apart from
    ''' the element name.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ApagaEstruturaPastasRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApagaEstruturaPastas", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ApagaEstruturaPastasRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ApagaEstruturaPastasRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ApagaEstruturaPastasResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApagaEstruturaPastasResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ApagaEstruturaPastasResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ApagaEstruturaPastasResponseBody
        
        ''' <summary>
        ''' Boolean result that defaults to False when absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public ApagaEstruturaPastasResult As Boolean
    End Class
    
    ''' <summary>
    ''' ApagaArquivo request, with a single chave member.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ApagaArquivoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApagaArquivo", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ApagaArquivoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ApagaArquivoRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ApagaArquivoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApagaArquivoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ApagaArquivoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ApagaArquivoResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public ApagaArquivoResult As Boolean
    End Class
    
    ''' <summary>
    ''' EncerraGE request, with body element EncerraGE.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class EncerraGERequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="EncerraGE", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As EncerraGERequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class EncerraGERequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class EncerraGEResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="EncerraGEResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As EncerraGEResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class EncerraGEResponseBody
        
        ''' <summary>
        ''' The reply body carries only this flag; a missing element reads as False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public EncerraGEResult As Boolean
    End Class
    
    ''' <summary>
    ''' PegaStatusGe request, sending only chave like every other operation; its reply is the only
    ''' one that returns a structured type.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaStatusGeRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaStatusGe", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaStatusGeRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaStatusGeRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaStatusGeResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaStatusGeResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaStatusGeResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaStatusGeResponseBody
        
        ''' <summary>
        ''' Unlike the Boolean results, this reference member has EmitDefaultValue false, so a reply
        ''' without the element leaves PegaStatusGeResult as Nothing. Callers must check for that
        ''' before reading GeEmExecucao or DataUltimoBackup. When the element is present,
        ''' StatusDralaLio's required members make a partial status fail to deserialize instead of
        ''' falling back to defaults.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public PegaStatusGeResult As StatusDralaLio
    End Class
    
    ''' <summary>
    ''' ExecutandoGE request, with the same single chave input.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ExecutandoGERequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ExecutandoGE", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ExecutandoGERequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ExecutandoGERequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ExecutandoGEResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ExecutandoGEResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ExecutandoGEResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ExecutandoGEResponseBody
        
        ''' <summary>
        ''' Only a Boolean comes back here. PegaStatusGeResult instead returns GeEmExecucao together
        ''' with DataUltimoBackup, and both of those must be present in the reply.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public ExecutandoGEResult As Boolean
    End Class
    
End Namespace
