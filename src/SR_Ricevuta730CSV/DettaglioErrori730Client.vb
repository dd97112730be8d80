' Client side of a service operation that sends a datiInput and gets back a datiOutput holding a
' call outcome string, positive results and a list of negative details. A caller passes datiInput
' to DettaglioErrori or DettaglioErroriAsync on DettaglioErrori730Client. That method wraps it in
' a DettaglioErroriRequest and dispatches through the DettaglioErrori730 interface to the channel
' that ClientBase creates. Only the synchronous path unwraps the DettaglioErroriResponse. The data
' classes raise PropertyChanged from every setter, so each assigned or deserialized value notifies
' listeners.
Option Strict On
Option Explicit On


Namespace SR_Ricevuta730CSV
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dettaglioerrori.p730.sanita.sogei.it/")>  _
    Public Class datiOutput
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The backing fields are written only by their property setters, so every change made
        ''' through a property raises PropertyChanged; writing a field directly skips the
        ''' notification.
        ''' </summary>
        Private esitoChiamataField As String
        
        Private esitiPositiviField As esitiPositivi
        
        ''' <summary>
        ''' The array reference is stored as given, so the caller and this object share the same
        ''' elements, and editing an item in place raises no event.
        ''' </summary>
        Private esitiNegativiField() As dettaglioEsitoNegativo
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property esitoChiamata() As String
            Get
                ' Order:=0 puts esitoChiamata first; XmlSerializer fails on a type where some
                ' serialized members carry an Order and others do not, so a new property needs the
                ' next Order number.
                Return Me.esitoChiamataField
            End Get
            Set
                Me.esitoChiamataField = value
                ' The setter notifies unconditionally, so assigning the same value twice raises
                ' two events.
                Me.RaisePropertyChanged("esitoChiamata")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property esitiPositivi() As esitiPositivi
            Get
                Return Me.esitiPositiviField
            End Get
            Set
                Me.esitiPositiviField = value
                Me.RaisePropertyChanged("esitiPositivi")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property esitiNegativi() As dettaglioEsitoNegativo()
            Get
                ' XmlArray writes an esitiNegativi wrapper element with one child per item; when
                ' the reply lacks the wrapper this stays Nothing rather than an empty array.
                Return Me.esitiNegativiField
            End Get
            Set
                Me.esitiNegativiField = value
                Me.RaisePropertyChanged("esitiNegativi")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared as the implementation of INotifyPropertyChanged so that binding code can
        ''' subscribe through the interface.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached; the name strings passed by the
            ' setters must match the property names, because listeners filter on them.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DettaglioErrori", WrapperNamespace:="http://dettaglioerrori.p730.sanita.sogei.it/", IsWrapped:=true),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class DettaglioErroriRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://dettaglioerrori.p730.sanita.sogei.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public DatiInputRichiesta As datiInput
        
        '''<remarks/>
        Public Sub New()
            ' The parameterless form leaves DatiInputRichiesta as Nothing and lets the request be
            ' filled afterwards, as DettaglioErrori does.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal DatiInputRichiesta As datiInput)
            MyBase.New
            ' The wrapped MessageContract puts this member inside a DettaglioErrori element in the
            ' message body.
            Me.DatiInputRichiesta = DatiInputRichiesta
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DettaglioErroriResponse", WrapperNamespace:="http://dettaglioerrori.p730.sanita.sogei.it/", IsWrapped:=true),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class DettaglioErroriResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://dettaglioerrori.p730.sanita.sogei.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public DatiOutputRichiesta As datiOutput
        
        '''<remarks/>
        Public Sub New()
            ' The reply body is a DettaglioErroriResponse element whose single member is read into
            ' DatiOutputRichiesta.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal DatiOutputRichiesta As datiOutput)
            MyBase.New
            Me.DatiOutputRichiesta = DatiOutputRichiesta
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DettaglioErrori730Client
        Inherits System.ServiceModel.ClientBase(Of DettaglioErrori730)
        Implements DettaglioErrori730
        
        '''<remarks/>
        Public Sub New()
            ' Takes the endpoint from configuration that matches the DettaglioErrori730 contract.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' Selects a named endpoint entry from configuration when several exist.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' The binding still comes from the named configuration entry; only the address is
            ' replaced by this string.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Reads no configuration: the binding and the address are both supplied in code.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SR_Ricevuta730CSV_DettaglioErrori730_DettaglioErrori(ByVal request As DettaglioErroriRequest) As DettaglioErroriResponse Implements DettaglioErrori730.DettaglioErrori
            ' Interface implementation that hands the wrapped request to the ClientBase channel
            ' and blocks until the reply is deserialized.
            Return MyBase.Channel.DettaglioErrori(request)
        End Function
        
        '''<remarks/>
        Public Function DettaglioErrori(ByVal DatiInputRichiesta As datiInput) As datiOutput
            Dim inValue As DettaglioErroriRequest = New DettaglioErroriRequest()
            inValue.DatiInputRichiesta = DatiInputRichiesta
            ' The cast routes the call through the interface member above, so the wrapper method
            ' and direct interface callers share one channel call.
            Dim retVal As DettaglioErroriResponse = CType(Me, DettaglioErrori730).DettaglioErrori(inValue)
            ' Unwraps the body without checking it; the caller must read esitoChiamata and the
            ' result lists itself.
            Return retVal.DatiOutputRichiesta
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SR_Ricevuta730CSV_DettaglioErrori730_DettaglioErroriAsync(ByVal request As DettaglioErroriRequest) As System.Threading.Tasks.Task(Of DettaglioErroriResponse) Implements DettaglioErrori730.DettaglioErroriAsync
            ' Asynchronous counterpart of the forwarding above; the returned task completes when
            ' the reply arrives.
            Return MyBase.Channel.DettaglioErroriAsync(request)
        End Function
        
        '''<remarks/>
        Public Function DettaglioErroriAsync(ByVal DatiInputRichiesta As datiInput) As System.Threading.Tasks.Task(Of DettaglioErroriResponse)
            Dim inValue As DettaglioErroriRequest = New DettaglioErroriRequest()
            inValue.DatiInputRichiesta = DatiInputRichiesta
            ' Unlike DettaglioErrori, this returns the response wrapper, so callers must read
            ' DatiOutputRichiesta after awaiting.
            Return CType(Me, DettaglioErrori730).DettaglioErroriAsync(inValue)
        End Function
    End Class
End Namespace
