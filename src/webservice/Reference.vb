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
                Return Me.extensionDataField
            End Get
            Set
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
                Return Me.NomeServidorDadosField
            End Get
            Set
                ' ReferenceEquals compares string instances, not text. Assigning equal text held
                ' in another instance still raises PropertyChanged, while assigning Nothing over
                ' Nothing does not.
                If (Object.ReferenceEquals(Me.NomeServidorDadosField, value) <> true) Then
                    Me.NomeServidorDadosField = value
                    Me.RaisePropertyChanged("NomeServidorDados")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property NomeServidorTS() As String
            Get
                Return Me.NomeServidorTSField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NomeServidorTSField, value) <> true) Then
                    Me.NomeServidorTSField = value
                    Me.RaisePropertyChanged("NomeServidorTS")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property IP() As String
            Get
                Return Me.IPField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IPField, value) <> true) Then
                    Me.IPField = value
                    Me.RaisePropertyChanged("IP")
                End If
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=4)>  _
        Public Property SessionId() As Integer
            Get
                Return Me.SessionIdField
            End Get
            Set
                ' Integer Equals compares values, so setting the number already held raises no
                ' event.
                If (Me.SessionIdField.Equals(value) <> true) Then
                    Me.SessionIdField = value
                    Me.RaisePropertyChanged("SessionId")
                End If
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=6)>  _
        Public Property PortaComunicacao() As Integer
            Get
                Return Me.PortaComunicacaoField
            End Get
            Set
                If (Me.PortaComunicacaoField.Equals(value) <> true) Then
                    Me.PortaComunicacaoField = value
                    Me.RaisePropertyChanged("PortaComunicacao")
                End If
            End Set
        End Property
        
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The handler is copied to a local before the check. A listener removed on another
            ' thread between the test and the call then cannot cause a null reference.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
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
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' resultAlerta carries the outcome of an alert. code and message have no Order, so they
        ''' are written first, by name, ahead of EnviaEmail (2), EmailCritico (3) and CodigoAlerta
        ''' (4).
        ''' </summary>
        Private codeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private messageField As String
        
        ''' <summary>
        ''' Both Boolean flags are IsRequired and always sent. A False here was sent as False and
        ''' never stands for a missing value.
        ''' </summary>
        Private EnviaEmailField As Boolean
        
        Private EmailCriticoField As Boolean
        
        Private CodigoAlertaField As Integer
        
        <Global.System.ComponentModel.Browsable(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' code is required, so a result without it fails to deserialize rather than reading as 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property code() As Integer
            Get
                Return Me.codeField
            End Get
            Set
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
                Return Me.messageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.messageField, value) <> true) Then
                    Me.messageField = value
                    Me.RaisePropertyChanged("message")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property EnviaEmail() As Boolean
            Get
                Return Me.EnviaEmailField
            End Get
            Set
                If (Me.EnviaEmailField.Equals(value) <> true) Then
                    Me.EnviaEmailField = value
                    Me.RaisePropertyChanged("EnviaEmail")
                End If
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=4)>  _
        Public Property CodigoAlerta() As Integer
            Get
                Return Me.CodigoAlertaField
            End Get
            Set
                If (Me.CodigoAlertaField.Equals(value) <> true) Then
                    Me.CodigoAlertaField = value
                    Me.RaisePropertyChanged("CodigoAlerta")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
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
        
        Private SistemaEmExecucaoField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private teste2Field As String
        
        <Global.System.ComponentModel.Browsable(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property CodigoCliente() As Long
            Get
                Return Me.CodigoClienteField
            End Get
            Set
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
                Return Me.DataParadaField
            End Get
            Set
                ' Date Equals compares ticks only. A value that differs only in Kind (local, UTC
                ' or unspecified) raises no event and is not stored.
                If (Me.DataParadaField.Equals(value) <> true) Then
                    Me.DataParadaField = value
                    Me.RaisePropertyChanged("DataParada")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property SistemaEmExecucao() As Boolean
            Get
                Return Me.SistemaEmExecucaoField
            End Get
            Set
                ' The flag is written even when False, because IsRequired forces every value-type
                ' member onto the wire.
                If (Me.SistemaEmExecucaoField.Equals(value) <> true) Then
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
                Return Me.teste2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.teste2Field, value) <> true) Then
                    Me.teste2Field = value
                    Me.RaisePropertyChanged("teste2")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
