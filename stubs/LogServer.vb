''' <summary>
''' Stand-in for the log server that SendPostMessage posts to, on /log of the port that requires a
''' client certificate: it keeps each message with the CN of the certificate that sent it, and
''' GET /log gives them back, one "CN: message" a line.
''' </summary>
Public Module LogServer
    Private ReadOnly Messaggi As New List(Of String)

    Public Sub Register()
        Server.Route("/log", AddressOf Log)
    End Sub

    Private Function Log(req As Request) As Response
        SyncLock Messaggi
            If req.Method = "GET" Then Return Response.Text(200, "text/plain", String.Join(vbLf, Messaggi))
            If req.ClientCertificate Is Nothing Then Return Response.Text(403, "application/json", "{""error"":""certificato client richiesto""}")
            Messaggi.Add(req.ClientCertificate.GetNameInfo(X509NameType.SimpleName, False) & ": " & req.Text)
            Return Response.Text(200, "application/json", "{""received"":" & Messaggi.Count & "}")
        End SyncLock
    End Function
End Module
