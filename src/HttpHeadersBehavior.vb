Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher

''' <summary>
''' Registers HttpHeadersInspector, so the given HTTP headers go with each call.
''' </summary>
Public Class HttpHeadersBehavior
    Implements IEndpointBehavior
    ''' <summary>
    ''' The dictionary is kept as passed, by reference.
    ''' </summary>
    Private ReadOnly _headers As Dictionary(Of String, String)

    Public Sub New(headers As Dictionary(Of String, String))
        _headers = headers
    End Sub

    Public Sub ApplyClientBehavior(endpoint As ServiceEndpoint, clientRuntime As ClientRuntime) Implements IEndpointBehavior.ApplyClientBehavior
        ' Each endpoint this behavior is applied to gets its own inspector over the same
        ' dictionary. Unlike BasicAuthenticationBehavior, no message text is kept.
        clientRuntime.MessageInspectors.Add(New HttpHeadersInspector(_headers))
    End Sub

    ''' <summary>
    ''' Only the client side is used, so the binding, dispatch and validation hooks do nothing.
    ''' </summary>
    Public Sub AddBindingParameters(endpoint As ServiceEndpoint, bindingParameters As BindingParameterCollection) Implements IEndpointBehavior.AddBindingParameters
    End Sub

    Public Sub ApplyDispatchBehavior(endpoint As ServiceEndpoint, endpointDispatcher As EndpointDispatcher) Implements IEndpointBehavior.ApplyDispatchBehavior
    End Sub

    Public Sub Validate(endpoint As ServiceEndpoint) Implements IEndpointBehavior.Validate
    End Sub
End Class
