' Declares the data shapes that a service client serializes into and out of SOAP messages. Four
' response data contracts each carry an esito string and an elencoAnomalie object. They keep
' unrecognized XML in ExtensionData and raise PropertyChanged when a setter stores a different
' reference. The request and response message classes each wrap a single Body field, which becomes
' the SOAP body element under the name given in its attribute; the Body data contract writes its
' public fields in their Order sequence. A caller fills a Body, wraps it in the request class, and
' reads the reply through the response class's Body.[return] field.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace SR_SAR_Puglia

''' <summary>
''' The DataContract name and namespace must match the element the service sends, or deserialization
''' leaves every member Nothing. Neither member sets Order, so the serializer writes them
''' alphabetically, elencoAnomalie before esito, whatever order the fields are declared in.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="annullaErogazioneSpecResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.SerializableAttribute()>  _
Public Class annullaErogazioneSpecResponse
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' NonSerialized keeps unknown-element data out of [Serializable] formatter streams, so it
    ''' survives only data contract round trips.
    ''' </summary>
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' OptionalField lets a [Serializable] formatter read an older stream that lacks this field,
    ''' leaving it Nothing instead of failing.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private elencoAnomalieField As elencoAnomalie
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private esitoField As String
    
    ''' <summary>
    ''' On read, the data contract serializer parks elements it cannot map here; on write it emits
    ''' them again, so re-sending an instance keeps content this class does not declare.
    ''' Browsable(false) hides it from property grids.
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
    ''' With EmitDefaultValue false, a Nothing value is left out of the XML entirely rather than
    ''' written as a nil element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property elencoAnomalie() As elencoAnomalie
        Get
            Return Me.elencoAnomalieField
        End Get
        Set
            ' The comparison is by reference, not content: assigning the same object again raises
            ' nothing, while assigning a distinct but equal object still raises the event. Because
            ' members are properties, the serializer goes through this setter when reading too,
            ' before any handler can be attached.
            If (Object.ReferenceEquals(Me.elencoAnomalieField, value) <> true) Then
                Me.elencoAnomalieField = value
                Me.RaisePropertyChanged("elencoAnomalie")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property esito() As String
        Get
            Return Me.esitoField
        End Get
        Set
            ' For strings, reference comparison means a new String built with the same text as the
            ' current one still raises the event. Re-assigning the very same instance, such as the
            ' same interned literal, does not.
            If (Object.ReferenceEquals(Me.esitoField, value) <> true) Then
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' When no handler is attached, RaiseEvent does nothing, so setters work on instances nobody
    ''' listens to.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Handlers run synchronously on the thread that called the setter. The name passed must match
    ''' the property name exactly for bindings to refresh.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Same members as annullaErogazioneSpecResponse, but elencoAnomalie has Order 1 and esito has
''' none. Members without an Order come first, so here esito is written before elencoAnomalie. The
''' serializer reads in that sequence, so elements arriving in a different order are not mapped to
''' these properties.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="annullaPrescrizioneResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.SerializableAttribute()>  _
Public Class annullaPrescrizioneResponse
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private esitoField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private elencoAnomalieField As elencoAnomalie
    
    ''' <summary>
    ''' Holds XML the contract does not declare, so it is written back unchanged when the object is
    ''' serialized again.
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
    ''' Having no Order places esito ahead of every member that sets one.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property esito() As String
        Get
            Return Me.esitoField
        End Get
        Set
            If (Object.ReferenceEquals(Me.esitoField, value) <> true) Then
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Order 1 puts this element after esito. Removing it would switch to alphabetical order and
    ''' change the XML sequence.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Property elencoAnomalie() As elencoAnomalie
        Get
            Return Me.elencoAnomalieField
        End Get
        Set
            ' Raises the event only when a different object reference is stored; Nothing to
            ' Nothing raises nothing.
            If (Object.ReferenceEquals(Me.elencoAnomalieField, value) <> true) Then
                Me.elencoAnomalieField = value
                Me.RaisePropertyChanged("elencoAnomalie")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Called only by the setters; derived classes can also use it to notify.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Same shape as annullaErogazioneSpecResponse: with no Order set on either member, elencoAnomalie
''' is serialized before esito alphabetically.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="cambioStatoPrescrizioneResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.SerializableAttribute()>  _
Public Class cambioStatoPrescrizioneResponse
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private elencoAnomalieField As elencoAnomalie
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private esitoField As String
    
    ''' <summary>
    ''' Unmapped elements received in a response are kept here and emitted again on serialization.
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
    ''' Omitted from the XML when Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property elencoAnomalie() As elencoAnomalie
        Get
            Return Me.elencoAnomalieField
        End Get
        Set
            If (Object.ReferenceEquals(Me.elencoAnomalieField, value) <> true) Then
                Me.elencoAnomalieField = value
                Me.RaisePropertyChanged("elencoAnomalie")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Omitted when Nothing, so an absent esito and a Nothing esito serialize identically.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property esito() As String
        Get
            Return Me.esitoField
        End Get
        Set
            ' Same reference test as the other setters: equal text held in a new string instance
            ' still raises PropertyChanged.
            If (Object.ReferenceEquals(Me.esitoField, value) <> true) Then
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Event arguments carry only the property name, so handlers must read the new value back from
    ''' the sender.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Same ordering as annullaPrescrizioneResponse: esito first, because it has no Order, then
