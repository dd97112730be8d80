' Defines the data exchanged with the EsitoInvii operation of the EsitoInvioDatiSpesa730 contract
' and the WCF client that calls it. A caller fills a datiInput and passes it to
' EsitoInvioDatiSpesa730Client.EsitoInvii. The client wraps it in an EsitoInviiRequest message,
' sends it through the ClientBase channel and unwraps datiOutput from the EsitoInviiResponse.
' datiOutput carries outcome text for the call plus arrays of dettaglioEsitoPositivo and
' dettaglioEsitoNegativo records. Each data class is shaped by XmlSerializer attributes and raises
' PropertyChanged from every setter, so listeners learn of each assignment.
Option Strict On
Option Explicit On


Namespace SR_Ricevuta730TXT
    
    ''' <summary>
    ''' Holds a message text as plain serializable data. It inherits Object, not System.Exception,
    ''' so it cannot be thrown or caught. The brackets only escape the identifier; inside this
    ''' namespace an unqualified Exception resolves to this class, so code here that means the
    ''' system type must qualify it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class [Exception]
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for message; it stays Nothing when the element is absent from the XML.
        ''' </summary>
        Private messageField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                ' Assigns before raising, so handlers that read the property see the new value;
                ' the event fires even when the value is unchanged.
                Me.messageField = value
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters on unobserved objects
        ''' cost only the assignment. It is Protected so derived classes can signal changes to their
        ''' own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds one negative-outcome detail: a codice and descrizione pair, serialized in that order
    ''' as unqualified child elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class dettaglioEsitoNegativo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceField As String
        
        Private descrizioneField As String
        
        ''' <summary>
        ''' Order fixes the element position in the serialized XML. XmlSerializer requires Order on
        ''' every element of a class once any has it, and renumbering changes the layout the service
        ''' reads and writes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                Me.codiceField = value
                Me.RaisePropertyChanged("codice")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds one positive-outcome detail: protocollo, send date, stato and four counters,
    ''' serialized in the order 0 to 7 given on the properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class dettaglioEsitoPositivo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private protocolloField As String
        
        ''' <summary>
        ''' dataInvio is kept as the raw text from the response; no date parsing or format check
        ''' happens here.
        ''' </summary>
        Private dataInvioField As String
        
        ''' <summary>
        ''' Value-type fields default to 0, so an element missing from the response reads the same
        ''' as an explicit 0.
        ''' </summary>
        Private statoField As Integer
        
        Private descrizioneField As String
        
        ''' <summary>
        ''' The counters are Long; a value in the XML outside the Long range makes deserialization
        ''' of the whole response fail.
        ''' </summary>
        Private nInviatiField As Long
        
        Private nAccoltiField As Long
        
        Private nWarningsField As Long
        
        Private nErroriField As Long
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property protocollo() As String
            Get
                Return Me.protocolloField
            End Get
            Set
                Me.protocolloField = value
                Me.RaisePropertyChanged("protocollo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataInvio() As String
            Get
                Return Me.dataInvioField
            End Get
            Set
                Me.dataInvioField = value
                Me.RaisePropertyChanged("dataInvio")
            End Set
        End Property
        
        ''' <summary>
        ''' stato is stored exactly as received, with no mapping to named states in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property stato() As Integer
            Get
                Return Me.statoField
            End Get
            Set
                Me.statoField = value
                Me.RaisePropertyChanged("stato")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property nInviati() As Long
            Get
                Return Me.nInviatiField
            End Get
            Set
                Me.nInviatiField = value
                Me.RaisePropertyChanged("nInviati")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property nAccolti() As Long
            Get
                Return Me.nAccoltiField
            End Get
            Set
                Me.nAccoltiField = value
                Me.RaisePropertyChanged("nAccolti")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property nWarnings() As Long
            Get
                Return Me.nWarningsField
            End Get
            Set
                Me.nWarningsField = value
                Me.RaisePropertyChanged("nWarnings")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property nErrori() As Long
            Get
                Return Me.nErroriField
            End Get
            Set
                Me.nErroriField = value
                Me.RaisePropertyChanged("nErrori")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Top-level reply: esitoChiamata and descrizioneEsito describe the call as a whole, while the
    ''' two arrays list detail records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class datiOutput
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Both outcome fields are free text from the service; this class applies no code list or
        ''' validation to them.
        ''' </summary>
        Private esitoChiamataField As String
        
        Private descrizioneEsitoField As String
        
        ''' <summary>
        ''' Either array is Nothing when its wrapper element is absent, and a zero-length array when
        ''' the wrapper is present but empty, so callers must handle both cases.
        ''' </summary>
        Private esitiPositiviField() As dettaglioEsitoPositivo
        
        Private esitiNegativiField() As dettaglioEsitoNegativo
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property esitoChiamata() As String
            Get
                Return Me.esitoChiamataField
            End Get
            Set
                Me.esitoChiamataField = value
                Me.RaisePropertyChanged("esitoChiamata")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property descrizioneEsito() As String
            Get
                Return Me.descrizioneEsitoField
            End Get
            Set
                Me.descrizioneEsitoField = value
                Me.RaisePropertyChanged("descrizioneEsito")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray makes esitiPositivi a wrapper element, and XmlArrayItem names each child
        ''' dettagliEsito instead of naming it after its type; changing either name stops the
        ''' service's reply from being read into this array.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute("dettagliEsito", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property esitiPositivi() As dettaglioEsitoPositivo()
            Get
                Return Me.esitiPositiviField
            End Get
            Set
                Me.esitiPositiviField = value
                Me.RaisePropertyChanged("esitiPositivi")
            End Set
        End Property
        
        ''' <summary>
        ''' With no name given, each child of esitiNegativi is named after its type,
        ''' dettaglioEsitoNegativo. IsNullable false means Nothing entries are left out rather than
        ''' written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property esitiNegativi() As dettaglioEsitoNegativo()
            Get
                Return Me.esitiNegativiField
            End Get
            Set
                Me.esitiNegativiField = value
                Me.RaisePropertyChanged("esitiNegativi")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request body: all seven fields are strings sent in the order 0 to 6, so the dates,
    ''' protocollo and opzionale values go out exactly as the caller formats them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class datiInput
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Fields left as Nothing are omitted from the XML rather than sent as empty elements.
        ''' </summary>
        Private pinCodeField As String
        
        ''' <summary>
        ''' dataInizio and dataFine are plain strings; nothing here checks their format or that the
        ''' start comes before the end.
        ''' </summary>
        Private dataInizioField As String
        
        Private dataFineField As String
        
        Private protocolloField As String
        
        Private opzionale1Field As String
        
        Private opzionale2Field As String
        
        Private opzionale3Field As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property pinCode() As String
            Get
                Return Me.pinCodeField
            End Get
            Set
                Me.pinCodeField = value
                Me.RaisePropertyChanged("pinCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataInizio() As String
            Get
                Return Me.dataInizioField
            End Get
            Set
                Me.dataInizioField = value
                Me.RaisePropertyChanged("dataInizio")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property dataFine() As String
            Get
                Return Me.dataFineField
            End Get
            Set
                Me.dataFineField = value
                Me.RaisePropertyChanged("dataFine")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property protocollo() As String
            Get
                Return Me.protocolloField
            End Get
            Set
                Me.protocolloField = value
                Me.RaisePropertyChanged("protocollo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property opzionale1() As String
            Get
                Return Me.opzionale1Field
            End Get
            Set
                Me.opzionale1Field = value
                Me.RaisePropertyChanged("opzionale1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property opzionale2() As String
            Get
                Return Me.opzionale2Field
            End Get
            Set
                Me.opzionale2Field = value
                Me.RaisePropertyChanged("opzionale2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property opzionale3() As String
            Get
                Return Me.opzionale3Field
            End Get
            Set
                Me.opzionale3Field = value
                Me.RaisePropertyChanged("opzionale3")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message contract: IsWrapped puts DatiInputRichiesta inside an EsitoInvii element in
    ''' the service's namespace, and that wrapper name must match what the service expects for this
    ''' operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=true, WrapperName:="EsitoInvii", WrapperNamespace:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class EsitoInviiRequest
        
        ''' <summary>
        ''' Sole body member; its element is unqualified, so it carries no namespace even though the
        ''' wrapper does.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public DatiInputRichiesta As ZennoVo.SR_Ricevuta730TXT.datiInput
        
        ''' <summary>
        ''' The parameterless constructor lets the serializer create the message before it fills the
        ''' member.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal DatiInputRichiesta As ZennoVo.SR_Ricevuta730TXT.datiInput)
            MyBase.New
            Me.DatiInputRichiesta = DatiInputRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' Response message contract: the reply body is read from an EsitoInviiResponse wrapper holding
    ''' one DatiOutputRichiesta element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=true, WrapperName:="EsitoInviiResponse", WrapperNamespace:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class EsitoInviiResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public DatiOutputRichiesta As ZennoVo.SR_Ricevuta730TXT.datiOutput
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The client only reads DatiOutputRichiesta from a received response; this constructor
        ''' builds one with the body already set.
        ''' </summary>
        Public Sub New(ByVal DatiOutputRichiesta As ZennoVo.SR_Ricevuta730TXT.datiOutput)
            MyBase.New
            Me.DatiOutputRichiesta = DatiOutputRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' Client for the EsitoInvioDatiSpesa730 contract, with the usual ClientBase constructor set.
    ''' Each instance owns one channel, which should be closed or aborted when the caller is done.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class EsitoInvioDatiSpesa730Client
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.SR_Ricevuta730TXT.EsitoInvioDatiSpesa730)
        Implements ZennoVo.SR_Ricevuta730TXT.EsitoInvioDatiSpesa730
        
        ''' <summary>
        ''' Reads the one endpoint configured for this contract; ClientBase throws if the
        ''' configuration has none or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The string address replaces the address of the named endpoint, while its binding and
        ''' behaviors still come from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file, because the binding and address come entirely from the
        ''' caller.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function SR_Ricevuta730TXT_EsitoInvioDatiSpesa730_EsitoInvii(ByVal request As ZennoVo.SR_Ricevuta730TXT.EsitoInviiRequest) As ZennoVo.SR_Ricevuta730TXT.EsitoInviiResponse Implements ZennoVo.SR_Ricevuta730TXT.EsitoInvioDatiSpesa730.EsitoInvii
            ' Channel opens on first use; communication errors and SOAP faults from the service
            ' are thrown from this call.
            Return MyBase.Channel.EsitoInvii(request)
        End Function
        
        ''' <summary>
        ''' Wraps datiInput in a request message and returns only DatiOutputRichiesta, so callers
        ''' never handle the message classes. For example, a datiInput with protocollo set becomes
        ''' EsitoInviiRequest.DatiInputRichiesta, and the reply's datiOutput is returned as is.
        ''' </summary>
        Public Function EsitoInvii(ByVal DatiInputRichiesta As ZennoVo.SR_Ricevuta730TXT.datiInput) As ZennoVo.SR_Ricevuta730TXT.datiOutput
            Dim inValue As ZennoVo.SR_Ricevuta730TXT.EsitoInviiRequest = New ZennoVo.SR_Ricevuta730TXT.EsitoInviiRequest()
            inValue.DatiInputRichiesta = DatiInputRichiesta
            ' The cast dispatches to the interface implementation above, because the public
            ' EsitoInvii overload takes datiInput, not the request message.
            Dim retVal As ZennoVo.SR_Ricevuta730TXT.EsitoInviiResponse = CType(Me,ZennoVo.SR_Ricevuta730TXT.EsitoInvioDatiSpesa730).EsitoInvii(inValue)
            Return retVal.DatiOutputRichiesta
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function SR_Ricevuta730TXT_EsitoInvioDatiSpesa730_EsitoInviiAsync(ByVal request As ZennoVo.SR_Ricevuta730TXT.EsitoInviiRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_Ricevuta730TXT.EsitoInviiResponse) Implements ZennoVo.SR_Ricevuta730TXT.EsitoInvioDatiSpesa730.EsitoInviiAsync
            Return MyBase.Channel.EsitoInviiAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike EsitoInvii, this returns a task for the whole response; callers read
        ''' DatiOutputRichiesta after awaiting it.
        ''' </summary>
        Public Function EsitoInviiAsync(ByVal DatiInputRichiesta As ZennoVo.SR_Ricevuta730TXT.datiInput) As System.Threading.Tasks.Task(Of ZennoVo.SR_Ricevuta730TXT.EsitoInviiResponse)
            Dim inValue As ZennoVo.SR_Ricevuta730TXT.EsitoInviiRequest = New ZennoVo.SR_Ricevuta730TXT.EsitoInviiRequest()
            inValue.DatiInputRichiesta = DatiInputRichiesta
            Return CType(Me,ZennoVo.SR_Ricevuta730TXT.EsitoInvioDatiSpesa730).EsitoInviiAsync(inValue)
        End Function
    End Class
End Namespace
