Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace SospendiErogato
    
    ''' <summary>
    ''' Request of sospendiErogato. The elements follow the Order values; a property left Nothing is left out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://sospendierogatorichiesta.xsd.dem.sanita.finanze.it")>  _
    Public Class SospendiErogatoRichiesta
        
        ''' <summary>
        ''' XmlSerializer writes these elements in ascending Order, 0 through 6, so pinCode always
        ''' comes first and cfAssistito last; changing an Order value or adding a property moves
        ''' elements on the wire, and the new layout must still match the service schema.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property pinCode() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codiceRegioneErogatore() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codiceAslErogatore() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codiceSsaErogatore() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property pwd() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property nre() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property cfAssistito() As String
    End Class
    
    ''' <summary>
    ''' Reply of sospendiErogato: its outcome code and the lists of errors and notices.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://sospendierogatoricevuta.xsd.dem.sanita.finanze.it")>  _
    Public Class SospendiErogatoRicevuta
        
        ''' <summary>
        ''' Every field of the reply is kept as a raw string, so dates and codes arrive unparsed:
        ''' dataRicezione, for example, is never turned into a DateTime, and the caller parses it if
        ''' needed.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property nre() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property dataRicezione() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codAutenticazione() As String
        
        ''' <summary>
        ''' Nothing in this client compares codEsitoSospensione to any value, so a refused
        ''' suspension reaches the caller as an ordinary return, with the details in the two lists
        ''' below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codEsitoSospensione() As String
        
        ''' <summary>
        ''' Serialized as a wrapper element holding ErroreRicetta items in the tipodati namespace. A
        ''' missing wrapper leaves the property Nothing, while an empty wrapper gives a zero-length
        ''' array, so a loop over it needs a Nothing test first.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ErroreRicetta", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property ElencoErroriRicette() As erroreRicettaType()
        
        ''' <summary>
        ''' Same layout and the same Nothing-versus-empty rule as the error list, with Comunicazione
        ''' items; Order 5 places it after the errors.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Comunicazione", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
        Public Property ElencoComunicazioni() As comunicazioneType()
    End Class
    
    ''' <summary>
    ''' A named type in the tipodati namespace, so codice and messaggio are read only from children
    ''' in that namespace; a child in any other namespace is skipped, and its property stays
    ''' Nothing.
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
    ''' One ErroreRicetta entry: its four children are read in Order as strings, so any comparison
    ''' or conversion of them is left to the caller.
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
    ''' IsWrapped false puts the SospendiErogatoRichiesta element directly in the SOAP body, with no
    ''' wrapper named after the operation; this class only carries that one element between the
    ''' client and the channel.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class sospendiErogatoRequest
        
        ''' <summary>
        ''' The field name gives the element's local name, and this Namespace gives its namespace;
        ''' both must agree with SospendiErogatoRichiesta's XmlType for the service to recognise the
        ''' element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://sospendierogatorichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public SospendiErogatoRichiesta As ZennoVo.SospendiErogato.SospendiErogatoRichiesta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SospendiErogatoRichiesta As ZennoVo.SospendiErogato.SospendiErogatoRichiesta)
            MyBase.New
            Me.SospendiErogatoRichiesta = SospendiErogatoRichiesta
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class sospendiErogatoResponse
        
        ''' <summary>
        ''' The reply body element is read into this field by matching its name and this namespace,
        ''' which must agree with the receipt's XmlType namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://sospendierogatoricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public SospendiErogatoRicevuta As ZennoVo.SospendiErogato.SospendiErogatoRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SospendiErogatoRicevuta As ZennoVo.SospendiErogato.SospendiErogatoRicevuta)
            MyBase.New
            Me.SospendiErogatoRicevuta = SospendiErogatoRicevuta
        End Sub
    End Class
    
    ''' <summary>
    ''' Client for the suspension service; the receipt's outcome is checked by the caller.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class sospendiErogatoPTClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.SospendiErogato.sospendiErogatoPT)
        Implements ZennoVo.SospendiErogato.sospendiErogatoPT
        
        ''' <summary>
        ''' The caller supplies both the binding and the address, so no endpoint is read from a
        ''' configuration file, and the caller's binding decides transport and security.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Explicit implementation of the contract operation: it forwards the message contract to
        ''' the channel WCF builds from the binding, where the request is serialized and sent.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function SospendiErogato_sospendiErogatoPT_sospendiErogato(ByVal request As ZennoVo.SospendiErogato.sospendiErogatoRequest) As ZennoVo.SospendiErogato.sospendiErogatoResponse Implements ZennoVo.SospendiErogato.sospendiErogatoPT.sospendiErogato
            Return MyBase.Channel.sospendiErogato(request)
        End Function
        
        ''' <summary>
        ''' Synchronous round trip: it wraps the body in a sospendiErogatoRequest, sends it through
        ''' the contract and unwraps the receipt; transport errors and SOAP faults come out as
        ''' exceptions from the channel, not as a receipt.
        ''' </summary>
        Public Function sospendiErogato(ByVal SospendiErogatoRichiesta As ZennoVo.SospendiErogato.SospendiErogatoRichiesta) As ZennoVo.SospendiErogato.SospendiErogatoRicevuta
            Dim inValue As ZennoVo.SospendiErogato.sospendiErogatoRequest = New ZennoVo.SospendiErogato.sospendiErogatoRequest()
            inValue.SospendiErogatoRichiesta = SospendiErogatoRichiesta
            ' The cast is needed because the contract method is implemented under another name;
            ' calling through the interface reaches
            ' SospendiErogato_sospendiErogatoPT_sospendiErogato and from there the channel.
            Dim retVal As ZennoVo.SospendiErogato.sospendiErogatoResponse = CType(Me,ZennoVo.SospendiErogato.sospendiErogatoPT).sospendiErogato(inValue)
            Return retVal.SospendiErogatoRicevuta
        End Function
        
        ''' <summary>
        ''' The asynchronous form exists only at message-contract level, so an async caller builds
        ''' the sospendiErogatoRequest itself and reads SospendiErogatoRicevuta from the task's
        ''' result.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function SospendiErogato_sospendiErogatoPT_sospendiErogatoAsync(ByVal request As ZennoVo.SospendiErogato.sospendiErogatoRequest) As System.Threading.Tasks.Task(Of ZennoVo.SospendiErogato.sospendiErogatoResponse) Implements ZennoVo.SospendiErogato.sospendiErogatoPT.sospendiErogatoAsync
            Return MyBase.Channel.sospendiErogatoAsync(request)
        End Function
    End Class
End Namespace