''' elencoAnomalie at Order 1.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="sospendiErogazioneRilasciaPrescrizioneResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.SerializableAttribute()>  _
Public Class sospendiErogazioneRilasciaPrescrizioneResponse
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private esitoField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private elencoAnomalieField As elencoAnomalie
    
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
    ''' Written first because it declares no Order.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property esito() As String
        Get
            Return Me.esitoField
        End Get
        Set
            If (Object.ReferenceEquals(Me.esitoField, value) <> true) Then
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Order 1 keeps elencoAnomalie after esito in both the written and the expected XML.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Property elencoAnomalie() As elencoAnomalie
        Get
            Return Me.elencoAnomalieField
        End Get
        Set
            ' Assigning the object already held is a no-op and raises no event.
            If (Object.ReferenceEquals(Me.elencoAnomalieField, value) <> true) Then
                Me.elencoAnomalieField = value
                Me.RaisePropertyChanged("elencoAnomalie")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Raised synchronously for each property whose reference changed.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' With IsWrapped false, no operation wrapper element is added: the Body field is written directly
''' as the SOAP body child, named by its MessageBodyMember attribute.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioneFirmataRequest
    
    ''' <summary>
    ''' The element name and namespace here, not the Body class name, decide what appears on the
    ''' wire.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="getPrescrizioneFirmata", Order:=0)>  _
    Public Body As getPrescrizioneFirmataRequestBody
    
    ''' <summary>
    ''' Leaves Body Nothing; it must be set before the message is sent.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Stores the reference passed in, so changes made to that Body object before sending appear in
    ''' the message.
    ''' </summary>
    Public Sub New(ByVal Body As getPrescrizioneFirmataRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Public fields with no change notification. Orders 0 to 5 fix the XML element sequence, so
''' renumbering or reordering changes the message the service receives.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioneFirmataRequestBody
    
    ''' <summary>
    ''' EmitDefaultValue false on every field means any field left Nothing is omitted from the
    ''' request instead of sent empty.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    ''' <summary>
    ''' Adjacent string fields: nothing checks their format or content, they are sent as given.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public codiceFiscale As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
    Public codiceSanitario As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
    Public identificativoRicetta As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
    Public versione As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Parameters follow the Order sequence. The last four are all strings, so swapping, for
    ''' example, codiceFiscale and codiceSanitario still compiles and silently sends each value
    ''' under the other element name.
    ''' </summary>
    Public Sub New(ByVal datiOperatore As datiOperatore, ByVal datiApplicativo As datiApplicativo, ByVal codiceFiscale As String, ByVal codiceSanitario As String, ByVal identificativoRicetta As String, ByVal versione As String)
        MyBase.New
        Me.datiOperatore = datiOperatore
        Me.datiApplicativo = datiApplicativo
        Me.codiceFiscale = codiceFiscale
        Me.codiceSanitario = codiceSanitario
        Me.identificativoRicetta = identificativoRicetta
        Me.versione = versione
    End Sub
End Class

''' <summary>
''' Unwrapped response message: the SOAP body child is read straight into Body.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioneFirmataResponse
    
    ''' <summary>
    ''' The incoming body element must carry this name and namespace, or Body stays Nothing after
    ''' the reply is read.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="getPrescrizioneFirmataResponse", Order:=0)>  _
    Public Body As getPrescrizioneFirmataResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As getPrescrizioneFirmataResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The single member is bracketed because return is a Visual Basic keyword; it is written as the
