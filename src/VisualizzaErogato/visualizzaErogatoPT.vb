' Declares the WCF client contract for one operation that sends a visualizzaErogatoRequest and
' returns a visualizzaErogatoResponse, usable as a blocking call or through a Task.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace VisualizzaErogato
    
    ''' <summary>
    ''' ConfigurationName ties this interface to the matching endpoint contract name in
    ''' configuration, and Namespace qualifies its message elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://visualizzaerogato.wsdl.dem.sanita.finanze.it", ConfigurationName:="VisualizzaErogato.visualizzaErogatoPT")>  _
    Public Interface visualizzaErogatoPT
        
        ''' <summary>
        ''' Action sets the SOAP action header, and ReplyAction * accepts a reply whatever its
        ''' action. XmlSerializer, including for faults, handles the bodies.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://visualizzaerogato.wsdl.dem.sanita.finanze.it/VisualizzaErogato", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function visualizzaErogato(ByVal request As Global.ZennoVo.VisualizzaErogato.visualizzaErogatoRequest) As Global.ZennoVo.VisualizzaErogato.visualizzaErogatoResponse
        
        ''' <summary>
        ''' Async twin with the same Action, as WCF requires for pairing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://visualizzaerogato.wsdl.dem.sanita.finanze.it/VisualizzaErogato", ReplyAction:="*")>  _
        Function visualizzaErogatoAsync(ByVal request As Global.ZennoVo.VisualizzaErogato.visualizzaErogatoRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.VisualizzaErogato.visualizzaErogatoResponse)
    End Interface
    
End Namespace
