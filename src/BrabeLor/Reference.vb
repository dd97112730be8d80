' Defines two data contracts, Prescription and Ack, and LabServiceClient, a proxy that sends an
' INREvent or an INRResut through its ClientBase channel and returns an Ack. Prescription and Ack
' hold their state in private fields. Their property setters assign only when the value differs,
' and only then raise PropertyChanged. Each contract class also keeps an ExtensionData slot where
' the serializer puts members it cannot map, so those members go back out when the object is
' serialized again.
Option Strict On
Option Explicit On


Namespace BrabeLor
    
    ''' <summary>
    ''' Serialized messages use the contract Name and Namespace, not the class name, so renaming the
    ''' class leaves the wire format unchanged, while changing Name does not.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="Prescription", [Namespace]:="http://schemas.datacontract.org/2004/07/InteropService.Models"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class Prescription
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this out of the binary formatter path opened by Serializable, so
        ''' unknown members survive a data contract round trip only.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization of a payload lacking this field succeed. The
        ''' field is then left at its default: False for Digital, Nothing for ID, 0 for the counts
        ''' and Date.MinValue for IssueDate.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DigitalField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private INRItemsCountField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private INRItemsUsedField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IssueDateField As Date
        
        ''' <summary>
        ''' Its setter raises no change notification, unlike the data members below.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Name or Order given, each data member is written under its property name, and
        ''' DataContractSerializer orders such members alphabetically.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Digital() As Boolean
            Get
                Return Me.DigitalField
            End Get
            Set
                ' Boolean.Equals compares values, so assigning the current value raises nothing,
                ' while True to False raises one Digital notification.
                If (Me.DigitalField.Equals(value) <> true) Then
                    Me.DigitalField = value
                    Me.RaisePropertyChanged("Digital")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ID() As String
            Get
                Return Me.IDField
            End Get
            Set
                ' ReferenceEquals compares identity, not text: a distinct String instance with the
                ' same characters still counts as a change and raises ID, but Nothing over Nothing
                ' does not.
                If (Object.ReferenceEquals(Me.IDField, value) <> true) Then
                    Me.IDField = value
                    Me.RaisePropertyChanged("ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property INRItemsCount() As Short
            Get
                Return Me.INRItemsCountField
            End Get
            Set
                ' Short keeps the count within -32768 to 32767; writing 3 over 3 raises nothing.
                If (Me.INRItemsCountField.Equals(value) <> true) Then
                    Me.INRItemsCountField = value
                    Me.RaisePropertyChanged("INRItemsCount")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property INRItemsUsed() As Short
            Get
                Return Me.INRItemsUsedField
            End Get
            Set
                If (Me.INRItemsUsedField.Equals(value) <> true) Then
                    Me.INRItemsUsedField = value
                    Me.RaisePropertyChanged("INRItemsUsed")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IssueDate() As Date
            Get
                Return Me.IssueDateField
            End Get
            Set
                ' DateTime.Equals compares ticks only. Replacing a Local value with a Utc value of
                ' equal ticks therefore keeps the old Kind and raises nothing.
                If (Me.IssueDateField.Equals(value) <> true) Then
                    Me.IssueDateField = value
                    Me.RaisePropertyChanged("IssueDate")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Passes this object as sender and the given name to each subscriber; with no subscribers
        ''' RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute(Name:="Ack", [Namespace]:="http://schemas.datacontract.org/2004/07/InteropService.Models"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class Ack
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorMessageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SuccessField As Boolean
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ErrorMessage() As String
            Get
                Return Me.ErrorMessageField
            End Get
            Set
                ' An equal but distinct string raises ErrorMessage again, and nothing here ties
                ' ErrorMessage to Success.
                If (Object.ReferenceEquals(Me.ErrorMessageField, value) <> true) Then
                    Me.ErrorMessageField = value
                    Me.RaisePropertyChanged("ErrorMessage")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Success() As Boolean
            Get
                Return Me.SuccessField
            End Get
            Set
                If (Me.SuccessField.Equals(value) <> true) Then
                    Me.SuccessField = value
                    Me.RaisePropertyChanged("Success")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Each operation forwards to the ClientBase channel, so binding, address and timeouts come
    ''' from configuration or constructor arguments, not from this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class LabServiceClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.BrabeLor.ILabService)
        Implements ZennoVo.BrabeLor.ILabService
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes binding and behaviour from the named configuration entry but sends to
        ''' remoteAddress instead of the configured address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Blocks until the service replies; transport errors and service faults surface as
        ''' exceptions from the channel, not as an Ack.
        ''' </summary>
        Public Function NotifyINREvent(ByVal e As ZennoVo.BrabeLor.INREvent) As ZennoVo.BrabeLor.Ack Implements ZennoVo.BrabeLor.ILabService.NotifyINREvent
            Return MyBase.Channel.NotifyINREvent(e)
        End Function
        
        ''' <summary>
        ''' The returned Task completes with the Ack, and channel exceptions appear when it is
        ''' awaited.
        ''' </summary>
        Public Function NotifyINREventAsync(ByVal e As ZennoVo.BrabeLor.INREvent) As System.Threading.Tasks.Task(Of ZennoVo.BrabeLor.Ack) Implements ZennoVo.BrabeLor.ILabService.NotifyINREventAsync
            Return MyBase.Channel.NotifyINREventAsync(e)
        End Function
        
        Public Function UploadINRResult(ByVal result As ZennoVo.BrabeLor.INRResut) As ZennoVo.BrabeLor.Ack Implements ZennoVo.BrabeLor.ILabService.UploadINRResult
            Return MyBase.Channel.UploadINRResult(result)
        End Function
        
        Public Function UploadINRResultAsync(ByVal result As ZennoVo.BrabeLor.INRResut) As System.Threading.Tasks.Task(Of ZennoVo.BrabeLor.Ack) Implements ZennoVo.BrabeLor.ILabService.UploadINRResultAsync
            Return MyBase.Channel.UploadINRResultAsync(result)
        End Function
    End Class
End Namespace
