' Calls the cancellation operation of a remote SOAP service through a WCF ClientBase proxy for the
' cancellazioneTestSierologicoPT contract. Each public method wraps the caller's
' CancellazioneTestSierologicoRichiesta in a cancellazioneTestSierologicoRequest message. It then
' casts Me to the contract, so the call lands in the matching explicit implementation, and only
' those implementations talk to the channel. The synchronous path unwraps the receipt from the
' response message, while the async path hands back the task of the whole response message.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace SR_COV19_STS_Cancellazione
    
    ''' <summary>
    ''' The channel is created and owned by ClientBase; close or abort the client when done so that
    ''' the channel is released.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class cancellazioneTestSierologicoPTClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoPT)
        Implements ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoPT
        
        ''' <summary>
        ''' Builds the channel from the single endpoint for this contract in the application
        ''' configuration; ClientBase fails if none or more than one is configured.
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
        
        ''' <summary>
        ''' Needs no configuration entry, because the binding and the address are both given in
        ''' code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Hidden from IntelliSense and normally reached through the contract type; this is the one
        ''' synchronous point that sends over MyBase.Channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function SR_COV19_STS_Cancellazione_cancellazioneTestSierologicoPT_cancellazioneTestSierologico(ByVal request As ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoRequest) As ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoResponse Implements ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoPT.cancellazioneTestSierologico
            Return MyBase.Channel.cancellazioneTestSierologico(request)
        End Function
        
        ''' <summary>
        ''' A Nothing argument is not checked here and goes into the message as is. Given a filled
        ''' Richiesta, the method returns only the Ricevuta member of the response and never the
        ''' message wrapper.
        ''' </summary>
        Public Function cancellazioneTestSierologico(ByVal CancellazioneTestSierologicoRichiesta As ZennoVo.SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRichiesta) As ZennoVo.SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRicevuta
            Dim inValue As ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoRequest = New ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoRequest()
            inValue.CancellazioneTestSierologicoRichiesta = CancellazioneTestSierologicoRichiesta
            Dim retVal As ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoResponse = CType(Me,ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoPT).cancellazioneTestSierologico(inValue)
            Return retVal.CancellazioneTestSierologicoRicevuta
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function SR_COV19_STS_Cancellazione_cancellazioneTestSierologicoPT_cancellazioneTestSierologicoAsync(ByVal request As ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoResponse) Implements ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoPT.cancellazioneTestSierologicoAsync
            Return MyBase.Channel.cancellazioneTestSierologicoAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous overload this does not unwrap, so the awaited result is a
        ''' cancellazioneTestSierologicoResponse whose CancellazioneTestSierologicoRicevuta the
        ''' caller must read.
        ''' </summary>
        Public Function cancellazioneTestSierologicoAsync(ByVal CancellazioneTestSierologicoRichiesta As ZennoVo.SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRichiesta) As System.Threading.Tasks.Task(Of ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoResponse)
            Dim inValue As ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoRequest = New ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoRequest()
            inValue.CancellazioneTestSierologicoRichiesta = CancellazioneTestSierologicoRichiesta
            Return CType(Me,ZennoVo.SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoPT).cancellazioneTestSierologicoAsync(inValue)
        End Function
    End Class
End Namespace
