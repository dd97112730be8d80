' Defines the XML data types, SOAP message wrappers and WCF client for the insertion operation of
' a remote test service. A caller fills an InserimentoTestSierologicoRichiesta, optionally with
' opzioniType entries, and passes it to inserimentoTestSierologicoPTClient. The client wraps it in
' an inserimentoTestSierologicoRequest and sends it over the channel, and the reply arrives as an
' inserimentoTestSierologicoResponse carrying an InserimentoTestSierologicoRicevuta. The three
' data classes share one pattern: a private backing field per property, XmlElement Order
' attributes that fix element sequence, and a setter that raises PropertyChanged after storing the
' value.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace SR_COV19_STS_Inserimento
    
    ''' <summary>
    ''' Request body sent to the insertion operation. AnonymousType means the schema declares no
    ''' named type for it; the element name and namespace come from the message body member that
    ''' carries it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://inserimentotestsierologicorichiesta.xsd.sanita.finanze.it")>  _
    Public Class InserimentoTestSierologicoRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private idUtenteRichiedenteField As String
        
        Private cfMedicoTitolareField As String
        
        Private pinCodeUtenteField As String
        
        Private cfAssistitoField As String
        
        ''' <summary>
        ''' The date is carried as a plain string; no format is enforced or parsed here, so the text
        ''' is sent exactly as set.
        ''' </summary>
        Private dataEsecuzioneTestSierologicoField As String
        
        Private opzioniRequestField() As opzioniType
        
        ''' <summary>
        ''' Order values 0 to 5 make XmlSerializer write the elements in this fixed sequence;
        ''' reordering or renumbering them changes the XML the service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property idUtenteRichiedente() As String
            Get
                Return Me.idUtenteRichiedenteField
            End Get
            Set
                Me.idUtenteRichiedenteField = value
                Me.RaisePropertyChanged("idUtenteRichiedente")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property cfMedicoTitolare() As String
            Get
                Return Me.cfMedicoTitolareField
            End Get
            Set
                Me.cfMedicoTitolareField = value
                Me.RaisePropertyChanged("cfMedicoTitolare")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property pinCodeUtente() As String
            Get
                Return Me.pinCodeUtenteField
            End Get
            Set
                Me.pinCodeUtenteField = value
                Me.RaisePropertyChanged("pinCodeUtente")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property cfAssistito() As String
            Get
                Return Me.cfAssistitoField
            End Get
            Set
                Me.cfAssistitoField = value
                Me.RaisePropertyChanged("cfAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property dataEsecuzioneTestSierologico() As String
            Get
                Return Me.dataEsecuzioneTestSierologicoField
            End Get
            Set
                Me.dataEsecuzioneTestSierologicoField = value
                Me.RaisePropertyChanged("dataEsecuzioneTestSierologico")
            End Set
        End Property
        
        ''' <summary>
        ''' The array is written as repeated OpzioniRequest elements with no wrapper element. An
        ''' array with three items yields three sibling elements, while Nothing or an empty array
        ''' yields none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OpzioniRequest", Order:=5)>  _
        Public Property OpzioniRequest() As opzioniType()
            Get
                Return Me.opzioniRequestField
            End Get
            Set
                Me.opzioniRequestField = value
                Me.RaisePropertyChanged("OpzioniRequest")
            End Set
        End Property
        
        ''' <summary>
        ''' Lets bound UI or other listeners track edits; every setter above raises it, even when
        ''' the new value equals the old one.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' No subscriber is required, because RaiseEvent does nothing when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Key, value and type triple used as one option entry of the request. It is a named type in
    ''' its own XML namespace, distinct from the namespaces of the request and receipt.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tipodatiinserimentotestsierologico.xsd.sanita.finanze.it")>  _
    Public Class opzioniType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private chiaveField As String
        
        Private valoreField As String
        
        Private tipoField As String
        
        ''' <summary>
        ''' Orders 0 to 2 fix chiave, valore, tipo as the element sequence inside each option.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property chiave() As String
            Get
                Return Me.chiaveField
            End Get
            Set
                Me.chiaveField = value
                Me.RaisePropertyChanged("chiave")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property valore() As String
            Get
                Return Me.valoreField
            End Get
            Set
                Me.valoreField = value
                Me.RaisePropertyChanged("valore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
                Me.RaisePropertyChanged("tipo")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification pattern as the request class, kept separate because each class
        ''' declares its own event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Receipt returned by the service, holding four string fields and a byte array; all of its
    ''' values are filled when the reply is deserialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://inserimentotestsierologicoricevuta.xsd.sanita.finanze.it")>  _
    Public Class InserimentoTestSierologicoRicevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private protocolloTransazioneField As String
        
        ''' <summary>
        ''' The timestamp stays a string, so any date parsing is left to the caller.
        ''' </summary>
        Private timestampField As String
        
        Private esitoField As String
        
        Private descrizioneEsitoField As String
        
        Private pdfRefertoField() As Byte
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property protocolloTransazione() As String
            Get
                Return Me.protocolloTransazioneField
            End Get
            Set
                Me.protocolloTransazioneField = value
                Me.RaisePropertyChanged("protocolloTransazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property timestamp() As String
            Get
                Return Me.timestampField
            End Get
            Set
                Me.timestampField = value
                Me.RaisePropertyChanged("timestamp")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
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
        ''' base64Binary makes XmlSerializer decode the element's base64 text into bytes on read and
        ''' encode it on write. If the element is absent the property stays Nothing, so check it
        ''' before writing the bytes to a file.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", Order:=4)>  _
        Public Property pdfReferto() As Byte()
            Get
                Return Me.pdfRefertoField
            End Get
            Set
                Me.pdfRefertoField = value
                Me.RaisePropertyChanged("pdfReferto")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the request. IsWrapped false puts the Richiesta element directly in the
    ''' SOAP body, with no operation-named wrapper around it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class inserimentoTestSierologicoRequest
        
        ''' <summary>
        ''' Namespace and Order here decide the body element's XML namespace and position; they must
        ''' agree with the contract the service expects.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://inserimentotestsierologicorichiesta.xsd.sanita.finanze.it", Order:=0)>  _
        Public InserimentoTestSierologicoRichiesta As ZennoVo.SR_COV19_STS_Inserimento.InserimentoTestSierologicoRichiesta
        
        ''' <summary>
        ''' The parameterless constructor leaves the body member Nothing; the client sets it right
        ''' after construction.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Convenience form that stores the given Richiesta, which may be Nothing.
        ''' </summary>
        Public Sub New(ByVal InserimentoTestSierologicoRichiesta As ZennoVo.SR_COV19_STS_Inserimento.InserimentoTestSierologicoRichiesta)
            MyBase.New
            Me.InserimentoTestSierologicoRichiesta = InserimentoTestSierologicoRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' Response message contract, also unwrapped, so the Ricevuta element is read straight from the
    ''' SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class inserimentoTestSierologicoResponse
        
        ''' <summary>
        ''' Set by WCF when the reply is deserialized; it stays Nothing if the body holds no
        ''' matching element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://inserimentotestsierologicoricevuta.xsd.sanita.finanze.it", Order:=0)>  _
        Public InserimentoTestSierologicoRicevuta As ZennoVo.SR_COV19_STS_Inserimento.InserimentoTestSierologicoRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal InserimentoTestSierologicoRicevuta As ZennoVo.SR_COV19_STS_Inserimento.InserimentoTestSierologicoRicevuta)
            MyBase.New
            Me.InserimentoTestSierologicoRicevuta = InserimentoTestSierologicoRicevuta
        End Sub
    End Class
    
    ''' <summary>
    ''' Proxy over the inserimentoTestSierologicoPT channel, following the same pattern as the
    ''' cancellation client: the explicit members forward to MyBase.Channel and the public ones do
    ''' the wrapping.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class inserimentoTestSierologicoPTClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoPT)
        Implements ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoPT
        
        ''' <summary>
        ''' Uses the one endpoint configured for this contract; construction fails if the
        ''' configuration has none or several.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviour from the named configuration entry but overrides its
        ''' address with the given URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the channel entirely from code, without reading any configuration.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Normally reached through the contract type; it forwards the already wrapped message to
        ''' the channel and returns the raw response.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function SR_COV19_STS_Inserimento_inserimentoTestSierologicoPT_inserimentoTestSierologico(ByVal request As ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoRequest) As ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoResponse Implements ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoPT.inserimentoTestSierologico
            Return MyBase.Channel.inserimentoTestSierologico(request)
        End Function
        
        ''' <summary>
        ''' Wraps the Richiesta, sends it through the explicit implementation and returns just the
        ''' Ricevuta, so callers never handle message contracts.
        ''' </summary>
        Public Function inserimentoTestSierologico(ByVal InserimentoTestSierologicoRichiesta As ZennoVo.SR_COV19_STS_Inserimento.InserimentoTestSierologicoRichiesta) As ZennoVo.SR_COV19_STS_Inserimento.InserimentoTestSierologicoRicevuta
            Dim inValue As ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoRequest = New ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoRequest()
            inValue.InserimentoTestSierologicoRichiesta = InserimentoTestSierologicoRichiesta
            ' The cast selects the contract member inserimentoTestSierologico, which resolves to
            ' the explicit implementation above rather than to this overload.
            Dim retVal As ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoResponse = CType(Me,ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoPT).inserimentoTestSierologico(inValue)
            Return retVal.InserimentoTestSierologicoRicevuta
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function SR_COV19_STS_Inserimento_inserimentoTestSierologicoPT_inserimentoTestSierologicoAsync(ByVal request As ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoResponse) Implements ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoPT.inserimentoTestSierologicoAsync
            Return MyBase.Channel.inserimentoTestSierologicoAsync(request)
        End Function
        
        ''' <summary>
        ''' Wraps the request the same way but returns the task of the whole response message; await
        ''' it and read InserimentoTestSierologicoRicevuta yourself.
        ''' </summary>
        Public Function inserimentoTestSierologicoAsync(ByVal InserimentoTestSierologicoRichiesta As ZennoVo.SR_COV19_STS_Inserimento.InserimentoTestSierologicoRichiesta) As System.Threading.Tasks.Task(Of ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoResponse)
            Dim inValue As ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoRequest = New ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoRequest()
            inValue.InserimentoTestSierologicoRichiesta = InserimentoTestSierologicoRichiesta
            ' The channel's task is returned without awaiting, so any fault carried by the task
            ' surfaces only when the caller awaits it.
            Return CType(Me,ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoPT).inserimentoTestSierologicoAsync(inValue)
        End Function
    End Class
End Namespace
