' Declares the WCF client contract for one operation that sends an EsitoInviiRequest and returns
' an EsitoInviiResponse, callable blocking or through a Task.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SR_Ricevuta730TXT
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/", ConfigurationName:="SR_Ricevuta730TXT.EsitoInvioDatiSpesa730")>  _
    Public Interface EsitoInvioDatiSpesa730
        
        ''' <summary>
        ''' FaultContract declares that a SOAP fault carrying an Exception detail, as that name
        ''' resolves in this namespace, may come back. WCF then raises it as a typed FaultException
        ''' of that detail instead of a plain FaultException. The fault is listed on the synchronous
        ''' declaration alone.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Exception), Action:="", Name:="Exception"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function EsitoInvii(ByVal request As Global.ZennoVo.SR_Ricevuta730TXT.EsitoInviiRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="DatiOutputRichiesta")> Global.ZennoVo.SR_Ricevuta730TXT.EsitoInviiResponse
        
        ''' <summary>
        ''' Shares the empty Action with EsitoInvii so WCF pairs the two.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function EsitoInviiAsync(ByVal request As Global.ZennoVo.SR_Ricevuta730TXT.EsitoInviiRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_Ricevuta730TXT.EsitoInviiResponse)
    End Interface
    
End Namespace
