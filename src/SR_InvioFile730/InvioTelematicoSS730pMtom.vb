' Declares the WCF client contract for one operation that sends an inviaFileMtomRequest and
' receives an inviaFileMtomResponse, as a blocking call or through a Task.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SR_InvioFile730
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://ejb.invioTelematicoSS730p.sanita.finanze.it/", ConfigurationName:="SR_InvioFile730.InvioTelematicoSS730pMtom")>  _
    Public Interface InvioTelematicoSS730pMtom
        
        ''' <summary>
        ''' Action is empty, so the SOAP action header carries an empty value and the service must
        ''' recognise the call from the message body. MessageParameter names the result element
        ''' return.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function inviaFileMtom(ByVal request As Global.ZennoVo.SR_InvioFile730.inviaFileMtomRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Global.ZennoVo.SR_InvioFile730.inviaFileMtomResponse
        
        ''' <summary>
        ''' Carries the same empty Action as the synchronous method, which keeps the pair a single
        ''' operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function inviaFileMtomAsync(ByVal request As Global.ZennoVo.SR_InvioFile730.inviaFileMtomRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_InvioFile730.inviaFileMtomResponse)
    End Interface
    
End Namespace
