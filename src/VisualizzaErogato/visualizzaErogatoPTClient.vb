Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace VisualizzaErogato
    
    ''' <summary>
    ''' Reply of visualizzaErogato: its outcome code and the lists of errors and notices.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://visualizzaerogatoricevuta.xsd.dem.sanita.finanze.it")>  _
    Public Class VisualizzaErogatoRicevuta
        
        ''' <summary>
        ''' The reply fields are strings read in Order 0 to 5, and nothing here converts them, so
        ''' nre and cfAssistito come back exactly as the service wrote them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property nre() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property cfAssistito() As String
        
        ''' <summary>
        ''' statoProcesso is plain text, and no value of it is tested in this client, so any rule
        ''' that depends on it belongs to the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property statoProcesso() As String
        
        ''' <summary>
        ''' As with statoProcesso, this outcome code is never checked here; a refused reading still
        ''' returns a receipt normally, with the details in the two lists that follow.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codEsitoVisualizzazione() As String
        
        ''' <summary>
        ''' A missing wrapper leaves this array Nothing, while an empty one gives zero items, so a
        ''' loop needs a Nothing test; the items are ErroreRicetta elements in the tipodati
        ''' namespace, read as this namespace's erroreRicettaType.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ErroreRicetta", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property ElencoErroriRicette() As erroreRicettaType()
        
        ''' <summary>
        ''' The Comunicazione items follow the same Nothing-versus-empty rule and come after the
        ''' errors, at Order 5.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Comunicazione", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
        Public Property ElencoComunicazioni() As comunicazioneType()
    End Class
    
    ''' <summary>
    ''' An unwrapped message contract: the body carries the VisualizzaErogatoRichiesta element
    ''' itself, named after the field and placed in the richiesta namespace given on it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class visualizzaErogatoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://visualizzaerogatorichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public VisualizzaErogatoRichiesta As ZennoVo.VisualizzaErogato.VisualizzaErogatoRichiesta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal VisualizzaErogatoRichiesta As ZennoVo.VisualizzaErogato.VisualizzaErogatoRichiesta)
            MyBase.New
            Me.VisualizzaErogatoRichiesta = VisualizzaErogatoRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply counterpart: the body element is read into VisualizzaErogatoRicevuta by name and
    ''' by the ricevuta namespace, which must match that class's XmlType.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class visualizzaErogatoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://visualizzaerogatoricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public VisualizzaErogatoRicevuta As ZennoVo.VisualizzaErogato.VisualizzaErogatoRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal VisualizzaErogatoRicevuta As ZennoVo.VisualizzaErogato.VisualizzaErogatoRicevuta)
            MyBase.New
            Me.VisualizzaErogatoRicevuta = VisualizzaErogatoRicevuta
        End Sub
    End Class
    
    ''' <summary>
    ''' Client for the reading of a prescription to dispense.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class visualizzaErogatoPTClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.VisualizzaErogato.visualizzaErogatoPT)
        Implements ZennoVo.VisualizzaErogato.visualizzaErogatoPT
        
        ''' <summary>
        ''' The caller must supply both the binding and the address; no endpoint is looked up in a
        ''' configuration file.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Explicit contract implementation, reachable only through the interface; it hands the
        ''' message contract to the channel, which serializes and sends it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function VisualizzaErogato_visualizzaErogatoPT_visualizzaErogato(ByVal request As ZennoVo.VisualizzaErogato.visualizzaErogatoRequest) As ZennoVo.VisualizzaErogato.visualizzaErogatoResponse Implements ZennoVo.VisualizzaErogato.visualizzaErogatoPT.visualizzaErogato
            Return MyBase.Channel.visualizzaErogato(request)
        End Function
        
        ''' <summary>
        ''' Wraps the request body, sends it synchronously and returns only the receipt; a SOAP
        ''' fault or transport failure comes out as an exception from the channel.
        ''' </summary>
        Public Function visualizzaErogato(ByVal VisualizzaErogatoRichiesta As ZennoVo.VisualizzaErogato.VisualizzaErogatoRichiesta) As ZennoVo.VisualizzaErogato.VisualizzaErogatoRicevuta
            Dim inValue As ZennoVo.VisualizzaErogato.visualizzaErogatoRequest = New ZennoVo.VisualizzaErogato.visualizzaErogatoRequest()
            inValue.VisualizzaErogatoRichiesta = VisualizzaErogatoRichiesta
            ' Casting Me to the contract is what routes this call to the renamed implementation
            ' above.
            Dim retVal As ZennoVo.VisualizzaErogato.visualizzaErogatoResponse = CType(Me,ZennoVo.VisualizzaErogato.visualizzaErogatoPT).visualizzaErogato(inValue)
            Return retVal.VisualizzaErogatoRicevuta
        End Function
        
        ''' <summary>
        ''' The async form is offered only at message-contract level, so an async caller wraps its
        ''' VisualizzaErogatoRichiesta itself and takes the receipt from the task's result.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function VisualizzaErogato_visualizzaErogatoPT_visualizzaErogatoAsync(ByVal request As ZennoVo.VisualizzaErogato.visualizzaErogatoRequest) As System.Threading.Tasks.Task(Of ZennoVo.VisualizzaErogato.visualizzaErogatoResponse) Implements ZennoVo.VisualizzaErogato.visualizzaErogatoPT.visualizzaErogatoAsync
            Return MyBase.Channel.visualizzaErogatoAsync(request)
        End Function
    End Class
End Namespace
