Imports System.Net

''' <summary>
''' Stand-in for the Emilia-Romagna SOLE service (solePort.sendMessage, RPC/encoded) on /sole, on
''' the port that requires a client certificate. It reads the HL7 v2 XML message in in2: an add
''' (MDM^T02) carries in OBX.5/ED.5 a MIME body whose parts (the result XML or the lab report
''' CDA, the PDF) it checks, then records the document by its id (TXA.12); a withdraw or cancel
''' (MDM^T01) removes it. It answers with an HL7 acknowledgement inside payLoad, escaped.
''' GET /sole lists the documents held.
''' </summary>
Public Module Sole
    Private ReadOnly Documenti As New Dictionary(Of String, String)
    Private ReadOnly Hl7 As XNamespace = "urn:hl7-org:v2xml"

    Public Sub Register()
        Server.Route("/sole", AddressOf Send)
    End Sub

    Private Function Campo(doc As XElement, ParamArray path As String()) As String
        Dim el = doc
        For Each p In path
            el = el?.Descendants(Hl7 + p).FirstOrDefault()
        Next
        Return el?.Value
    End Function

    ''' <summary>The parts of a MIME multipart body: file name and bytes.</summary>
    Private Function Parti(mime As String) As Dictionary(Of String, Byte())
        Dim parts As New Dictionary(Of String, Byte())
        Dim m = Text.RegularExpressions.Regex.Match(mime, "boundary=(\S+)")
        If Not m.Success Then Return parts
        For Each blocco In mime.Split({"--" & m.Groups(1).Value}, StringSplitOptions.None).Skip(1)
            ' The message's XML reader turns CRLF into LF, so the blank line is either.
            Dim vuota = Text.RegularExpressions.Regex.Match(blocco, "\r?\n\r?\n")
            Dim nome = Text.RegularExpressions.Regex.Match(blocco, "filename=""([^""]+)""")
            If Not vuota.Success OrElse Not nome.Success Then Continue For
            parts(nome.Groups(1).Value) = Convert.FromBase64String(blocco.Substring(vuota.Index + vuota.Length).Trim())
        Next
        Return parts
    End Function

    ''' <summary>What is wrong with an add, or Nothing.</summary>
    Private Function Verifica(msg As XElement, canale As String, id As String) As String
        Dim parts = Parti(Campo(msg, "ED.5"))
        Dim xml = parts.Keys.FirstOrDefault(Function(k) k.EndsWith(".xml"))
        Dim pdf = parts.Keys.FirstOrDefault(Function(k) k.EndsWith(".pdf"))
        If pdf IsNot Nothing AndAlso Not Encoding.ASCII.GetString(parts(pdf)).StartsWith("%PDF") Then Return "Allegato PDF non valido"
        If xml Is Nothing Then Return If(canale = "SATR", "Referto CDA mancante", "Documento XML dell'esito mancante")
        Dim doc As XDocument
        Try
            doc = XDocument.Parse(Encoding.UTF8.GetString(parts(xml)).TrimStart(ChrW(&HFEFF)))
        Catch ex As Exception
            Return "Documento XML non leggibile"
        End Try
        Dim cf = Campo(msg, "PID.3", "CX.1")
        If canale = "SATR" Then
            If doc.Root.Name.LocalName <> "ClinicalDocument" Then Return "Il documento non è un CDA"
            If doc.Root.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = "patientRole")?.Elements().FirstOrDefault()?.@extension <> cf Then Return "Paziente del CDA diverso da PID"
        Else
            If Campo(msg, "TXA.3") <> "C1" AndAlso Campo(msg, "TXA.3") <> "C2" Then Return "Tipo documento non valido"
            If doc.Root.Element("assistito")?.Element("codiceFiscale")?.Value <> cf Then Return "Paziente dell'esito diverso da PID"
            If If(doc.Root.Element("esito")?.Value, "") = "" Then Return "Esito mancante"
        End If
        If Documenti.ContainsKey(id) Then Return "Documento " & id & " già presente"
        Return Nothing
    End Function

    Private Function Send(req As Request) As Response
        If req.Method = "GET" Then
            SyncLock Documenti
                Return Response.Text(200, "text/plain", String.Join(vbLf, Documenti.Select(Function(d) d.Key & " " & d.Value)))
            End SyncLock
        End If
        If req.ClientCertificate Is Nothing Then Return Fault("Client", "Certificato client richiesto")
        Dim body = BodyOf(req)
        Dim arg = Function(n As String) body.Elements().FirstOrDefault(Function(e) e.Name.LocalName = n)?.Value
        Dim canale = arg("in0")
        Dim msg = XElement.Parse(arg("in2"))
        Dim id = Campo(msg, "TXA.12", "EI.1")
        Dim errore As String
        SyncLock Documenti
            If msg.Name.LocalName = "MDM_T02" Then
                errore = Verifica(msg, canale, id)
                If errore Is Nothing Then Documenti(id) = canale & " " & Campo(msg, "TXA.3") & " " & Campo(msg, "PID.3", "CX.1")
            ElseIf msg.Name.LocalName = "MDM_T01" Then
                errore = If(Documenti.Remove(If(id, "")), Nothing, "Documento " & id & " sconosciuto")
            Else
                errore = "Messaggio " & msg.Name.LocalName & " non gestito"
            End If
        End SyncLock
        Dim ack = New XElement(Hl7 + "ACK",
                    New XElement(Hl7 + "MSH", New XElement(Hl7 + "MSH.9", New XElement(Hl7 + "MSG.1", "ACK"))),
                    New XElement(Hl7 + "MSA", New XElement(Hl7 + "MSA.1", If(errore Is Nothing, "AA", "AE")), New XElement(Hl7 + "MSA.2", id),
                                 New XElement(Hl7 + "MSA.3", If(errore, "Messaggio accettato"))))
        Dim ritorno = WebUtility.HtmlEncode("<risposta><payLoad>" & ack.ToString(SaveOptions.DisableFormatting) & "</payLoad></risposta>")
        Dim sole As XNamespace = "urn:Sole"
        ' The return part is qualified as the request's parts are (Mono writes them in urn:Sole).
        Return Reply(New XElement(sole + "sendMessageResponse", New XAttribute(XNamespace.Xmlns + "ns1", sole),
                        New XElement(body.Elements().First().Name.Namespace + "sendMessageReturn", ritorno)))
    End Function
End Module
