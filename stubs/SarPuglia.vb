Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.Xml
Imports System.Xml

''' <summary>
''' Stand-in for SAR Puglia: the CVP service (getPrescrizioneIdentificata,
''' setRegistraErogazioneSpec, setSospendiErogazioneRilasciaPrescrizione,
''' setAnnullaErogazioneSpec, setCambioStatoPrescrizione, getReportErogatoMensile) on /cvp and the
''' AAA service (getRuoliStruttureOperatore) on /aaa. Each request must carry a WS-Security header
''' whose BinarySecurityToken is the certificate of an operator of data.xml, whose Timestamp is in
''' its window and whose Signature over that Timestamp verifies; each CVP body a datiApplicativo
''' whose applDigest is SHA-1(nonce + created + application code). It keeps for the run the state
''' of the prescriptions and the dispensings registered (a signed CDA each).
''' </summary>
Public Module SarPuglia
    Private ReadOnly Cvp As XNamespace = "www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"
    Private ReadOnly Wsse As XNamespace = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd"
    Private ReadOnly Wsu As XNamespace = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd"
    Private ReadOnly Hl7 As XNamespace = "urn:hl7-org:v3"
    Private ReadOnly Lock As New Object
    ''' <summary>nre -> state: 1 da erogare, 2 sospesa e rilasciata, 3 erogata, 4 annullata</summary>
    Private ReadOnly Stato As New Dictionary(Of String, String)
    ''' <summary>IUP -> (nre, dispensing date yyyyMMdd..., items "codice;quantita")</summary>
    Private ReadOnly Erogazioni As New Dictionary(Of String, Tuple(Of String, String, List(Of String)))
    ''' <summary>The dispensings registered in the run, cancelled ones included: the number of the last IUP.</summary>
    Private Registrate As Integer

    Public Sub Register()
        Server.Route("/cvp", AddressOf Servizio)
        Server.Route("/aaa", AddressOf Servizio)
    End Sub

    Private ReadOnly Property Puglia As XElement
        Get
            Return Server.Data.Root.Element("puglia")
        End Get
    End Property

    ''' <summary>The text of a child of el (datiOperatore has a codiceFiscale of its own).</summary>
    Private Function Sotto(el As XElement, name As String) As String
        Return el.Elements().FirstOrDefault(Function(e) e.Name.LocalName = name)?.Value
    End Function

    ''' <summary>The operator the WS-Security header proves, or the reason it proves nobody.</summary>
    Private Function Operatore(envelope As String, ByRef errore As String) As XElement
        Dim doc As New XmlDocument With {.PreserveWhitespace = True}
        doc.LoadXml(envelope)
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("wsse", Wsse.NamespaceName)
        ns.AddNamespace("wsu", Wsu.NamespaceName)
        ns.AddNamespace("ds", SignedXml.XmlDsigNamespaceUrl)
        Dim token = doc.SelectSingleNode("//wsse:Security/wsse:BinarySecurityToken", ns)
        If token Is Nothing OrElse token.InnerText.Trim() = "" Then errore = "Certificato operatore mancante" : Return Nothing
        Dim cert As New X509Certificate2(Convert.FromBase64String(token.InnerText.Trim()))
        Dim op = Puglia.Elements("operatore").FirstOrDefault(Function(o) o.@cn = cert.GetNameInfo(X509NameType.SimpleName, False))
        If op Is Nothing Then errore = "Operatore sconosciuto" : Return Nothing
        Dim ts = doc.SelectSingleNode("//wsse:Security/wsu:Timestamp", ns)
        If ts Is Nothing Then errore = "Timestamp mancante" : Return Nothing
        Dim created = Date.Parse(ts.SelectSingleNode("wsu:Created", ns).InnerText).ToUniversalTime()
        Dim expires = Date.Parse(ts.SelectSingleNode("wsu:Expires", ns).InnerText).ToUniversalTime()
        If Date.UtcNow < created.AddMinutes(-5) OrElse Date.UtcNow > expires Then errore = "Timestamp scaduto" : Return Nothing
        Dim sig = CType(doc.SelectSingleNode("//wsse:Security/ds:Signature", ns), XmlElement)
        If sig Is Nothing Then errore = "Firma mancante" : Return Nothing
        Dim signed As New ZennoVo.SignedXmlWithId(doc)
        signed.LoadXml(sig)
        Dim rif = CType(signed.SignedInfo.References(0), Reference).Uri
        If rif <> "#" & ts.Attributes("Id", Wsu.NamespaceName)?.Value OrElse Not signed.CheckSignature(cert.PublicKey.Key) Then errore = "Firma non valida" : Return Nothing
        Return op
    End Function

    ''' <summary>Nothing when applDigest is SHA-1(nonce + created + application code).</summary>
    Private Function VerificaApplicativo(body As XElement) As String
        Dim app = body.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "datiApplicativo")
        If app Is Nothing Then Return "datiApplicativo mancante"
        Dim atteso = Convert.ToBase64String(SHA1.Create().ComputeHash(Encoding.UTF8.GetBytes(Sotto(app, "nonce") & Sotto(app, "created") & Puglia.@codiceApplicativo)))
        Return If(Sotto(app, "applDigest") = atteso, Nothing, "applDigest non valido")
    End Function

    Private Function Servizio(req As Request) As Response
        Dim body = BodyOf(req)
        Dim errore As String = Nothing
        Dim op = Operatore(SoapPart(req), errore)
        If op Is Nothing Then Return Fault("Client", errore)
        If body.Name.LocalName = "getRuoliStruttureOperatore" Then Return Ruoli(body, op)
        errore = VerificaApplicativo(body)
        If errore IsNot Nothing Then Return Fault("Client", errore)
        SyncLock Lock
            Select Case body.Name.LocalName
                Case "getPrescrizioneIdentificata" : Return Prescrizione(body)
                Case "setRegistraErogazioneSpec" : Return Registra(body, op)
                Case "setSospendiErogazioneRilasciaPrescrizione" : Return Sospendi(body)
                Case "setAnnullaErogazioneSpec" : Return Annulla(body)
                Case "setCambioStatoPrescrizione" : Return CambioStato(body)
                Case "getReportErogatoMensile" : Return Report(body)
            End Select
        End SyncLock
        Return Fault("Client", "Operazione sconosciuta: " & body.Name.LocalName)
    End Function

    Private Function Ruoli(body As XElement, op As XElement) As Response
        Dim cf = Sotto(body, "codFiscaleOperatore")
        If cf <> op.@cf Then Return Fault("Client", "Codice fiscale non corrispondente al certificato")
        Return Reply(New XElement(Cvp + "getRuoliStruttureOperatoreResponse", New XAttribute(XNamespace.Xmlns + "SANITA", Cvp),
                New XElement(Cvp + "return",
                    New XElement(Cvp + "elencoIncarichi", New XAttribute("occorrenze", op.Elements("incarico").Count()),
                        From i In op.Elements("incarico")
                        Select New XElement(Cvp + "incarico",
                            New XElement(Cvp + "codAmministrazione", i.@codAmm),
                            New XElement(Cvp + "codRuoloIstituzionale", i.@codRuolo),
                            New XElement(Cvp + "codStruttura", i.@codStruttura),
                            New XElement(Cvp + "descAmministrazione", i.@descAmm),
                            New XElement(Cvp + "descRuoloIstituzionale", i.@descRuolo),
                            New XElement(Cvp + "descStruttura", i.@descStruttura))))))
    End Function

    ''' <summary>A reply of the operation: esito "OK", or "KO" with the anomaly.</summary>
    Private Function Esito(op As String, anomalia As String, ParamArray altro As Object()) As Response
        Return Reply(New XElement(Cvp + (op & "Response"), New XAttribute(XNamespace.Xmlns + "SANITA", Cvp),
                New XElement(Cvp + "return", altro,
                    New XElement(Cvp + "elencoAnomalie",
                        If(anomalia Is Nothing, Nothing, New XElement(Cvp + "anomalia",
                            New XElement(Cvp + "codCriticita", "BLOCCANTE"),
                            New XElement(Cvp + "codice", "E" & Math.Abs(anomalia.GetHashCode() Mod 1000).ToString("000")),
                            New XElement(Cvp + "descrizione", anomalia)))),
                    New XElement(Cvp + "esito", If(anomalia Is Nothing, "OK", "KO")))))
    End Function

    ''' <summary>The element, and all below it, unprefixed in the service's namespace: the control looks them up by plain tag name.</summary>
    Private Function Senza(el As XElement) As XElement
        For Each e In el.DescendantsAndSelf()
            e.Name = Cvp + e.Name.LocalName
        Next
        el.Add(New XAttribute("xmlns", Cvp.NamespaceName))
        Return el
    End Function

    Private Function Ricetta(nre As String) As XElement
        Return Puglia.Elements("prescrizione").FirstOrDefault(Function(p) p.@nre = nre)
    End Function

    Private Function StatoDi(nre As String) As String
        Return If(Stato.ContainsKey(nre), Stato(nre), "1")
    End Function

    Private Function Prescrizione(body As XElement) As Response
        Dim nre = Sotto(body, "identificativoRicetta")
        If nre Is Nothing Then Return Fault("Client", "Richiesta non conforme: identificativoRicetta mancante")
        Dim p = Ricetta(nre)
        If p Is Nothing OrElse p.@cf <> Sotto(body, "codiceFiscale") Then Return Esito("getPrescrizioneIdentificata", "Prescrizione " & nre & " non trovata per l'assistito")
        Dim stato = StatoDi(nre)
        Dim contenuto As New List(Of Object)
        If p.@cda = "true" Then
            contenuto.Add(Senza(New XElement("prescrizione")))
            contenuto.Add(Senza(New XElement("cdaInstance", Cda(p).ToString(SaveOptions.DisableFormatting))))
            If Sotto(body, "tipoOperazione") = "4" Then
                contenuto.Add(Senza(New XElement("datiAssistitoInChiaro",
                    New XElement("cognNome", p.@cognome & " " & p.@nome), New XElement("indirizzo", p.@indirizzo & " " & p.@citta))))
            End If
            contenuto.Add(Senza(New XElement("statoRicetta", stato)))
        Else
            contenuto.Add(Senza(New XElement("prescrizione",
                New XElement("assistito", New XElement("cognome", p.@cognome), New XElement("indirizzo", p.@indirizzo), New XElement("nome", p.@nome)),
                New XElement("codRegione", "160"),
                New XElement("dataEmissione", p.@emissione),
                New XElement("datiSpec", New XElement("prestazioni", New XAttribute("occorrenze", p.Elements("prestazione").Count()),
                    From i In p.Elements("prestazione")
                    Select New XElement("prestazionePrescritta",
                        New XElement("codBrancaPrest", i.@branca), New XElement("codCatalogoPrescr", i.@catalogo), New XElement("codice", i.@codice),
                        New XElement("descrizione", i.@descrizione), New XElement("quantita", i.@quantita), New XElement("quantitaErogata", If(stato = "3", i.@quantita, "0")),
                        New XElement("statoPresc", stato), New XElement("tipoAccesso", "1")))),
                New XElement("franchigia", "0.00"),
                New XElement("prescrittore", New XElement("codASLAo", p.@asl), New XElement("codMedicoPrescrittore", p.@medicoCf), New XElement("codSpecializzazione", "MMG")),
                New XElement("quotaFissa", "0.00"),
                New XElement("statoPrescrizione", stato),
                New XElement("testata1", p.@medicoCognome & " " & p.@medicoNome),
                New XElement("ticketPrescrizione", "0.00"))))
        End If
        contenuto.Add(Senza(New XElement("oscurato", "false")))
        contenuto.Add(Senza(New XElement("salvaNelFascicolo", "true")))
        Return Esito("getPrescrizioneIdentificata", Nothing, contenuto.ToArray())
    End Function

    ''' <summary>The prescription CDA of a dematerialised prescription.</summary>
    Private Function Cda(p As XElement) As XElement
        Return New XElement(Hl7 + "ClinicalDocument",
            New XElement(Hl7 + "id", New XAttribute("root", "2.16.840.1.113883.2.9.4.3.9"), New XAttribute("extension", p.@nre)),
            New XElement(Hl7 + "code", New XAttribute("code", "57833-6")),
            New XElement(Hl7 + "effectiveTime", New XAttribute("value", p.@emissione.Replace("-", "") & "100000")),
            New XElement(Hl7 + "confidentialityCode", New XAttribute("code", "N")),
            New XElement(Hl7 + "recordTarget", New XElement(Hl7 + "patientRole",
                New XElement(Hl7 + "id", New XAttribute("root", "2.16.840.1.113883.2.9.4.3.2"), New XAttribute("extension", p.@cf)),
                New XElement(Hl7 + "addr", New XElement(Hl7 + "city", p.@citta), New XElement(Hl7 + "streetAddressLine", p.@indirizzo)),
                New XElement(Hl7 + "patient",
                    New XElement(Hl7 + "name", New XElement(Hl7 + "given", p.@nome), New XElement(Hl7 + "family", p.@cognome)),
                    New XElement(Hl7 + "administrativeGenderCode", New XAttribute("code", p.@genere)),
                    New XElement(Hl7 + "birthTime", New XAttribute("value", p.@nascita))))),
            New XElement(Hl7 + "author", New XElement(Hl7 + "assignedAuthor",
                New XElement(Hl7 + "id", New XAttribute("root", "2.16.840.1.113883.2.9.4.3.2"), New XAttribute("extension", p.@medicoCf)),
                New XElement(Hl7 + "assignedPerson", New XElement(Hl7 + "name", New XElement(Hl7 + "given", p.@medicoNome), New XElement(Hl7 + "family", p.@medicoCognome))))),
            New XElement(Hl7 + "component", New XElement(Hl7 + "structuredBody", New XElement(Hl7 + "component",
                New XElement(Hl7 + "section", New XAttribute("ID", "PRESTAZIONI"),
                    New XElement(Hl7 + "text", New XElement(Hl7 + "list",
                        From i In p.Elements("prestazione") Where i.@descrizione IsNot Nothing Select New XElement(Hl7 + "item", New XElement(Hl7 + "content", i.@descrizione)))),
                    From i In p.Elements("prestazione")
                    Select New XElement(Hl7 + "entry", New XElement(Hl7 + "observation",
                        New XElement(Hl7 + "code", New XAttribute("code", i.@codice),
                            New XElement(Hl7 + "originalText", New XElement(Hl7 + "reference", New XAttribute("value", "#" & i.@codice)))),
                        New XElement(Hl7 + "quantity", New XAttribute("value", i.@quantita)),
                        New XElement(Hl7 + "value", New XAttribute("code", i.@catalogo)))))),
                If(p.@esenzione Is Nothing, Nothing, New XElement(Hl7 + "component", New XElement(Hl7 + "section", New XAttribute("ID", "ESENZIONI"),
                    New XElement(Hl7 + "code", New XAttribute("code", p.@esenzione))))))))
    End Function

    Private Function Registra(body As XElement, op As XElement) As Response
        Dim firmato = Sotto(body, "erogazione")
        If firmato = "" Then Return Esito("setRegistraErogazioneSpec", "Firma del CDA di erogazione mancante")
        Dim cms As New SignedCms
        Try
            cms.Decode(Convert.FromBase64String(firmato))
            cms.CheckSignature(True)
        Catch ex As Exception
            Return Esito("setRegistraErogazioneSpec", "Firma del CDA di erogazione non valida")
        End Try
        If cms.SignerInfos(0).Certificate.GetNameInfo(X509NameType.SimpleName, False) <> op.@cn Then Return Esito("setRegistraErogazioneSpec", "CDA firmato da altro operatore")
        Dim cda = XElement.Parse(Encoding.UTF8.GetString(cms.ContentInfo.Content))
        Dim nre = cda.Descendants(Hl7 + "inFulfillmentOf").Descendants(Hl7 + "id").FirstOrDefault()?.@extension
        Dim p = Ricetta(nre)
        If p Is Nothing Then Return Esito("setRegistraErogazioneSpec", "Il CDA non si riferisce a una prescrizione nota")
        If cda.Descendants(Hl7 + "patientRole").Elements(Hl7 + "id").FirstOrDefault()?.@extension <> p.@cf Then Return Esito("setRegistraErogazioneSpec", "Assistito del CDA diverso dalla prescrizione")
        If StatoDi(nre) <> "1" Then Return Esito("setRegistraErogazioneSpec", "Prescrizione " & nre & " non erogabile (stato " & StatoDi(nre) & ")")
        Dim codici = cda.Descendants(Hl7 + "procedure").Select(Function(x) x.Element(Hl7 + "code")?.@code).ToList()
        If codici.Count = 0 Then Return Esito("setRegistraErogazioneSpec", "Nessuna prestazione erogata nel CDA")
        Dim prescritte = p.Elements("prestazione").Select(Function(i) i.@codice).ToList()
        Dim estranea = codici.FirstOrDefault(Function(c) Not prescritte.Contains(c))
        If estranea IsNot Nothing Then Return Esito("setRegistraErogazioneSpec", "Prestazione " & estranea & " non prescritta")
        Registrate += 1
        Dim iup = "IUP" & Registrate.ToString("000000")
        Erogazioni(iup) = Tuple.Create(nre, cda.Element(Hl7 + "effectiveTime")?.@value, codici.Select(Function(c) c & ";" & p.Elements("prestazione").First(Function(i) i.@codice = c).@quantita).ToList())
        Stato(nre) = "3"
        Return Esito("setRegistraErogazioneSpec", Nothing, New XElement(Cvp + "IUP", iup))
    End Function

    Private Function Sospendi(body As XElement) As Response
        Dim nre = Sotto(body, "identificativoPrescrizione")
        Dim p = Ricetta(nre)
        If p Is Nothing OrElse p.@cf <> Sotto(body, "cfAssistito") Then Return Esito("setSospendiErogazioneRilasciaPrescrizione", "Prescrizione " & nre & " non trovata per l'assistito")
        If StatoDi(nre) <> "1" Then Return Esito("setSospendiErogazioneRilasciaPrescrizione", "Prescrizione " & nre & " non sospendibile (stato " & StatoDi(nre) & ")")
        Stato(nre) = "2"
        Return Esito("setSospendiErogazioneRilasciaPrescrizione", Nothing)
    End Function

    Private Function Annulla(body As XElement) As Response
        Dim iup = Sotto(body, "IUP")
        If iup Is Nothing OrElse Not Erogazioni.ContainsKey(iup) Then Return Esito("setAnnullaErogazioneSpec", "Erogazione " & iup & " non trovata")
        Stato(Erogazioni(iup).Item1) = "1"
        Erogazioni.Remove(iup)
        Return Esito("setAnnullaErogazioneSpec", Nothing)
    End Function

    Private Function CambioStato(body As XElement) As Response
        Dim nre = Sotto(body, "identificativoPrescrizione")
        Dim p = Ricetta(nre)
        Dim nuovo = Sotto(body, "codStatoPrescrizione")
        If p Is Nothing OrElse p.@cf <> Sotto(body, "codiceFiscale") Then Return Esito("setCambioStatoPrescrizione", "Prescrizione " & nre & " non trovata per l'assistito")
        If Not {"1", "2", "3", "4"}.Contains(nuovo) Then Return Esito("setCambioStatoPrescrizione", "Stato " & nuovo & " non valido")
        Stato(nre) = nuovo
        Return Esito("setCambioStatoPrescrizione", Nothing)
    End Function

    Private Function Report(body As XElement) As Response
        Dim annoMese = Sotto(body, "annoMese")
        If annoMese Is Nothing OrElse Not Text.RegularExpressions.Regex.IsMatch(annoMese, "^\d{6}$") Then Return Esito("getReportErogatoMensile", "annoMese non valido")
        Dim csv As New StringBuilder("IUP;nre;codice;quantita;dataErogazione" & vbCrLf)
        For Each e In Erogazioni.Where(Function(x) If(x.Value.Item2, "").StartsWith(annoMese))
            For Each r In e.Value.Item3
                csv.Append(e.Key & ";" & e.Value.Item1 & ";" & r & ";" & e.Value.Item2 & vbCrLf)
            Next
        Next
        Return Esito("getReportErogatoMensile", Nothing, New XElement(Cvp + "fileCSV", Convert.ToBase64String(SistemaTS.Zip("erogato_" & annoMese & ".csv", csv.ToString()))))
    End Function
End Module
