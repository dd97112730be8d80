' Declares the WCF client contract for one request/response operation. It is offered as a blocking
' call and as a Task-returning call that WCF treats as the same operation, with messages written
' by XmlSerializer into the contract's XML namespace.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace InvioErogato
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://invioerogato.wsdl.dem.sanita.finanze.it", ConfigurationName:="InvioErogato.invioErogatoPT")>  _
    Public Interface invioErogatoPT
        
        ''' <summary>
        ''' The Action string is sent as the SOAP action header and must match what the service
        ''' dispatches on. The async declaration below repeats it so WCF can pair the two methods.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://invioerogato.wsdl.dem.sanita.finanze.it/InvioErogato", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function invioErogato(ByVal request As Global.ZennoVo.InvioErogato.invioErogatoRequest) As Global.ZennoVo.InvioErogato.invioErogatoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://invioerogato.wsdl.dem.sanita.finanze.it/InvioErogato", ReplyAction:="*")>  _
        Function invioErogatoAsync(ByVal request As Global.ZennoVo.InvioErogato.invioErogatoRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.InvioErogato.invioErogatoResponse)
    End Interface
    
End Namespace
