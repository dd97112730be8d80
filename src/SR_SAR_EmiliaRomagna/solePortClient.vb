' Provides a WCF client for the solePort contract, whose sendMessage operation takes five strings
' and returns a string. Both the synchronous and task-based forms pass in0 through in4 unchanged
' to the ClientBase channel, with no message wrapping, and return the service's reply as is. The
' constructors take the endpoint either from configuration or from a binding and address supplied
' by the caller.
Option Strict On
Option Explicit On


Namespace SR_SAR_EmiliaRomagna
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class solePortClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.SR_SAR_EmiliaRomagna.solePort)
        Implements ZennoVo.SR_SAR_EmiliaRomagna.solePort
        
        ''' <summary>
        ''' Uses the one endpoint configured for solePort; ClientBase throws if there is none or
        ''' more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The arguments go out in the same positional order; swapping two strings still compiles
        ''' but sends each value as the other parameter.
        ''' </summary>
        Public Function sendMessage(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As String Implements ZennoVo.SR_SAR_EmiliaRomagna.solePort.sendMessage
            Return MyBase.Channel.sendMessage(in0, in1, in2, in3, in4)
        End Function
        
        ''' <summary>
        ''' The channel's task is returned without awaiting, so its completion and any errors are
        ''' observed by the caller.
        ''' </summary>
        Public Function sendMessageAsync(ByVal in0 As String, ByVal in1 As String, ByVal in2 As String, ByVal in3 As String, ByVal in4 As String) As System.Threading.Tasks.Task(Of String) Implements ZennoVo.SR_SAR_EmiliaRomagna.solePort.sendMessageAsync
            Return MyBase.Channel.sendMessageAsync(in0, in1, in2, in3, in4)
        End Function
    End Class
End Namespace
