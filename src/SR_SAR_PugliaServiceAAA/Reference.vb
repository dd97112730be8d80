Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports System.ComponentModel

Namespace SR_SAR_PugliaServiceAAA
    
    ''' <summary>
    ''' Root of the returned data, reached through getRuoliStruttureOperatoreResponseBody.[return].
    ''' Because it implements IExtensibleDataObject, the DataContractSerializer keeps any XML
    ''' elements this class does not declare in ExtensionData, so they are written back if the
    ''' object is serialized again.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="ruoliStruttureOperatoreResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"), _
     System.SerializableAttribute()> _
    Public Class ruoliStruttureOperatoreResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from binary serialization, which the Serializable attribute enables. The data
        ''' contract serializer still fills it through the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()> _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Marked optional so binary deserialization of a stream that lacks this field leaves it
        ''' Nothing instead of failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private elencoIncarichiField As elencoIncarichi
        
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
        ''' With EmitDefaultValue false, a Nothing list is left out of the XML entirely rather than
        ''' written as a nil element. An empty but non-Nothing list is still written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property elencoIncarichi() As elencoIncarichi
            Get
                Return Me.elencoIncarichiField
            End Get
            Set
                ' The comparison is by reference, not by content. Assigning the same list instance
                ' raises no event, but a new list with identical items does. Assigning Nothing
                ' over Nothing raises nothing.
                If (Object.ReferenceEquals(Me.elencoIncarichiField, value) <> true) Then
                    Me.elencoIncarichiField = value
                    Me.RaisePropertyChanged("elencoIncarichi")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised synchronously on the setter's thread. VB's RaiseEvent does nothing when no
        ''' handler is attached, so the setters may call this freely.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' List contract whose items each serialize as an element named incarico. The data contract
    ''' serializer sees no order or uniqueness rule, so items keep list order and duplicates are
    ''' allowed.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="elencoIncarichi", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="incarico"),  _
     System.SerializableAttribute()>  _
    Public Class elencoIncarichi
        Inherits System.Collections.Generic.List(Of incarico)
        
    End Class
    
    ''' <summary>
    ''' One entry of elencoIncarichi. It has three code/description string pairs, all optional, so
    ''' any of them may be Nothing after deserialization when the service omits the element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="incarico", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class incarico
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds unknown incarico elements for round-tripping. It is skipped by binary
        ''' serialization for the same reason as in ruoliStruttureOperatoreResponse.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codAmministrazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codRuoloIstituzionaleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codStrutturaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descAmministrazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descRuoloIstituzionaleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descStrutturaField As String
        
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
        ''' Nothing is omitted from outgoing XML. A missing element on input leaves the property
        ''' Nothing, not an empty string.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codAmministrazione() As String
            Get
                Return Me.codAmministrazioneField
            End Get
            Set
                ' Strings are compared by reference here. Setting "A" and then another "A"
                ' instance built at run time raises PropertyChanged again, while reassigning the
                ' same instance does not.
                If (Object.ReferenceEquals(Me.codAmministrazioneField, value) <> true) Then
                    Me.codAmministrazioneField = value
                    Me.RaisePropertyChanged("codAmministrazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codRuoloIstituzionale() As String
            Get
                Return Me.codRuoloIstituzionaleField
            End Get
            Set
                ' Same reference-based change check as codAmministrazione. Equal text held in a
                ' different string instance still counts as a change.
                If (Object.ReferenceEquals(Me.codRuoloIstituzionaleField, value) <> true) Then
                    Me.codRuoloIstituzionaleField = value
                    Me.RaisePropertyChanged("codRuoloIstituzionale")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codStruttura() As String
            Get
                Return Me.codStrutturaField
            End Get
            Set
                ' Same reference-based check. Only the name passed to RaisePropertyChanged differs
                ' between these setters, so a renamed property needs its string updated too.
                If (Object.ReferenceEquals(Me.codStrutturaField, value) <> true) Then
                    Me.codStrutturaField = value
                    Me.RaisePropertyChanged("codStruttura")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descAmministrazione() As String
            Get
                Return Me.descAmministrazioneField
            End Get
            Set
                ' Same reference-based check; the event carries the name "descAmministrazione".
                If (Object.ReferenceEquals(Me.descAmministrazioneField, value) <> true) Then
                    Me.descAmministrazioneField = value
                    Me.RaisePropertyChanged("descAmministrazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descRuoloIstituzionale() As String
            Get
                Return Me.descRuoloIstituzionaleField
            End Get
            Set
                ' Same reference-based check; the event carries the name "descRuoloIstituzionale".
                If (Object.ReferenceEquals(Me.descRuoloIstituzionaleField, value) <> true) Then
                    Me.descRuoloIstituzionaleField = value
                    Me.RaisePropertyChanged("descRuoloIstituzionale")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descStruttura() As String
            Get
                Return Me.descStrutturaField
            End Get
            Set
                ' Same reference-based check; the event carries the name "descStruttura".
                If (Object.ReferenceEquals(Me.descStrutturaField, value) <> true) Then
                    Me.descStrutturaField = value
                    Me.RaisePropertyChanged("descStruttura")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' With IsWrapped false, no extra wrapper element is added around the SOAP body. The Body
    ''' member itself becomes the body's root element, named getRuoliStruttureOperatore.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class getRuoliStruttureOperatoreRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getRuoliStruttureOperatore", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Order:=0)>  _
        Public Body As getRuoliStruttureOperatoreRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Lets callers build the message in one step. The parameterless constructor leaves Body
        ''' Nothing until it is set.
        ''' </summary>
        Public Sub New(ByVal Body As getRuoliStruttureOperatoreRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/")>  _
    Public Class getRuoliStruttureOperatoreRequestBody
        
        ''' <summary>
        ''' The only request field. When it is Nothing, EmitDefaultValue false leaves the
        ''' codFiscaleOperatore element out of the request instead of sending an empty or nil value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public codFiscaleOperatore As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal codFiscaleOperatore As String)
            MyBase.New
            Me.codFiscaleOperatore = codFiscaleOperatore
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped response message; its single body member is the element
    ''' getRuoliStruttureOperatoreResponse.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class getRuoliStruttureOperatoreResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getRuoliStruttureOperatoreResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Order:=0)>  _
        Public Body As getRuoliStruttureOperatoreResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As getRuoliStruttureOperatoreResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/")>  _
    Public Class getRuoliStruttureOperatoreResponseBody
        
        ''' <summary>
        ''' Brackets escape the Visual Basic keyword return, so the member maps to an element
        ''' literally named return. It stays Nothing when the response omits that element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public [return] As ruoliStruttureOperatoreResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As ruoliStruttureOperatoreResponse)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Proxy over ClientBase, which creates and owns the channel. Each constructor only picks how
    ''' the endpoint is configured and passes that choice to the base class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class AAAClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.SR_SAR_PugliaServiceAAA.AAA)
        Implements ZennoVo.SR_SAR_PugliaServiceAAA.AAA
        
        ''' <summary>
        ''' Takes the endpoint for this contract from the application configuration file.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the binding and behaviours of the named configuration entry, but replaces its
        ''' address with remoteAddress.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file: the caller supplies both the binding and the address in
        ''' code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SR_SAR_PugliaServiceAAA_AAA_getRuoliStruttureOperatore(ByVal request As ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreRequest) As ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreResponse Implements ZennoVo.SR_SAR_PugliaServiceAAA.AAA.getRuoliStruttureOperatore
            Return MyBase.Channel.getRuoliStruttureOperatore(request)
        End Function
        
        ''' <summary>
        ''' Builds the request envelope and body around the single string, sends it, and returns
        ''' only the inner ruoliStruttureOperatoreResponse. For example, passing "X" sends a body
        ''' element getRuoliStruttureOperatore containing codFiscaleOperatore "X". Communication and
        ''' fault exceptions from the channel propagate to the caller.
        ''' </summary>
        Public Function getRuoliStruttureOperatore(ByVal codFiscaleOperatore As String) As ZennoVo.SR_SAR_PugliaServiceAAA.ruoliStruttureOperatoreResponse
            Dim inValue As ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreRequest = New ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreRequest()
            inValue.Body = New ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreRequestBody()
            inValue.Body.codFiscaleOperatore = codFiscaleOperatore
            ' The cast is needed because the interface method is implemented under the longer
            ' public name above. Calling through AAA reaches that implementation and therefore the
            ' channel.
            Dim retVal As ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreResponse = CType(Me,ZennoVo.SR_SAR_PugliaServiceAAA.AAA).getRuoliStruttureOperatore(inValue)
            ' Returns Nothing when the response carries no return element.
            Return retVal.Body.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SR_SAR_PugliaServiceAAA_AAA_getRuoliStruttureOperatoreAsync(ByVal request As ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreResponse) Implements ZennoVo.SR_SAR_PugliaServiceAAA.AAA.getRuoliStruttureOperatoreAsync
            Return MyBase.Channel.getRuoliStruttureOperatoreAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same request as the synchronous overload, but returns the whole response
        ''' message rather than its inner value. The caller must read Body.[return] once the task
        ''' completes.
        ''' </summary>
        Public Function getRuoliStruttureOperatoreAsync(ByVal codFiscaleOperatore As String) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreResponse)
            Dim inValue As ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreRequest = New ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreRequest()
            inValue.Body = New ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreRequestBody()
            inValue.Body.codFiscaleOperatore = codFiscaleOperatore
            ' The task comes from the channel's asynchronous operation; errors surface when it is
            ' awaited, not at this call.
            Return CType(Me,ZennoVo.SR_SAR_PugliaServiceAAA.AAA).getRuoliStruttureOperatoreAsync(inValue)
        End Function
    End Class
    
End Namespace
