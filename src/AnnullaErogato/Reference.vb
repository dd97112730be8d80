' Defines the request and receipt payloads for one SOAP operation and a client that sends them. A
' caller fills an AnnullaErogatoRichiesta, and annullaErogatoPTClient wraps it in an
' annullaErogatoRequest message for the WCF channel. The channel writes the XML using the element
' order and namespaces declared on each property. The reply returns as an annullaErogatoResponse
' whose AnnullaErogatoRicevuta body holds scalar results plus two lists of erroreRicettaType and
' comunicazioneType entries. Each payload class keeps one backing field per property and raises
' PropertyChanged on every set, so bound listeners see each change.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace AnnullaErogato
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://annullaerogatorichiesta.xsd.dem.sanita.finanze.it")>  _
    Public Class AnnullaErogatoRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private pinCodeField As String
        
        Private codiceRegioneErogatoreField As String
        
        Private codiceAslErogatoreField As String
        
        Private codiceSsaErogatoreField As String
        
        Private pwdField As String
        
        Private nreField As String
        
        Private cfAssistitoField As String
        
        Private codAnnullamentoField As String
        
        ''' <summary>
        ''' Order values 0 to 7 fix the element sequence in the XML; renumbering or reordering them
        ''' changes the message the service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property pinCode() As String
            Get
                Return Me.pinCodeField
            End Get
            Set
                Me.pinCodeField = value
                ' Raised even when the new value equals the old one; the literal name must be kept
                ' in step if the property is renamed.
                Me.RaisePropertyChanged("pinCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codiceRegioneErogatore() As String
            Get
                Return Me.codiceRegioneErogatoreField
            End Get
            Set
                Me.codiceRegioneErogatoreField = value
                Me.RaisePropertyChanged("codiceRegioneErogatore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codiceAslErogatore() As String
            Get
                Return Me.codiceAslErogatoreField
            End Get
            Set
                Me.codiceAslErogatoreField = value
                Me.RaisePropertyChanged("codiceAslErogatore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codiceSsaErogatore() As String
            Get
                Return Me.codiceSsaErogatoreField
            End Get
            Set
                Me.codiceSsaErogatoreField = value
                Me.RaisePropertyChanged("codiceSsaErogatore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property pwd() As String
            Get
                Return Me.pwdField
            End Get
            Set
                Me.pwdField = value
                Me.RaisePropertyChanged("pwd")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property nre() As String
            Get
                Return Me.nreField
            End Get
            Set
                Me.nreField = value
                Me.RaisePropertyChanged("nre")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property cfAssistito() As String
            Get
                Return Me.cfAssistitoField
            End Get
            Set
                Me.cfAssistitoField = value
                Me.RaisePropertyChanged("cfAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property codAnnullamento() As String
            Get
                Return Me.codAnnullamentoField
            End Get
            Set
                Me.codAnnullamentoField = value
                Me.RaisePropertyChanged("codAnnullamento")
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribing is optional: VB's RaiseEvent does nothing when no handler is attached.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Used by every setter; it is Protected, so a derived class can announce its own
        ''' properties the same way.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The event args carry only the property name, not the old or new value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class comunicazioneType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceField As String
        
        Private messaggioField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                Me.codiceField = value
                Me.RaisePropertyChanged("codice")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property messaggio() As String
            Get
                Return Me.messaggioField
            End Get
            Set
                Me.messaggioField = value
                Me.RaisePropertyChanged("messaggio")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class erroreRicettaType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codEsitoField As String
        
        Private esitoField As String
        
        Private progPrescField As String
        
        Private tipoErroreField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsito() As String
            Get
                Return Me.codEsitoField
            End Get
            Set
                Me.codEsitoField = value
                Me.RaisePropertyChanged("codEsito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property progPresc() As String
            Get
                Return Me.progPrescField
            End Get
            Set
                Me.progPrescField = value
                Me.RaisePropertyChanged("progPresc")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property tipoErrore() As String
            Get
                Return Me.tipoErroreField
            End Get
            Set
                Me.tipoErroreField = value
                Me.RaisePropertyChanged("tipoErrore")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://annullaerogatoricevuta.xsd.dem.sanita.finanze.it")>  _
    Public Class AnnullaErogatoRicevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nreField As String
        
        Private dataRicezioneField As String
        
        Private codAutenticazioneField As String
        
        Private codEsitoAnnullamentoField As String
        
        ''' <summary>
        ''' Both list fields stay Nothing until they are set or filled from a reply.
        ''' </summary>
        Private elencoErroriRicetteField() As erroreRicettaType
        
        Private elencoComunicazioniField() As comunicazioneType
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property nre() As String
            Get
                Return Me.nreField
            End Get
            Set
                Me.nreField = value
                Me.RaisePropertyChanged("nre")
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as the raw string from the reply; no date parsing takes place in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property dataRicezione() As String
            Get
                Return Me.dataRicezioneField
            End Get
            Set
                Me.dataRicezioneField = value
                Me.RaisePropertyChanged("dataRicezione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codAutenticazione() As String
            Get
                Return Me.codAutenticazioneField
            End Get
            Set
                Me.codAutenticazioneField = value
                Me.RaisePropertyChanged("codAutenticazione")
            End Set
        End Property
        
        ''' <summary>
        ''' Result code as sent by the service, left as text; its meaning is judged by the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codEsitoAnnullamento() As String
            Get
                Return Me.codEsitoAnnullamentoField
            End Get
            Set
                Me.codEsitoAnnullamentoField = value
                Me.RaisePropertyChanged("codEsitoAnnullamento")
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as an ElencoErroriRicette wrapper element holding one ErroreRicetta child per
        ''' entry, and IsNullable false skips Nothing entries instead of writing nil elements. A
        ''' Nothing array produces no wrapper. A reply with no wrapper leaves the property Nothing
        ''' rather than an empty array, so check for Nothing before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4),  _
         System.Xml.Serialization.XmlArrayItemAttribute("ErroreRicetta", Namespace:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
        Public Property ElencoErroriRicette() As erroreRicettaType()
            Get
                Return Me.elencoErroriRicetteField
            End Get
            Set
                Me.elencoErroriRicetteField = value
                Me.RaisePropertyChanged("ElencoErroriRicette")
            End Set
        End Property
        
        ''' <summary>
        ''' Same array layout as ElencoErroriRicette, with Comunicazione items in the data-types
        ''' namespace; Order 5 places it after the errors list.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Comunicazione", Namespace:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
        Public Property ElencoComunicazioni() As comunicazioneType()
            Get
                Return Me.elencoComunicazioniField
            End Get
            Set
                Me.elencoComunicazioniField = value
                Me.RaisePropertyChanged("ElencoComunicazioni")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class annullaErogatoRequest
        
        ''' <summary>
        ''' The body element's namespace comes from this attribute, which names the same namespace
        ''' as the payload's XmlType.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://annullaerogatorichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public AnnullaErogatoRichiesta As ZennoVo.AnnullaErogato.AnnullaErogatoRichiesta
        
        ''' <summary>
        ''' Lets the client code below create an empty message and assign the body field afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the body in one step.
        ''' </summary>
        Public Sub New(ByVal AnnullaErogatoRichiesta As ZennoVo.AnnullaErogato.AnnullaErogatoRichiesta)
            MyBase.New
            Me.AnnullaErogatoRichiesta = AnnullaErogatoRichiesta
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class annullaErogatoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://annullaerogatoricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public AnnullaErogatoRicevuta As ZennoVo.AnnullaErogato.AnnullaErogatoRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal AnnullaErogatoRicevuta As ZennoVo.AnnullaErogato.AnnullaErogatoRicevuta)
            MyBase.New
            Me.AnnullaErogatoRicevuta = AnnullaErogatoRicevuta
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class annullaErogatoPTClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.AnnullaErogato.annullaErogatoPT)
        Implements ZennoVo.AnnullaErogato.annullaErogatoPT
        
        ''' <summary>
        ''' Reads the endpoint configured for annullaErogatoPT from application configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding of the named endpoint but sends to remoteAddress, so one configuration
        ''' entry can serve several hosts.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code, with no configuration entry.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Interface-only entry point that passes the message contract straight to the channel; the
        ''' public annullaErogato is the usual way in.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function AnnullaErogato_annullaErogatoPT_annullaErogato(ByVal request As ZennoVo.AnnullaErogato.annullaErogatoRequest) As ZennoVo.AnnullaErogato.annullaErogatoResponse Implements ZennoVo.AnnullaErogato.annullaErogatoPT.annullaErogato
            Return MyBase.Channel.annullaErogato(request)
        End Function
        
        ''' <summary>
        ''' Blocking call: wraps the request payload, sends it through the interface member and
        ''' returns just the AnnullaErogatoRicevuta body.
        ''' </summary>
        Public Function annullaErogato(ByVal AnnullaErogatoRichiesta As ZennoVo.AnnullaErogato.AnnullaErogatoRichiesta) As ZennoVo.AnnullaErogato.AnnullaErogatoRicevuta
            Dim inValue As ZennoVo.AnnullaErogato.annullaErogatoRequest = New ZennoVo.AnnullaErogato.annullaErogatoRequest()
            inValue.AnnullaErogatoRichiesta = AnnullaErogatoRichiesta
            ' The cast routes the call to the explicit implementation above; without it,
            ' annullaErogato on Me would bind to this overload.
            Dim retVal As ZennoVo.AnnullaErogato.annullaErogatoResponse = CType(Me,ZennoVo.AnnullaErogato.annullaErogatoPT).annullaErogato(inValue)
            Return retVal.AnnullaErogatoRicevuta
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function AnnullaErogato_annullaErogatoPT_annullaErogatoAsync(ByVal request As ZennoVo.AnnullaErogato.annullaErogatoRequest) As System.Threading.Tasks.Task(Of ZennoVo.AnnullaErogato.annullaErogatoResponse) Implements ZennoVo.AnnullaErogato.annullaErogatoPT.annullaErogatoAsync
            Return MyBase.Channel.annullaErogatoAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns a task of the whole annullaErogatoResponse; an awaiting caller reads
        ''' AnnullaErogatoRicevuta from the result.
        ''' </summary>
        Public Function annullaErogatoAsync(ByVal AnnullaErogatoRichiesta As ZennoVo.AnnullaErogato.AnnullaErogatoRichiesta) As System.Threading.Tasks.Task(Of ZennoVo.AnnullaErogato.annullaErogatoResponse)
            Dim inValue As ZennoVo.AnnullaErogato.annullaErogatoRequest = New ZennoVo.AnnullaErogato.annullaErogatoRequest()
            inValue.AnnullaErogatoRichiesta = AnnullaErogatoRichiesta
            Return CType(Me,ZennoVo.AnnullaErogato.annullaErogatoPT).annullaErogatoAsync(inValue)
        End Function
    End Class
End Namespace
