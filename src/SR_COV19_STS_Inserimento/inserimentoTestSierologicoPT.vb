' Declares the WCF client contract for one operation that posts an
' inserimentoTestSierologicoRequest and returns the matching response. It is offered in blocking
' and Task-returning forms that share a single wire operation.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SR_COV19_STS_Inserimento
    
    ''' <summary>
    ''' The Namespace value qualifies the message elements and must equal the one the service
    ''' expects, or the bodies will not be recognised.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://inserimentotestsierologico.wsdl.sanita.finanze.it", ConfigurationName:="SR_COV19_STS_Inserimento.inserimentoTestSierologicoPT")>  _
    Public Interface inserimentoTestSierologicoPT
        
        ''' <summary>
        ''' XmlSerializerFormat makes WCF serialize the request and response types with
        ''' XmlSerializer rather than the default DataContractSerializer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://inserimentotestsierologico.wsdl.sanita.finanze.it/InserimentoTestSierologico", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function inserimentoTestSierologico(ByVal request As Global.ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoRequest) As Global.ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoResponse
        
        ''' <summary>
        ''' The asynchronous form reuses the synchronous Action so that WCF treats both as one
        ''' operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://inserimentotestsierologico.wsdl.sanita.finanze.it/InserimentoTestSierologico", ReplyAction:="*")>  _
        Function inserimentoTestSierologicoAsync(ByVal request As Global.ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_COV19_STS_Inserimento.inserimentoTestSierologicoResponse)
    End Interface
    
End Namespace
