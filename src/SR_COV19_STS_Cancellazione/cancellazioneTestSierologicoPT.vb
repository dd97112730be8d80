' Declares the WCF client contract for one operation that sends a
' cancellazioneTestSierologicoRequest and gets back its response type. It is available as a
' blocking call and as a Task-returning call, and both map to the same SOAP action.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SR_COV19_STS_Cancellazione
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://cancellazionetestsierologico.wsdl.sanita.finanze.it", ConfigurationName:="SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoPT")>  _
    Public Interface cancellazioneTestSierologicoPT
        
        ''' <summary>
        ''' The Action is split over two lines with &amp; _. The pieces are joined at compile time
        ''' into one constant with no added characters, so any edit must keep the joined text exact
        ''' or the SOAP action will not match.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://cancellazionetestsierologico.wsdl.sanita.finanze.it/CancellazioneTestSierolog"& _ 
            "ico", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function cancellazioneTestSierologico(ByVal request As Global.ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoRequest) As Global.ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoResponse
        
        ''' <summary>
        ''' Repeats the same split Action so that WCF pairs this Task-returning method with the
        ''' synchronous one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://cancellazionetestsierologico.wsdl.sanita.finanze.it/CancellazioneTestSierolog"& _ 
            "ico", ReplyAction:="*")>  _
        Function cancellazioneTestSierologicoAsync(ByVal request As Global.ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoResponse)
    End Interface
    
End Namespace
