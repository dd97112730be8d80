' Declares the WCF client contract of the annullaErogato SOAP operation, offered both as a
' blocking call and as a Task, each sending an annullaErogatoRequest and returning an
' annullaErogatoResponse.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace AnnullaErogato
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://annullaerogato.wsdl.dem.sanita.finanze.it", ConfigurationName:="AnnullaErogato.annullaErogatoPT")>  _
    Public Interface annullaErogatoPT
        
        ''' <summary>
        ''' Both forms carry the same Action, so WCF treats them as one operation, and ReplyAction
        ''' "*" accepts a reply with any action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://annullaerogato.wsdl.dem.sanita.finanze.it/AnnullaErogato", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function annullaErogato(ByVal request As Global.ZennoVo.AnnullaErogato.annullaErogatoRequest) As Global.ZennoVo.AnnullaErogato.annullaErogatoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://annullaerogato.wsdl.dem.sanita.finanze.it/AnnullaErogato", ReplyAction:="*")>  _
        Function annullaErogatoAsync(ByVal request As Global.ZennoVo.AnnullaErogato.annullaErogatoRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.AnnullaErogato.annullaErogatoResponse)
    End Interface
    
End Namespace
