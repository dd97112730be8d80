Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher

''' <summary>
''' Puts HTTP Basic credentials on each call (none when the username is empty) and keeps the last
''' SOAP request and reply exchanged, for XmlRequest and XmlResponse.
''' </summary>
Public Class BasicAuthenticationBehavior
    Implements IEndpointBehavior, IClientMessageInspector
    ''' <summary>Puts the Authorization header on; Nothing when the username is empty.</summary>
    Private ReadOnly _credentials As HttpHeadersInspector
    Public Property LastRequestXML As String
    Public Property LastResponseXML As String

    Public Sub New(username As String, password As String)
        If username <> "" Then
            _credentials = New HttpHeadersInspector(New Dictionary(Of String, String) From {
                {"Authorization", "Basic " & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(username & ":" & password))}})
        End If
    End Sub

    Public Overridable Function BeforeSendRequest(ByRef request As Message, channel As IClientChannel) As Object Implements IClientMessageInspector.BeforeSendRequest
        _credentials?.BeforeSendRequest(request, channel)
        ' The message can be read once: a buffered copy is kept for the text, another goes on.
        Dim buffer As MessageBuffer = request.CreateBufferedCopy(Integer.MaxValue)
        request = buffer.CreateMessage()
        LastRequestXML = Testo(buffer)
        LastResponseXML = Nothing
        Return Nothing
    End Function

    Public Sub AfterReceiveReply(ByRef reply As Message, correlationState As Object) Implements IClientMessageInspector.AfterReceiveReply
        Dim buffer As MessageBuffer = reply.CreateBufferedCopy(Integer.MaxValue)
        reply = buffer.CreateMessage()
        LastResponseXML = Testo(buffer)
    End Sub

    ''' <summary>The message as the transport's text writer puts it on the wire.</summary>
    Private Shared Function Testo(buffer As MessageBuffer) As String
        Using ms As New IO.MemoryStream
            Using w = System.Xml.XmlDictionaryWriter.CreateTextWriter(ms, System.Text.Encoding.UTF8, False)
                buffer.CreateMessage().WriteMessage(w)
            End Using
            Return System.Text.Encoding.UTF8.GetString(ms.ToArray())
        End Using
    End Function

    Public Sub ApplyClientBehavior(endpoint As ServiceEndpoint, clientRuntime As ClientRuntime) Implements IEndpointBehavior.ApplyClientBehavior
        clientRuntime.MessageInspectors.Add(Me)
    End Sub

    Public Sub AddBindingParameters(endpoint As ServiceEndpoint, bindingParameters As BindingParameterCollection) Implements IEndpointBehavior.AddBindingParameters
    End Sub

    Public Sub ApplyDispatchBehavior(endpoint As ServiceEndpoint, endpointDispatcher As EndpointDispatcher) Implements IEndpointBehavior.ApplyDispatchBehavior
    End Sub

    Public Sub Validate(endpoint As ServiceEndpoint) Implements IEndpointBehavior.Validate
    End Sub
End Class
