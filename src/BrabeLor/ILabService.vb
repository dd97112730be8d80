Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace BrabeLor
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="BrabeLor.ILabService")>  _
    Public Interface ILabService
        
        ''' <summary>
        ''' Nothing renames the parameter, so WCF uses the name "e" for the parameter element in the
        ''' message body. Renaming the parameter changes the XML the service receives, even though
        ''' the Action stays fixed.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ILabService/NotifyINREvent", ReplyAction:="http://tempuri.org/ILabService/NotifyINREventResponse")>  _
        Function NotifyINREvent(ByVal e As Global.ZennoVo.BrabeLor.INREvent) As Global.ZennoVo.BrabeLor.Ack
        
        ''' <summary>
        ''' This uses the same Action and ReplyAction as NotifyINREvent, so WCF treats the two as
        ''' one operation. The caller chooses whether to block for the Ack or to await a Task(Of
        ''' Ack). The same message is sent either way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ILabService/NotifyINREvent", ReplyAction:="http://tempuri.org/ILabService/NotifyINREventResponse")>  _
        Function NotifyINREventAsync(ByVal e As Global.ZennoVo.BrabeLor.INREvent) As System.Threading.Tasks.Task(Of Global.ZennoVo.BrabeLor.Ack)
        
        ''' <summary>
        ''' The request type is INRResut, spelled as it stands. The parameter name "result" becomes
        ''' the element name on the wire, so changing it changes the message. The ReplyAction again
        ''' adds "Response" to the request Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ILabService/UploadINRResult", ReplyAction:="http://tempuri.org/ILabService/UploadINRResultResponse")>  _
        Function UploadINRResult(ByVal result As Global.ZennoVo.BrabeLor.INRResut) As Global.ZennoVo.BrabeLor.Ack
        
        ''' <summary>
        ''' This pairs with UploadINRResult and must keep its Action and ReplyAction character for
        ''' character.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ILabService/UploadINRResult", ReplyAction:="http://tempuri.org/ILabService/UploadINRResultResponse")>  _
        Function UploadINRResultAsync(ByVal result As Global.ZennoVo.BrabeLor.INRResut) As System.Threading.Tasks.Task(Of Global.ZennoVo.BrabeLor.Ack)
    End Interface
    
    ''' <summary>
    ''' EnumMemberAttribute has no Value here, so members travel as their names (Unknown, Male,
    ''' Female), not as 0, 1 or 2. Renaming a member changes what is sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SexEnum", [Namespace]:="http://schemas.datacontract.org/2004/07/ORM")>  _
    Public Enum SexEnum
        
        ''' <summary>
        ''' Zero is the enum's default, so a field that is never set is sent as Unknown.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Unknown = 0
        
        ''' <summary>
        ''' Because members travel by name, changing this number leaves the wire unchanged. It does
        ''' change any Integer this program stores or casts from a SexEnum.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Male = 1
        
        ''' <summary>
        ''' A received name that matches none of these members makes DataContractSerializer throw a
        ''' SerializationException instead of falling back to Unknown.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Female = 2
    End Enum
    
End Namespace
