Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace A2FAuthService1
    
    ''' <summary>
    ''' The two-factor token service: create issues a session token, checkToken reads its validity,
    ''' revoke ends it. The Action strings are the ones the stand-in in stubs/ answers to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://authservice.wsdl.auth.a2f.sts.sanita.finanze.it", ConfigurationName:="A2FAuthService1.authenticationserviceporttype")>  _
    Public Interface authenticationserviceporttype
        
        ''' <summary>
        ''' The blocking form of create. XmlSerializerFormat with SupportFaults makes the
        ''' XmlSerializer write the request and read any SOAP fault detail. ReplyAction "*" accepts
        ''' a reply whatever action it carries.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://authservice.wsdl.auth.a2f.sts.sanita.finanze.it/create", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function create(ByVal request As Global.ZennoVo.A2FAuthService1.createRequest) As Global.ZennoVo.A2FAuthService1.createResponse
        
        ''' <summary>
        ''' This has the same Action as create, so the service receives the same SOAP message
        ''' whichever of the two forms the caller uses.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://authservice.wsdl.auth.a2f.sts.sanita.finanze.it/create", ReplyAction:="*")>  _
        Function createAsync(ByVal request As Global.ZennoVo.A2FAuthService1.createRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.A2FAuthService1.createResponse)
        
        ''' <summary>
        ''' revoke and checkToken follow the pattern of create. Each has one blocking method and one
        ''' Task method, and each Action is the contract namespace followed by the operation name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://authservice.wsdl.auth.a2f.sts.sanita.finanze.it/revoke", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function revoke(ByVal request As Global.ZennoVo.A2FAuthService1.revokeRequest) As Global.ZennoVo.A2FAuthService1.revokeResponse
        
        ''' <summary>
        ''' This returns a Task that completes with the revokeResponse, so the calling thread is not
        ''' held while the reply is awaited.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://authservice.wsdl.auth.a2f.sts.sanita.finanze.it/revoke", ReplyAction:="*")>  _
        Function revokeAsync(ByVal request As Global.ZennoVo.A2FAuthService1.revokeRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.A2FAuthService1.revokeResponse)
        
        ''' <summary>
        ''' Like create and revoke, this is marked with XmlSerializerFormat and ReplyAction "*", so
        ''' checkToken faults and replies are read the same way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://authservice.wsdl.auth.a2f.sts.sanita.finanze.it/checkToken", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function checkToken(ByVal request As Global.ZennoVo.A2FAuthService1.checkTokenRequest) As Global.ZennoVo.A2FAuthService1.checkTokenResponse
        
        ''' <summary>
        ''' The Task form of checkToken, sent under the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://authservice.wsdl.auth.a2f.sts.sanita.finanze.it/checkToken", ReplyAction:="*")>  _
        Function checkTokenAsync(ByVal request As Global.ZennoVo.A2FAuthService1.checkTokenRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.A2FAuthService1.checkTokenResponse)
    End Interface
    
End Namespace
