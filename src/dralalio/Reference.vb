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
        
        Private GeEmExecucaoField As Boolean
        
        Private DataUltimoBackupField As Date
        
        '''<summary>
        '''Retrieves the serialization information associated with this instance.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Deserialization fails if the reply omits this member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property GeEmExecucao() As Boolean
            Get
                Return Me.GeEmExecucaoField
            End Get
            Set
                ' PropertyChanged fires only when the value actually changes.
                If (Me.GeEmExecucaoField.Equals(value) <> true) Then
                    Me.GeEmExecucaoField = value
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
                Return Me.DataUltimoBackupField
            End Get
            Set
                If (Me.DataUltimoBackupField.Equals(value) <> true) Then
                    Me.DataUltimoBackupField = value
                    Me.RaisePropertyChanged("DataUltimoBackup")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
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
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UsuarioExiste", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As UsuarioExisteRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As UsuarioExisteRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
End Namespace
