' Declares the WCF client contract for one operation that sends a RicevutaPdfRequest and returns a
' RicevutaPdfResponse, either blocking or as a Task.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SR_Ricevuta730PDF
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://ricevutapdf.p730.sanita.sogei.it/", ConfigurationName:="SR_Ricevuta730PDF.RicevutaPdf730")>  _
    Public Interface RicevutaPdf730
        
        ''' <summary>
        ''' The SOAP action sent is empty, so dispatch rests on the body. The result element is
        ''' named DatiOutputRichiesta, which the reply must use to be read.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function RicevutaPdf(ByVal request As Global.ZennoVo.SR_Ricevuta730PDF.RicevutaPdfRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="DatiOutputRichiesta")> Global.ZennoVo.SR_Ricevuta730PDF.RicevutaPdfResponse
        
        ''' <summary>
        ''' Same empty Action as RicevutaPdf, so both methods describe one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function RicevutaPdfAsync(ByVal request As Global.ZennoVo.SR_Ricevuta730PDF.RicevutaPdfRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_Ricevuta730PDF.RicevutaPdfResponse)
    End Interface
    
End Namespace
