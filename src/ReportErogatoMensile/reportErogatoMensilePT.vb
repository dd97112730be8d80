' Declares the WCF client contract for one operation that sends a reportErogatoMensileRequest and
' receives a reportErogatoMensileResponse, callable either blocking or through a Task.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace ReportErogatoMensile
    
    ''' <summary>
    ''' ConfigurationName is the contract name an endpoint entry in configuration must use for this
    ''' interface to be found.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://reporterogatomensile.wsdl.dem.sanita.finanze.it", ConfigurationName:="ReportErogatoMensile.reportErogatoMensilePT")>  _
    Public Interface reportErogatoMensilePT
        
        ''' <summary>
        ''' Setting SupportFaults to true makes XmlSerializer also read SOAP fault details, the same
        ''' serializer used for the request and reply bodies.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://reporterogatomensile.wsdl.dem.sanita.finanze.it/ReportErogatoMensile", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function reportErogatoMensile(ByVal request As Global.ZennoVo.ReportErogatoMensile.reportErogatoMensileRequest) As Global.ZennoVo.ReportErogatoMensile.reportErogatoMensileResponse
        
        ''' <summary>
        ''' The Action is identical to the synchronous method's, which WCF requires when it joins
        ''' the two into one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://reporterogatomensile.wsdl.dem.sanita.finanze.it/ReportErogatoMensile", ReplyAction:="*")>  _
        Function reportErogatoMensileAsync(ByVal request As Global.ZennoVo.ReportErogatoMensile.reportErogatoMensileRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.ReportErogatoMensile.reportErogatoMensileResponse)
    End Interface
    
End Namespace
