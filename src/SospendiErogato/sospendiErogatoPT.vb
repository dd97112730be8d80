' Declares the WCF client contract for one operation that sends a sospendiErogatoRequest and
' receives a sospendiErogatoResponse, as a blocking call or through a Task.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SospendiErogato
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://sospendierogato.wsdl.dem.sanita.finanze.it", ConfigurationName:="SospendiErogato.sospendiErogatoPT")>  _
    Public Interface sospendiErogatoPT
        
        ''' <summary>
        ''' The Action URI has a different base from the contract Namespace. The two are
        ''' independent: Action only sets the SOAP action header, and it must match the service's
        ''' dispatch value character for character.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://visualizzaerogato.wsdl.dem.sanita.finanze.it/SospendiErogato", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function sospendiErogato(ByVal request As Global.ZennoVo.SospendiErogato.sospendiErogatoRequest) As Global.ZennoVo.SospendiErogato.sospendiErogatoResponse
        
        ''' <summary>
        ''' Same Action as the synchronous method, so both declarations form one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://visualizzaerogato.wsdl.dem.sanita.finanze.it/SospendiErogato", ReplyAction:="*")>  _
        Function sospendiErogatoAsync(ByVal request As Global.ZennoVo.SospendiErogato.sospendiErogatoRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SospendiErogato.sospendiErogatoResponse)
    End Interface
    
End Namespace
