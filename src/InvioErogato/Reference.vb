Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace InvioErogato
    
    ''' <summary>
    ''' One dispensed item; the host fills its fields by name through OutputArray.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class dettaglioPrescrizioneInvioErogatoType
        
        ''' <summary>
        ''' Every property of this type carries an Order, and XmlSerializer requires Order on all
        ''' elements once any one has it, so a property added without Order makes the serializer
        ''' throw when it is built. Elements are written in ascending Order, from codProdPrest (0)
        ''' to dataIniErog (4).
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codProdPrest() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property descrProdPrestErog() As String
        
        ''' <summary>
        ''' quantitaErogata, prezzo and dataIniErog are plain strings, so the serializer writes
        ''' exactly the text it is given and applies no number, decimal-separator or date
        ''' formatting. The caller must build the text in the form the service expects. A property
        ''' left Nothing produces no element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property quantitaErogata() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property prezzo() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property dataIniErog() As String
    End Class
    
    ''' <summary>
    ''' Reply of invioErogato: its outcome code and the lists of errors and notices.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://invioerogatoricevuta.xsd.dem.sanita.finanze.it")>  _
    Public Class InvioErogatoRicevuta
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property nre() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property dataRicezione() As String
        
        ''' <summary>
        ''' Every reply field is kept as text, so codEsitoInserimento and the other codes must be
        ''' compared as strings, not parsed into numbers.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codAutenticazione() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codEsitoInserimento() As String
        
        ''' <summary>
        ''' XmlArray gives a wrapper element named after the property, with one ErroreRicetta child
        ''' per entry in the tipodati namespace. If the wrapper is missing from the reply, the
        ''' property stays Nothing, so check for Nothing before looping. An empty wrapper gives an
        ''' empty array.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ErroreRicetta", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property ElencoErroriRicette() As erroreRicettaType()
        
        ''' <summary>
        ''' This list has the same shape as ElencoErroriRicette, with each Comunicazione child read
        ''' into a comunicazioneType. It can likewise be Nothing when the reply has no notices
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Comunicazione", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
        Public Property ElencoComunicazioni() As comunicazioneType()
    End Class
    
    ''' <summary>
    ''' This class is declared again, with the same XML namespace, in the ReportErogatoMensile
    ''' namespace. The two are separate .NET types, so a value from one reply can only be assigned
    ''' to the other type by copying codice and messaggio across.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class comunicazioneType
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codice() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property messaggio() As String
    End Class
    
    ''' <summary>
    ''' One entry of ElencoErroriRicette. All four fields are text as received, and progPresc is not
    ''' parsed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class erroreRicettaType
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsito() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property esito() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property progPresc() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property tipoErrore() As String
    End Class
    
    ''' <summary>
    ''' With IsWrapped false, no operation wrapper is added. The SOAP Body holds the single body
    ''' member directly, as an InvioErogatoRichiesta element in the invioerogatorichiesta namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class invioErogatoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://invioerogatorichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public InvioErogatoRichiesta As ZennoVo.InvioErogato.InvioErogatoRichiesta
        
        ''' <summary>
        ''' WCF needs this parameterless constructor to create the message. It leaves the body
        ''' Nothing until the caller sets it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal InvioErogatoRichiesta As ZennoVo.InvioErogato.InvioErogatoRichiesta)
            MyBase.New
            Me.InvioErogatoRichiesta = InvioErogatoRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' WCF fills InvioErogatoRicevuta from the body element that has this name and namespace. If
    ''' the reply body lacks that element, the field stays Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class invioErogatoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://invioerogatoricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public InvioErogatoRicevuta As ZennoVo.InvioErogato.InvioErogatoRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal InvioErogatoRicevuta As ZennoVo.InvioErogato.InvioErogatoRicevuta)
            MyBase.New
            Me.InvioErogatoRicevuta = InvioErogatoRicevuta
        End Sub
    End Class
    
    ''' <summary>
    ''' Client for the dispensing notice.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class invioErogatoPTClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.InvioErogato.invioErogatoPT)
        Implements ZennoVo.InvioErogato.invioErogatoPT
        
        ''' <summary>
        ''' The only constructor, so the caller must supply both the binding and the endpoint
        ''' address, because none is read from configuration here.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This explicit implementation of the contract operation is hidden from IntelliSense. It
        ''' forwards the message to the channel that ClientBase creates on first use, and that first
        ''' use also opens the client if it is not open yet.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function InvioErogato_invioErogatoPT_invioErogato(ByVal request As ZennoVo.InvioErogato.invioErogatoRequest) As ZennoVo.InvioErogato.invioErogatoResponse Implements ZennoVo.InvioErogato.invioErogatoPT.invioErogato
            Return MyBase.Channel.invioErogato(request)
        End Function
        
        ''' <summary>
        ''' The message is built here and dispatched through CType(Me, invioErogatoPT), so the call
        ''' runs through the interface method above. Only the Ricevuta is returned, and it can be
        ''' Nothing. After a communication error or timeout the client can be left Faulted, and it
        ''' must then be aborted and replaced.
        ''' </summary>
        Public Function invioErogato(ByVal InvioErogatoRichiesta As ZennoVo.InvioErogato.InvioErogatoRichiesta) As ZennoVo.InvioErogato.InvioErogatoRicevuta
            Dim inValue As ZennoVo.InvioErogato.invioErogatoRequest = New ZennoVo.InvioErogato.invioErogatoRequest()
            inValue.InvioErogatoRichiesta = InvioErogatoRichiesta
            Dim retVal As ZennoVo.InvioErogato.invioErogatoResponse = CType(Me,ZennoVo.InvioErogato.invioErogatoPT).invioErogato(inValue)
            Return retVal.InvioErogatoRicevuta
        End Function
        
        ''' <summary>
        ''' The asynchronous path works only on the message objects, because no wrapper takes a
        ''' Richiesta directly. Errors surface when the returned Task is awaited.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function InvioErogato_invioErogatoPT_invioErogatoAsync(ByVal request As ZennoVo.InvioErogato.invioErogatoRequest) As System.Threading.Tasks.Task(Of ZennoVo.InvioErogato.invioErogatoResponse) Implements ZennoVo.InvioErogato.invioErogatoPT.invioErogatoAsync
            Return MyBase.Channel.invioErogatoAsync(request)
        End Function
    End Class
End Namespace
