' Adds the configured HTTP headers to each outgoing WCF client request. The constructor keeps a
' reference to the dictionary and reads it on every send, so later changes to it apply to later
' requests. An empty or Nothing dictionary leaves requests unchanged.
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Channels
Imports System.ServiceModel

''' <summary>
''' cattura gli headers
''' </summary>
Public Class HttpHeadersInspector
    Implements IClientMessageInspector
    Private ReadOnly _headers As Dictionary(Of String, String)
    Public Sub New(headers As Dictionary(Of String, String))
        _headers = headers
    End Sub

    Public Function BeforeSendRequest(ByRef request As Message, channel As IClientChannel) As Object Implements IClientMessageInspector.BeforeSendRequest

        Dim requestMessage As HttpRequestMessageProperty = Nothing

        If (_headers Is Nothing) OrElse (_headers.Count = 0) Then
            Return Nothing
        End If

        ' Reuses an existing HTTP property so headers set elsewhere are kept; any other value
        ' stored under that name is replaced.
        If request.Properties.ContainsKey(HttpRequestMessageProperty.Name) Then
            requestMessage = TryCast(request.Properties(HttpRequestMessageProperty.Name), HttpRequestMessageProperty)
        End If

        If requestMessage Is Nothing Then
            requestMessage = New HttpRequestMessageProperty()
            request.Properties(HttpRequestMessageProperty.Name) = requestMessage
        End If

        For Each pair As KeyValuePair(Of String, String) In _headers
            ' Assigning through the indexer overwrites a header with the same name instead of
            ' duplicating it.
            requestMessage.Headers(pair.Key) = pair.Value
        Next
        Return Nothing
    End Function

    Public Sub AfterReceiveReply(ByRef reply As Message, correlationState As Object) Implements IClientMessageInspector.AfterReceiveReply

    End Sub

End Class
