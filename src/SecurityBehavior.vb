Imports System.ServiceModel
Imports System.ServiceModel.Channels

''' <summary>
''' For SAR Puglia: adds the WS-Security header of SoapSecurityHeader, made with the operator's
''' certificate (certcn) and PIN, to each request, and keeps the last request and reply.
''' </summary>
Public Class SecurityBehavior
    Inherits BasicAuthenticationBehavior
    Public Property certcn As String
    Public Property pinCNS As String

    Public Sub New()
        MyBase.New("", "")
    End Sub

    Public Overrides Function BeforeSendRequest(ByRef request As Message, channel As IClientChannel) As Object
        request.Headers.Add(New SoapSecurityHeader(certcn, pinCNS))
        Return MyBase.BeforeSendRequest(request, channel)
    End Function
End Class
