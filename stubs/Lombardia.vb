Imports System.Web.Script.Serialization

''' <summary>
''' Stand-in for the Lombardia COVID-19 result endpoint on /lombardia, on the port that requires a
''' client certificate: it parses the JSON posted, refuses a malformed body or one that lacks what
''' a result needs with an HTTP error and a JSON message, records the result and answers its id.
''' </summary>
Public Module Lombardia
    Private ReadOnly Risultati As New List(Of Dictionary(Of String, Object))
    Private ReadOnly Richiesti As String() = {"codiceFiscale", "dataPrelievo", "tipoTest", "esito"}

    Public Sub Register()
        Server.Route("/lombardia", AddressOf Post)
    End Sub

    Private Function Post(req As Request) As Response
        If req.ClientCertificate Is Nothing Then Return Response.Text(403, "application/json", "{""errore"":""Certificato client richiesto""}")
        Dim json As Dictionary(Of String, Object)
        Try
            json = New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, Object))(req.Text)
        Catch ex As Exception
            json = Nothing
        End Try
        If json Is Nothing Then Return Response.Text(400, "application/json", "{""errore"":""JSON non valido""}")
        Dim mancante = Richiesti.FirstOrDefault(Function(k) Not json.ContainsKey(k) OrElse CStr(json(k)) = "")
        If mancante IsNot Nothing Then Return Response.Text(422, "application/json", "{""errore"":""Campo mancante: " & mancante & """}")
        SyncLock Risultati
            Risultati.Add(json)
            Return Response.Text(200, "application/json", "{""id"":""LOM-" & Risultati.Count.ToString("000000") & """,""codiceFiscale"":""" & CStr(json("codiceFiscale")) & """,""stato"":""registrato""}")
        End SyncLock
    End Function
End Module