''' return element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioneFirmataResponseBody
    
    ''' <summary>
    ''' Nothing when the reply omits the element, so callers must test it before reading its
    ''' contents.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As prescrizioneFirmataResponse
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Stores the passed object by reference.
    ''' </summary>
    Public Sub New(ByVal [return] As prescrizioneFirmataResponse)
        MyBase.New
        Me.[return] = [return]
    End Sub
End Class

''' <summary>
''' Unwrapped request: Body is emitted directly as the chkPrescrizione body element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class chkPrescrizioneRequest
    
    ''' <summary>
    ''' Order 0 is the only body member, so it is the whole SOAP body content.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="chkPrescrizione", Order:=0)>  _
    Public Body As chkPrescrizioneRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Keeps the caller's Body reference rather than copying it.
    ''' </summary>
    Public Sub New(ByVal Body As chkPrescrizioneRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The largest body, 26 members numbered 0 to 25: three structured objects, one
''' prestazioniPrescritte and 22 strings. The Order numbers, not field positions, fix the element
''' sequence; the last, descrizioneDiagnosi at 25, is always written last when present.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class chkPrescrizioneRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    ''' <summary>
    ''' Structured member; left out of the XML when Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public assistito As assistitoPrescrizione
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
    Public tipologia As String
    
    ''' <summary>
    ''' Held as a string, so no date format is enforced here and the text is sent exactly as given.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
    Public dataPrescrizione As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
    Public identificativoRicetta As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
    Public iup As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
    Public codMedicoSostituito As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
    Public codMedicoPrescrittore As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
    Public codEsenzione As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
    Public annotazione As String
    
    ''' <summary>
    ''' Order 11 places this structured list between annotazione and flagCiclica.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
    Public elencoPrestazioni As prestazioniPrescritte
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
    Public flagCiclica As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
    Public codBranca As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
    Public relazioneRicovero As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
    Public richiestaRicovero As String
    
    ''' <summary>
    ''' versione sits at Order 16 here but at Order 5 in getPrescrizioneFirmataRequestBody, so the
    ''' element's position differs between the two requests.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
    Public versione As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
    Public tipoRic As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
    Public oscuramDati As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
    Public ricettaInterna As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=20)>  _
    Public tipoVisita As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=21)>  _
    Public dispReg As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=22)>  _
    Public indicazionePrescr As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=23)>  _
    Public classePriorita As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=24)>  _
    Public codDiagnosi As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=25)>  _
    Public descrizioneDiagnosi As String
    
    ''' <summary>
    ''' Leaves all 26 fields Nothing; each one left unset is omitted from the request.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Parameters follow Order 0 to 25. Fourteen strings run without a break from flagCiclica to
    ''' descrizioneDiagnosi, and eight from tipologia to annotazione, so a misplaced argument within
    ''' either run compiles and lands under the wrong element.
    ''' </summary>
    Public Sub New(ByVal datiOperatore As datiOperatore, ByVal datiApplicativo As datiApplicativo, ByVal assistito As assistitoPrescrizione, ByVal tipologia As String, ByVal dataPrescrizione As String, ByVal identificativoRicetta As String, ByVal iup As String, ByVal codMedicoSostituito As String, ByVal codMedicoPrescrittore As String, ByVal codEsenzione As String, ByVal annotazione As String, ByVal elencoPrestazioni As prestazioniPrescritte, ByVal flagCiclica As String, ByVal codBranca As String, ByVal relazioneRicovero As String, ByVal richiestaRicovero As String, ByVal versione As String, ByVal tipoRic As String, ByVal oscuramDati As String, ByVal ricettaInterna As String, ByVal tipoVisita As String, ByVal dispReg As String, ByVal indicazionePrescr As String, ByVal classePriorita As String, ByVal codDiagnosi As String, ByVal descrizioneDiagnosi As String)
        MyBase.New
        Me.datiOperatore = datiOperatore
        Me.datiApplicativo = datiApplicativo
        Me.assistito = assistito
        Me.tipologia = tipologia
        Me.dataPrescrizione = dataPrescrizione
        Me.identificativoRicetta = identificativoRicetta
        Me.iup = iup
        Me.codMedicoSostituito = codMedicoSostituito
        Me.codMedicoPrescrittore = codMedicoPrescrittore
        Me.codEsenzione = codEsenzione
        Me.annotazione = annotazione
        Me.elencoPrestazioni = elencoPrestazioni
        Me.flagCiclica = flagCiclica
        Me.codBranca = codBranca
        Me.relazioneRicovero = relazioneRicovero
        Me.richiestaRicovero = richiestaRicovero
        Me.versione = versione
        Me.tipoRic = tipoRic
        Me.oscuramDati = oscuramDati
        Me.ricettaInterna = ricettaInterna
        Me.tipoVisita = tipoVisita
        Me.dispReg = dispReg
        Me.indicazionePrescr = indicazionePrescr
        Me.classePriorita = classePriorita
        Me.codDiagnosi = codDiagnosi
        Me.descrizioneDiagnosi = descrizioneDiagnosi
    End Sub
End Class

''' <summary>
''' Unwrapped response whose body element is named chkPrescrizioneResponse.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class chkPrescrizioneResponse
    
    ''' <summary>
    ''' A reply whose body element has another name or namespace leaves Body Nothing.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="chkPrescrizioneResponse", Order:=0)>  _
    Public Body As chkPrescrizioneResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As chkPrescrizioneResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Holds the single return element of the reply.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class chkPrescrizioneResponseBody
    
    ''' <summary>
    ''' Nothing when the reply omits it; check before use.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As checkPrescrizioneResponse
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal [return] As checkPrescrizioneResponse)
        MyBase.New
        Me.[return] = [return]
    End Sub
End Class

''' <summary>
''' Unwrapped request: Body is written as the getReportErogatoMensile body element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getReportErogatoMensileRequest
    
    ''' <summary>
    ''' Element name and namespace here decide the wire form of the request body.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="getReportErogatoMensile", Order:=0)>  _
    Public Body As getReportErogatoMensileRequestBody
    
    ''' <summary>
    ''' Leaves Body Nothing until the caller assigns it.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Stores the given Body by reference for sending.
    ''' </summary>
    Public Sub New(ByVal Body As getReportErogatoMensileRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

End Namespace
