' Declares the WCF client contract for one operation that sends five strings and returns one
' string. The message is formatted as SOAP RPC with encoded use, and it can be called blocking or
' through a Task.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SR_SAR_EmiliaRomagna
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="urn:Sole", ConfigurationName:="SR_SAR_EmiliaRomagna.solePort")>  _
    Public Interface solePort
        
        ''' <summary>
        ''' RPC style wraps the five strings in an element named after the operation. Encoded use
        ''' adds SOAP encoding type information, which only XmlSerializer supports here. Parameter
        ''' names in0 to in4 and their order become the wire parts, so renaming or reordering them
        ''' changes the request.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc, SupportFaults:=true, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function sendMessage(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As <System.ServiceModel.MessageParameterAttribute(Name:="sendMessageReturn")> String
        
        ''' <summary>
        ''' The Task form keeps the same parameters and the sendMessageReturn name so it maps to the
        ''' same RPC message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function sendMessageAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As <System.ServiceModel.MessageParameterAttribute(Name:="sendMessageReturn")> System.Threading.Tasks.Task(Of String)
    End Interface
    
End Namespace
