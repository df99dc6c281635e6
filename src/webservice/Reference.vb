Namespace webservice
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DadosSessao", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class DadosSessao
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' DadosSessao carries one remote session's details. ExtensionData keeps any elements the
        ''' service sends that this contract does not declare, so they survive a read, modify and
        ''' send round trip. NonSerialized keeps that store out of binary serialization, which the
        ''' Serializable attribute otherwise allows.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization of a stream that lacks this field leave it
        ''' Nothing instead of failing. The Integer fields lack this attribute, so such streams must
        ''' carry them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NomeServidorDadosField As String
        
        ''' <summary>
        ''' Like the other optional strings, this field holds Nothing after a read whose message
        ''' lacked its element, because EmitDefaultValue False on the matching property means a
        ''' Nothing value is never written out.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NomeServidorTSField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IPField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private URLField As String
        
        ''' <summary>
        ''' SessionId and PortaComunicacao are value types marked IsRequired. They are always
        ''' written, even when 0, and an incoming message without them fails deserialization.
        ''' </summary>
        Private SessionIdField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NomeUsuarioField As String
        
        ''' <summary>
        ''' A new instance holds 0 here, and a receiver cannot tell that 0 apart from a port that
        ''' was deliberately set to 0.
        ''' </summary>
        Private PortaComunicacaoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DesktopFolderField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DocumentsFolderField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DownloadsFolderField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InstrucaoSQLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MensagemField As String
        
        ''' <summary>
        ''' Browsable(False) hides this serializer bookkeeping from property grids and designers.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' The serializer reads this when writing and puts whatever unknown elements it
                ' holds back into the message; a Nothing value means nothing extra is written.
                Return Me.extensionDataField
            End Get
            Set
                ' The serializer assigns this while reading a message. Copying a DadosSessao
                ' through its typed properties alone drops these elements, so a copy that must
                ' round-trip has to carry this value across as well.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Members without Order are written first, in name order, so NomeServidorDados and
        ''' NomeServidorTS come before IP (Order 2). The element sequence must match the service
        ''' schema, so changing an Order value, a member name or the contract Name breaks the
        ''' exchange. EmitDefaultValue False omits the element when the value is Nothing, so the
        ''' receiver sees it as absent; an empty string is still sent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property NomeServidorDados() As String
            Get
                ' DataMember sits on the property rather than the field, so the serializer calls
                ' this getter when writing and the setter when reading. The setter rules below
                ' therefore also run during deserialization.
                Return Me.NomeServidorDadosField
            End Get
            Set
                ' ReferenceEquals compares string instances, not text. Assigning equal text held
                ' in another instance still raises PropertyChanged, while assigning Nothing over
                ' Nothing does not.
                If (Object.ReferenceEquals(Me.NomeServidorDadosField, value) <> true) Then
                    ' The field is assigned before the event fires, so a handler that reads
                    ' NomeServidorDados back sees the new value rather than the old one.
                    Me.NomeServidorDadosField = value
                    ' The name passed must match the property name exactly, because data binding
                    ' matches it as a string; a mismatch leaves bound views showing stale text.
                    Me.RaisePropertyChanged("NomeServidorDados")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' No Order here either, so this element sorts by name beside NomeServidorDados. The D of
        ''' Dados sorts before the T of TS, which fixes their relative position ahead of IP.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property NomeServidorTS() As String
            Get
                Return Me.NomeServidorTSField
            End Get
            Set
                ' Same reference test as NomeServidorDados: re-assigning the very string instance
                ' already held does nothing and raises no event.
                If (Object.ReferenceEquals(Me.NomeServidorTSField, value) <> true) Then
                    Me.NomeServidorTSField = value
                    Me.RaisePropertyChanged("NomeServidorTS")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 is the lowest explicit value used. Gaps are allowed, since only the relative
        ''' order of the numbers decides placement, not their size.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property IP() As String
            Get
                Return Me.IPField
            End Get
            Set
                ' A read from the wire passes this setter a new string, which always differs by
                ' reference from the held value, so PropertyChanged for IP fires during
                ' deserialization; a freshly built instance has no listeners yet.
                If (Object.ReferenceEquals(Me.IPField, value) <> true) Then
                    Me.IPField = value
                    Me.RaisePropertyChanged("IP")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' URL sits between IP and SessionId. A new member meant to go between them needs an Order
        ''' placed relative to 3 and 4; a second member with Order 3 would sort by name against URL.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property URL() As String
            Get
                Return Me.URLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.URLField, value) <> true) Then
                    Me.URLField = value
                    Me.RaisePropertyChanged("URL")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 puts the required SessionId after the four optional strings, so a session whose
        ''' strings are all Nothing still carries SessionId and PortaComunicacao.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=4)>  _
        Public Property SessionId() As Integer
            Get
                Return Me.SessionIdField
            End Get
            Set
                ' Integer Equals compares values, so setting the number already held raises no
                ' event.
                If (Me.SessionIdField.Equals(value) <> true) Then
                    ' Stored before raising, as in the string setters, so listeners read the
                    ' updated number.
                    Me.SessionIdField = value
                    Me.RaisePropertyChanged("SessionId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' NomeUsuario is ordered between the two required integers. It can drop out of the message
        ''' when Nothing, while SessionId and PortaComunicacao around it are always present.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property NomeUsuario() As String
            Get
                Return Me.NomeUsuarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NomeUsuarioField, value) <> true) Then
                    Me.NomeUsuarioField = value
                    Me.RaisePropertyChanged("NomeUsuario")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' PortaComunicacao is an Integer, so any value from Integer.MinValue to Integer.MaxValue
        ''' is accepted; nothing in this class limits it to the 0 to 65535 range of a network port.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=6)>  _
        Public Property PortaComunicacao() As Integer
            Get
                Return Me.PortaComunicacaoField
            End Get
            Set
                ' Assigning the same number, for example 1000 over 1000, returns without an event;
                ' only a different number is stored and announced.
                If (Me.PortaComunicacaoField.Equals(value) <> true) Then
                    Me.PortaComunicacaoField = value
                    Me.RaisePropertyChanged("PortaComunicacao")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DesktopFolder, DocumentsFolder and DownloadsFolder carry explicit Orders 7, 8 and 9, so
        ''' their position no longer depends on name sorting and renaming one does not move it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property DesktopFolder() As String
            Get
                Return Me.DesktopFolderField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DesktopFolderField, value) <> true) Then
                    Me.DesktopFolderField = value
                    Me.RaisePropertyChanged("DesktopFolder")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public Property DocumentsFolder() As String
            Get
                Return Me.DocumentsFolderField
            End Get
            Set
                ' Going from Nothing to an empty string counts as a change here, because the two
                ' are different references, so listeners are notified and the element switches
                ' from omitted to present.
                If (Object.ReferenceEquals(Me.DocumentsFolderField, value) <> true) Then
                    Me.DocumentsFolderField = value
                    Me.RaisePropertyChanged("DocumentsFolder")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Property DownloadsFolder() As String
            Get
                Return Me.DownloadsFolderField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DownloadsFolderField, value) <> true) Then
                    Me.DownloadsFolderField = value
                    Me.RaisePropertyChanged("DownloadsFolder")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' InstrucaoSQL is carried as plain text like any other string member; the contract
        ''' attributes set no length or content limit on it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public Property InstrucaoSQL() As String
            Get
                Return Me.InstrucaoSQLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.InstrucaoSQLField, value) <> true) Then
                    Me.InstrucaoSQLField = value
                    Me.RaisePropertyChanged("InstrucaoSQL")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Mensagem is the last element, at Order 11. A new member with a higher Order lands after
        ''' it, while one with no Order would move ahead of IP among the unordered names.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public Property Mensagem() As String
            Get
                Return Me.MensagemField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MensagemField, value) <> true) Then
                    Me.MensagemField = value
                    Me.RaisePropertyChanged("Mensagem")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Visual Basic backs this event with a hidden field named PropertyChangedEvent.
        ''' RaisePropertyChanged reads that field directly, because an event cannot be tested for
        ''' Nothing by its own name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every data-member setter in this class calls this with its own property name as a
        ''' literal string. The sub is Protected, so subclasses can raise notifications for their
        ''' own members too.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The handler is copied to a local before the check. A listener removed on another
            ' thread between the test and the call then cannot cause a null reference.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no listeners attached the sub returns without creating an event-args object, so
            ' setters on an unobserved instance cost only the comparison and the assignment.
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the setter's thread, before the setter returns. If
                ' a handler throws, the exception leaves the setter after the new value has
                ' already been stored.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="resultAlerta", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class resultAlerta
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements of an incoming resultAlerta that the contract does not declare, under the
        ''' same round-trip and binary-serialization rules as in DadosSessao.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' resultAlerta carries the outcome of an alert. code and message have no Order, so they
        ''' are written first, by name, ahead of EnviaEmail (2), EmailCritico (3) and CodigoAlerta
        ''' (4).
        ''' </summary>
        Private codeField As Integer
        
        ''' <summary>
        ''' messageField is the only reference-type field in resultAlerta; every other field is a
        ''' required value type.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private messageField As String
        
        ''' <summary>
        ''' Both Boolean flags are IsRequired and always sent. A False here was sent as False and
        ''' never stands for a missing value.
        ''' </summary>
        Private EnviaEmailField As Boolean
        
        ''' <summary>
        ''' EmailCriticoField is independent of EnviaEmailField. Nothing in this class ties one to
        ''' the other, so a result can carry EmailCritico True with EnviaEmail False.
        ''' </summary>
        Private EmailCriticoField As Boolean
        
        ''' <summary>
        ''' CodigoAlertaField is separate from codeField. Both are required integers, and the class
        ''' keeps no link between their values.
        ''' </summary>
        Private CodigoAlertaField As Integer
        
        <Global.System.ComponentModel.Browsable(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns the store the serializer filled on the last read, or Nothing for an
                ' instance built in code.
                Return Me.extensionDataField
            End Get
            Set
                ' Assigning Nothing discards any unknown elements, so they are not echoed back if
                ' this instance is serialized again.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' code is required, so a result without it fails to deserialize rather than reading as 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property code() As Integer
            Get
                ' A new instance returns 0, which is also what a sender that set nothing
                ' transmits, since the member is always written.
                Return Me.codeField
            End Get
            Set
                ' Value comparison: assigning 5 over 5 does nothing, while assigning 6 over 5
                ' stores 6 and raises PropertyChanged for code.
                If (Me.codeField.Equals(value) <> true) Then
                    Me.codeField = value
                    Me.RaisePropertyChanged("code")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' message is omitted when Nothing, so callers must allow for a Nothing message even when
        ''' code is set.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property message() As String
            Get
                ' Returns Nothing both when the result had no message element and when a message
                ' was cleared in code; the two cases cannot be told apart.
                Return Me.messageField
            End Get
            Set
                ' Reference test, so a message read from the wire always counts as new, even when
                ' its text matches the old one.
                If (Object.ReferenceEquals(Me.messageField, value) <> true) Then
                    Me.messageField = value
                    Me.RaisePropertyChanged("message")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With Order 2 this element comes straight after the unordered pair code and message,
        ''' whose name order puts code first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property EnviaEmail() As Boolean
            Get
                Return Me.EnviaEmailField
            End Get
            Set
                ' Booleans compare by value: setting True twice in a row raises one event, for the
                ' first change only.
                If (Me.EnviaEmailField.Equals(value) <> true) Then
                    Me.EnviaEmailField = value
                    Me.RaisePropertyChanged("EnviaEmail")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' EmailCritico sits between EnviaEmail and CodigoAlerta in the element sequence. Moving
        ''' its Order past 4 would reorder the message and break the schema match.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=3)>  _
        Public Property EmailCritico() As Boolean
            Get
                Return Me.EmailCriticoField
            End Get
            Set
                If (Me.EmailCriticoField.Equals(value) <> true) Then
                    Me.EmailCriticoField = value
                    Me.RaisePropertyChanged("EmailCritico")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 makes this the final element of resultAlerta.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=4)>  _
        Public Property CodigoAlerta() As Integer
            Get
                Return Me.CodigoAlertaField
            End Get
            Set
                ' Same value comparison as code. The event names CodigoAlerta, not code, so
                ' listeners can tell the two integers apart.
                If (Me.CodigoAlertaField.Equals(value) <> true) Then
                    Me.CodigoAlertaField = value
                    Me.RaisePropertyChanged("CodigoAlerta")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Backed by the hidden PropertyChangedEvent field, one per resultAlerta instance.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Returns at once when nothing is subscribed, which is the case for a result the
            ' serializer has just built.
            If (Not (propertyChanged) Is Nothing) Then
                ' The handler receives this instance as sender and the literal property name
                ' passed by the setter.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="clsSistemaCliente", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class clsSistemaCliente
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps undeclared incoming elements, as in the other two contract classes.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' clsSistemaCliente sets no Order on any member, so elements are written in name order:
        ''' CodigoCliente, DataParada, SistemaEmExecucao, teste2. Renaming a member moves it in that
        ''' sequence. CodigoCliente is a 64-bit Long, so the service side must accept values beyond
        ''' the Integer range.
        ''' </summary>
        Private CodigoClienteField As Long
        
        Private DataParadaField As Date
        
        ''' <summary>
        ''' SistemaEmExecucaoField defaults to False. DataParadaField is not tied to it, so the
        ''' class accepts both fields in any combination.
        ''' </summary>
        Private SistemaEmExecucaoField As Boolean
        
        ''' <summary>
        ''' teste2Field is the only reference-type field here and the only one that can be absent
        ''' from the message.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private teste2Field As String
        
        <Global.System.ComponentModel.Browsable(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' The serializer assigns this during a read, replacing any store held from before.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Order, CodigoCliente sorts first by name, so it is the first element of
        ''' clsSistemaCliente.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property CodigoCliente() As Long
            Get
                ' Returns a Long. Passing it to an Integer, such as the CodigoCliente of the
                ' SistemaCliente request, needs a narrowing conversion, and CInt throws
                ' OverflowException above Integer.MaxValue (2147483647).
                Return Me.CodigoClienteField
            End Get
            Set
                ' Long Equals compares the 64-bit values, so assigning 42 over 42 raises nothing.
                If (Me.CodigoClienteField.Equals(value) <> true) Then
                    Me.CodigoClienteField = value
                    Me.RaisePropertyChanged("CodigoCliente")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DataParada is required and always sent. If it is never assigned, it carries
        ''' Date.MinValue rather than no date, so a running system still reports a stop date.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property DataParada() As Date
            Get
                ' Returns the stored Date with its Kind. The serializer writes that Kind into the
                ' text, so a Local value and a UTC value with the same ticks produce different
                ' strings on the wire.
                Return Me.DataParadaField
            End Get
            Set
                ' Date Equals compares ticks only. A value that differs only in Kind (local, UTC
                ' or unspecified) raises no event and is not stored.
                If (Me.DataParadaField.Equals(value) <> true) Then
                    ' The whole value, ticks and Kind together, is replaced only when the ticks
                    ' differ.
                    Me.DataParadaField = value
                    Me.RaisePropertyChanged("DataParada")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property SistemaEmExecucao() As Boolean
            Get
                ' Returns False for an instance nothing has set.
                Return Me.SistemaEmExecucaoField
            End Get
            Set
                ' The flag is written even when False, because IsRequired forces every value-type
                ' member onto the wire.
                If (Me.SistemaEmExecucaoField.Equals(value) <> true) Then
                    ' Stored first, then announced, the same order every data-member setter in
                    ' these classes follows.
                    Me.SistemaEmExecucaoField = value
                    Me.RaisePropertyChanged("SistemaEmExecucao")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' teste2 is optional and omitted when Nothing, unlike the three required members above it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property teste2() As String
            Get
                ' Nothing when the element was absent from the message or when no value was ever
                ' set.
                Return Me.teste2Field
            End Get
            Set
                ' Moving between Nothing and an empty string raises an event and switches the
                ' element between omitted and written empty.
                If (Object.ReferenceEquals(Me.teste2Field, value) <> true) Then
                    Me.teste2Field = value
                    Me.RaisePropertyChanged("teste2")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The hidden PropertyChangedEvent field backs this event and is read by
        ''' RaisePropertyChanged below.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no listener no event is raised, but the setters have still stored their values.
            If (Not (propertyChanged) Is Nothing) Then
                ' Raised synchronously, so a throwing handler surfaces in the setter that made the
                ' change.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ' Contratos de mensagem das operações (corpo SOAP document/literal em http://tempuri.org/).
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaVersaoExecutavelRequest
        
        ''' <summary>
        ''' With IsWrapped False no extra wrapper is written, so this Body member is itself the
        ''' single body element. It is named PegaVersaoExecutavel in the shared contract namespace,
        ''' and that name must match the element the service schema expects.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaVersaoExecutavel", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaVersaoExecutavelRequestBody
        
        ''' <summary>
        ''' The constructor leaves Body as Nothing; a caller fills in Body before the request is
        ''' sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' No data members, so the request element carries no child elements and the operation takes no
    ''' input values.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaVersaoExecutavelRequestBody
        
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaVersaoExecutavelResponse
        
        ''' <summary>
        ''' Response side of the same exchange. The body element must be named
        ''' PegaVersaoExecutavelResponse for the reply to be read into Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaVersaoExecutavelResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaVersaoExecutavelResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaVersaoExecutavelResponseBody
        
        ''' <summary>
        ''' Omitted when Nothing, so a reply without this element and a reply with a Nothing result
        ''' both leave the field Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public PegaVersaoExecutavelResult As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PrecisaAtualizarRequest
        
        ''' <summary>
        ''' Body element named PrecisaAtualizar, holding one string.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PrecisaAtualizar", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PrecisaAtualizarRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PrecisaAtualizarRequestBody
        
        ''' <summary>
        ''' When VersaoCliente is Nothing it is left out, and the service receives a
        ''' PrecisaAtualizar element with no children rather than an empty string.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public VersaoCliente As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PrecisaAtualizarResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PrecisaAtualizarResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PrecisaAtualizarResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PrecisaAtualizarResponseBody
        
        ''' <summary>
        ''' The result is a string, not a Boolean. Callers compare or parse its text and must handle
        ''' Nothing when the element is absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public PrecisaAtualizarResult As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaNomeAtalhoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaNomeAtalho", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaNomeAtalhoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaNomeAtalhoRequestBody
        
        ''' <summary>
        ''' Cnpj is written first (Order 0) and NomeComputador second (Order 1); swapping the Order
        ''' values reverses them in the message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public Cnpj As String
                ''' <summary>
                ''' Omitted when Nothing, like Cnpj, so either or both may be missing from the
                ''' request.
                ''' </summary>
                <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public NomeComputador As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaNomeAtalhoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaNomeAtalhoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaNomeAtalhoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaNomeAtalhoResponseBody
        
        ''' <summary>
        ''' Nothing when the reply has no result element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public PegaNomeAtalhoResult As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaCodigoClienteRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaCodigoCliente", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaCodigoClienteRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaCodigoClienteRequestBody
        
        ''' <summary>
        ''' The same Cnpj element as in PegaNomeAtalho, here the only member of the body.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public Cnpj As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaCodigoClienteResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaCodigoClienteResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaCodigoClienteResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaCodigoClienteResponseBody
        
        ''' <summary>
        ''' This Integer lacks EmitDefaultValue False, so it is always written, 0 included. It is
        ''' not IsRequired either, so a reply that lacks the element also reads as 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public PegaCodigoClienteResult As Integer
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaSessaoRDPRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaSessaoRDP", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaSessaoRDPRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaSessaoRDPRequestBody
        
        ''' <summary>
        ''' Integer with default emission, always sent, 0 included. Unlike the Long CodigoCliente of
        ''' clsSistemaCliente, it holds values only up to Integer.MaxValue.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public CodigoCliente As Integer
                ''' <summary>
                ''' Order 1 places ComputerName after CodigoCliente; it is left out when Nothing.
                ''' </summary>
                <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public ComputerName As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaSessaoRDPResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaSessaoRDPResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaSessaoRDPResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaSessaoRDPResponseBody
        
        ''' <summary>
        ''' Nothing when the reply carries no session element, so callers test it before reading
        ''' SessionId or any other property.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public PegaSessaoRDPResult As DadosSessao
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaSessaoRDP2Request
        
        ''' <summary>
        ''' Same body shape as PegaSessaoRDP but a different element name, PegaSessaoRDP2. The two
        ''' contracts are not interchangeable, because each name must match its own schema element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaSessaoRDP2", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaSessaoRDP2RequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaSessaoRDP2RequestBody
        
        ''' <summary>
        ''' Same layout as PegaSessaoRDPRequestBody: CodigoCliente is always sent, and ComputerName
        ''' only when it is not Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public CodigoCliente As Integer
                <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public ComputerName As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PegaSessaoRDP2Response
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PegaSessaoRDP2Response", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As PegaSessaoRDP2ResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PegaSessaoRDP2ResponseBody
        
        ''' <summary>
        ''' Returns the same DadosSessao contract as PegaSessaoRDP, so both replies are read by one
        ''' class and follow its element order rules.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public PegaSessaoRDP2Result As DadosSessao
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AtualizaDadosAcessoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AtualizaDadosAcesso", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AtualizaDadosAcessoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AtualizaDadosAcessoRequestBody
        
        ''' <summary>
        ''' chave is the single input of this request and is omitted from the body when Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AtualizaDadosAcessoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AtualizaDadosAcessoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AtualizaDadosAcessoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AtualizaDadosAcessoResponseBody
        
        ''' <summary>
        ''' Reply string, Nothing when the element is absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public AtualizaDadosAcessoResult As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AtualizaDadosServidorRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AtualizaDadosServidor", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AtualizaDadosServidorRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AtualizaDadosServidorRequestBody
        
        ''' <summary>
        ''' As in AtualizaDadosAcesso, only a chave string is carried. The body element name set on
        ''' the Body member is the only difference between the two requests on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AtualizaDadosServidorResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AtualizaDadosServidorResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AtualizaDadosServidorResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AtualizaDadosServidorResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public AtualizaDadosServidorResult As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class IncluiAlertaRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="IncluiAlerta", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As IncluiAlertaRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class IncluiAlertaRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class IncluiAlertaResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="IncluiAlertaResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As IncluiAlertaResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class IncluiAlertaResponseBody
        
        ''' <summary>
        ''' A resultAlerta or Nothing. Nothing means the reply had no result element; the
        ''' required-member checks of resultAlerta apply only when the element is present.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public IncluiAlertaResult As resultAlerta
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AtualizaRecursosServidorRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AtualizaRecursosServidor", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AtualizaRecursosServidorRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AtualizaRecursosServidorRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AtualizaRecursosServidorResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AtualizaRecursosServidorResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AtualizaRecursosServidorResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AtualizaRecursosServidorResponseBody
        
        ''' <summary>
        ''' Reply string, Nothing when the element is absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public AtualizaRecursosServidorResult As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AtualizaGesEmExecucaoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AtualizaGesEmExecucao", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AtualizaGesEmExecucaoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AtualizaGesEmExecucaoRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AtualizaGesEmExecucaoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AtualizaGesEmExecucaoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AtualizaGesEmExecucaoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AtualizaGesEmExecucaoResponseBody
        
        ''' <summary>
        ''' A Boolean without EmitDefaultValue False is always written. A reply missing the element
        ''' reads as False, the same as an explicit False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public AtualizaGesEmExecucaoResult As Boolean
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AtualizaVersoesGeRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AtualizaVersoesGe", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AtualizaVersoesGeRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AtualizaVersoesGeRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AtualizaVersoesGeResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="AtualizaVersoesGeResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As AtualizaVersoesGeResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AtualizaVersoesGeResponseBody
        
        ''' <summary>
        ''' Same Boolean rule as AtualizaGesEmExecucaoResult: a missing element and False read
        ''' alike.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public AtualizaVersoesGeResult As Boolean
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ConfiguraParadaParaManutencaoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ConfiguraParadaParaManutencao", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ConfiguraParadaParaManutencaoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ConfiguraParadaParaManutencaoRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ConfiguraParadaParaManutencaoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ConfiguraParadaParaManutencaoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ConfiguraParadaParaManutencaoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ConfiguraParadaParaManutencaoResponseBody
        
        ''' <summary>
        ''' Same Boolean rule: always written, and a missing element reads as False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public ConfiguraParadaParaManutencaoResult As Boolean
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SistemaClienteRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SistemaCliente", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As SistemaClienteRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class SistemaClienteRequestBody
        
        ''' <summary>
        ''' CodigoCliente here is an Integer, though clsSistemaCliente returns it as a Long, so the
        ''' value sent must fit the Integer range.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public CodigoCliente As Integer
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SistemaClienteResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SistemaClienteResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As SistemaClienteResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class SistemaClienteResponseBody
        
        ''' <summary>
        ''' Nothing when the reply has no result element. When the element is present,
        ''' clsSistemaCliente requires CodigoCliente, DataParada and SistemaEmExecucao to be in it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public SistemaClienteResult As clsSistemaCliente
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RegistraLoginLogoutRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RegistraLoginLogout", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As RegistraLoginLogoutRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class RegistraLoginLogoutRequestBody
        
        ''' <summary>
        ''' chave string, omitted when Nothing, as in the other single-chave requests.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public chave As String
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RegistraLoginLogoutResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RegistraLoginLogoutResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As RegistraLoginLogoutResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class RegistraLoginLogoutResponseBody
        
        ''' <summary>
        ''' Always written; a reply missing the element reads as False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public RegistraLoginLogoutResult As Boolean
    End Class
    
End Namespace
