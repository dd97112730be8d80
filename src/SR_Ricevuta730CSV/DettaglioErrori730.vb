' Declares the WCF client contract for one operation that takes a DettaglioErroriRequest and
' returns a DettaglioErroriResponse, in blocking and Task-returning forms.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SR_Ricevuta730CSV
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://dettaglioerrori.p730.sanita.sogei.it/", ConfigurationName:="SR_Ricevuta730CSV.DettaglioErrori730")>  _
    Public Interface DettaglioErrori730
        
        ''' <summary>
        ''' With an empty Action the service identifies the call only from the message body. The
        ''' reply is read from an element named DatiOutputRichiesta rather than one named after the
        ''' method.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DettaglioErrori(ByVal request As Global.ZennoVo.SR_Ricevuta730CSV.DettaglioErroriRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="DatiOutputRichiesta")> Global.ZennoVo.SR_Ricevuta730CSV.DettaglioErroriResponse
        
        ''' <summary>
        ''' Async twin of DettaglioErrori, whose matching empty Action lets WCF merge the two.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function DettaglioErroriAsync(ByVal request As Global.ZennoVo.SR_Ricevuta730CSV.DettaglioErroriRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_Ricevuta730CSV.DettaglioErroriResponse)
    End Interface
    
End Namespace
