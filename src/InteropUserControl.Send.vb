Imports System.Net
Imports System.ServiceModel
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Net.Security
Imports System.ServiceModel.Description
Imports System.Xml
Imports System.Text
Imports Microsoft.Win32
Imports System.Xml.XPath
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.ServiceModel.Channels

Partial Public Class InteropUserControl
    Inherits UserControl

    ''' <summary>
    ''' Public entry point. It calls no service when NotEnabled reports the control as disabled, or
    ''' when the current moment is past m_appDataScadenza. In those cases it shows a message box and
    ''' returns without touching m_SendError or m_SendErrorMessage, so callers still see the values
    ''' left by the previous call. Only when both checks pass does it run SendRequest. SendRequest
    ''' leaves its whole outcome in the control's fields rather than in a return value.
    ''' </summary>
    Public Sub Send()
        If NotEnabled() Then
            MsgBox(NOT_ENABLED)
            Exit Sub

        End If

        ' The comparison uses the full current date and time, so the cutoff is the exact instant
        ' stored in m_appDataScadenza, not the end of that day.
        If Now() > m_appDataScadenza Then
            MsgBox(NOT_DATAENABLED)
            Exit Sub
        End If

        SendRequest()
    End Sub

    ''' <summary>
    ''' The call itself, behind the licence checks of Send.
    ''' </summary>
    Private Sub SendRequest()
        ' The result fields are reset first, so a path that never touches them reports no error
        ' and an empty message. Each branch below reports failure by raising m_SendError and
        ' writing text into m_SendErrorMessage. On success that same field may instead hold a
        ' response body or XML.
        m_SendErrorMessage = ""
        m_SendError = False

        ' myBind and serviceAddress are built once and shared by the clients created below.
        ' Options set on myBind (transport security, client certificate, MTOM) apply to the client
        ' built from it. serviceAddress is built from m_Endpoint before any Try, so an invalid URI
        ' throws out of Send.
        Dim myBind As New BasicHttpsBinding()
        Dim serviceAddress As New EndpointAddress(m_Endpoint)

        '> Gruppo Gestione Web 
        If GruppoWS = GRUPPOWS_BRABELOR Then
            If Endpoint.Substring(0, 5) = "https" Then
                Dim GesWebClient As New BrabeLor.LabServiceClient(myBind, serviceAddress)

                ' ServicePointManager settings are process-wide, not per client. That is why each
                ' branch sets the protocol again rather than relying on what an earlier call left
                ' behind.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

                ' When certificate checking is off, Validation becomes the server certificate
                ' callback for every later HTTPS connection in the process. This group does not
                ' clear it afterwards, so it stays installed until another branch replaces or
                ' clears it.
                If Not (m_CertificateEnabled) Then
                    ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                End If

                ' The behaviour is stored in BasAuth, here with empty user name and password,
                ' because the end of SendRequest copies BasAuth.LastRequestXML and LastResponseXML
                ' into m_XmlRequest and m_XmlResponse for this group too.
                BasAuth = New BasicAuthenticationBehavior("", "")
                GesWebClient.Endpoint.Behaviors.Add(BasAuth)

                Try
                    ' Only these two service names produce a call. For any other ServiceName no
                    ' request is sent and Ricevuta keeps whatever it already held; the check below
                    ' treats a Nothing value as no response. PatientID is set for both calls,
                    ' Prescription only for the upload.
                    Select Case UCase(ServiceName)
                        Case "NOTIFYINREVENT"
                            Richiesta.PatientID = PatientID
                            Ricevuta = GesWebClient.NotifyINREvent(Richiesta)
                        Case "UPLOADINRRESULT"
                            Richiesta.PatientID = PatientID
                            Richiesta.Prescription = Prescription
                            Ricevuta = GesWebClient.UploadINRResult(Richiesta)
                    End Select

                Catch ex As Exception
                    m_SendError = True
                    ' The full exception text, stack trace included, goes into the message,
                    ' followed by a line feed.
                    m_SendErrorMessage = "Errore su richiesta Web Service: " + ex.ToString + vbLf

                End Try


                ' There are three outcomes. A thrown call or a missing response keeps the state
                ' set above. A response with Success true clears the error and sets the message to
                ' "Success". Otherwise the service's own ErrorMessage becomes the message and the
                ' error flag is raised. This group does not return, so control goes on to the
                ' m_ServiceName dispatch and to the final copy of BasAuth's XML.
                If m_SendError Or Ricevuta Is Nothing Then
                    ' Nessuna risposta da leggere: chiamata fallita o servizio non INR
                ElseIf Ricevuta.Success Then
                    m_SendError = False
                    m_SendErrorMessage = "Success"
                Else
                    m_SendError = True
                    m_SendErrorMessage = Ricevuta.ErrorMessage
                End If

            Else
                ' These are the same steps as the https half, but over a BasicHttpBinding built
                ' here; myBind is not used by this client. The TLS protocol and certificate
                ' callback set below only affect HTTPS connections made later in the process.
                Dim binding As New BasicHttpBinding()
                Dim GesWebClient As New BrabeLor.LabServiceClient(binding, serviceAddress)

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

                If Not (m_CertificateEnabled) Then
                    ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                End If

                BasAuth = New BasicAuthenticationBehavior("", "")
                GesWebClient.Endpoint.Behaviors.Add(BasAuth)

                Try
                    Select Case UCase(ServiceName)
                        Case "NOTIFYINREVENT"
                            Richiesta.PatientID = PatientID
                            Ricevuta = GesWebClient.NotifyINREvent(Richiesta)
                        Case "UPLOADINRRESULT"
                            Richiesta.PatientID = PatientID
                            Richiesta.Prescription = Prescription
                            Ricevuta = GesWebClient.UploadINRResult(Richiesta)
                    End Select

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su richiesta Web Service: " + ex.ToString + vbLf

                End Try


                ' Same mapping of call outcome to m_SendError and m_SendErrorMessage as in the
                ' https half.
                If m_SendError Or Ricevuta Is Nothing Then
                    ' Nessuna risposta da leggere: chiamata fallita o servizio non INR
                ElseIf Ricevuta.Success Then
                    m_SendError = False
                    m_SendErrorMessage = "Success"
                Else
                    m_SendError = True
                    m_SendErrorMessage = Ricevuta.ErrorMessage
                End If

            End If

        ElseIf GruppoWS = GRUPPOWS_EMILIAROMAGNA Then
            '> Gruppo il GOLD / FSE Puglia
            Dim GoldClient As New SR_SAR_EmiliaRomagna.solePortClient(myBind, serviceAddress)
            ' This group sets the callback in both cases: Validation when checking is off, Nothing
            ' when it is on. So a callback left by an earlier call does not carry into this one.
            If Not (m_CertificateEnabled) Then
                ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
            Else
                ServicePointManager.ServerCertificateValidationCallback = Nothing
            End If

            Dim NewCertificate As X509Certificate2
            ' These settings configure myBind, from which GoldClient was built, for HTTPS with the
            ' client certificate as the TLS credential. The certificate itself is attached inside
            ' the Try below.
            myBind.Security.Mode = BasicHttpsSecurityMode.Transport
            myBind.Security.Transport.ClientCredentialType = HttpClientCredentialType.Certificate
            BasAuth = New BasicAuthenticationBehavior("", "")
            GoldClient.Endpoint.Behaviors.Add(BasAuth)

            ' The result fields are reset again here because everything from this point on decides
            ' them, and the group returns before the shared end of the method.
            m_SendError = False
            m_SendErrorMessage = ""
            ' Unlike the other groups, this one allows TLS 1.0, 1.1 and 1.2, combined as flags.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls


            Dim docMessage As XmlDocument = New XmlDocument()
            Dim strMessage As String

            ' This Try covers loading the certificate, the call and the payload extraction. Any
            ' failure there ends with m_SendError true and only ex.Message, without the stack
            ' trace. Examples are a missing file, no "<payLoad>" in the reply, or payload text
            ' that is not well-formed XML.
            Try
                ' A certificate that cannot be opened (wrong password) fails the call like any other error.
                NewCertificate = New X509Certificate2(m_CertFilePath, m_CertPassword)
                GoldClient.ClientCredentials.ClientCertificate.Certificate = NewCertificate
                ' The first argument is "SATR" when ServiceName contains "FSE", otherwise
                ' "SATAMM"; m_xmlMsg is the message sent. The returned string is HTML-decoded, so
                ' an entity-encoded "&lt;payLoad&gt;" becomes real markup that the IndexOf calls
                ' below can find.
                m_SendErrorMessage = WebUtility.HtmlDecode(GoldClient.sendMessage(IIf(ServiceName.Contains("FSE"), "SATR", "SATAMM"), "LABNET", m_xmlMsg, "?", "?"))


                ' This extracts the text between "<payLoad>" and "</payLoad>". The start is the
                ' opening tag's index plus its 9 characters. The length is the index of
                ' "/payLoad", minus the opening index, minus 10 (9 for the tag plus 1 for the "<"
                ' before the slash). For "<payLoad>AB</payLoad>" the opening index is 0 and
                ' "/payLoad" is at 12, giving Substring(9, 2) = "AB". A missing tag yields -1
                ' indexes and Substring throws.
                strMessage = m_SendErrorMessage.Substring(m_SendErrorMessage.IndexOf("<payLoad>") + 9, m_SendErrorMessage.IndexOf("/payLoad") - m_SendErrorMessage.IndexOf("<payLoad>") - 10)

                ' Loading the payload checks that it is well-formed XML with one root. On success
                ' m_SendErrorMessage holds the re-serialised payload rather than an error text,
                ' and m_SendError stays false.
                docMessage.LoadXml(strMessage)
                m_SendErrorMessage = docMessage.OuterXml

            Catch ex As Exception
                m_SendError = True
                m_SendErrorMessage = ex.Message

            End Try

            ' This group returns here, so it copies BasAuth's captured XML itself instead of
            ' reaching the shared copy at the end of the method.
            m_XmlRequest = BasAuth.LastRequestXML
            m_XmlResponse = BasAuth.LastResponseXML
            Exit Sub

        ElseIf GruppoWS = GRUPPOWS_LOMBARDIA Then
            '> Gruppo FSE Puglia / Emilia Romagna / Piemonte

            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            ' The JSON group posts with HttpWebRequest directly, not through a WCF client. Neither
            ' BasAuth nor SecurityInterceptor takes part, and this path leaves m_XmlRequest and
            ' m_XmlResponse as they were.
            m_SendError = False
            ' m_Endpoint must be an http or https URI; the CType to HttpWebRequest throws for
            ' other schemes, outside any Try.
            Dim oWebRequest As HttpWebRequest = CType(System.Net.WebRequest.Create(m_Endpoint), HttpWebRequest)
            oWebRequest.ContentType = "application/json"
            oWebRequest.Method = "POST"
            ' The client certificate is loaded from m_CertFilePath with m_CertPassword. Both this
            ' and opening the request stream below happen before the Try. So a bad certificate
            ' file, or a connection failure while getting the stream, propagates out of Send
            ' instead of landing in m_SendErrorMessage.
            oWebRequest.ClientCertificates.Add(New X509Certificate2(m_CertFilePath, m_CertPassword))

            ' ... Use HttpWebRequest.
            Using streamWriter As New StreamWriter(oWebRequest.GetRequestStream())

                '> JSON String Service ERog ...
                streamWriter.Write(m_JsonText)
                ' m_JsonText is written unchanged. Closing the writer also closes the request
                ' stream, which has to be done before GetResponse is called; the Using would close
                ' it again without harm.
                streamWriter.Close()

            End Using

            Try
                ' On success the whole response body, whatever its content, becomes
                ' m_SendErrorMessage and m_SendError stays false.
                Dim httpResponse As HttpWebResponse = DirectCast(oWebRequest.GetResponse(), HttpWebResponse)

                Using streamReader As New StreamReader(httpResponse.GetResponseStream())
                    m_SendErrorMessage = streamReader.ReadToEnd()
                End Using

            Catch webEx As WebException
                ' Only WebException is caught. If it has no response (name resolution, connection
                ' or timeout failures), the message is just the exception text. If it carries an
                ' HTTP error response, the server's body is appended and the status code is
                ' written to the console. In both cases m_SendError is raised after the If.
                Dim response As WebResponse = webEx.Response
                If response Is Nothing Then
                    m_SendErrorMessage = "Errore su invio richiesta: " + webEx.ToString + vbLf
                Else
                    Using response
                        Dim errorResponse As HttpWebResponse = CType(response, HttpWebResponse)
                        Console.WriteLine("Error code: {0}", errorResponse.StatusCode)

                        Using data As Stream = response.GetResponseStream
                            Using reader = New StreamReader(data)
                                Dim responseText As String = reader.ReadToEnd()
                                m_SendErrorMessage = "Errore su invio richiesta: " + webEx.ToString + vbLf + responseText
                            End Using
                        End Using
                    End Using
                End If
                m_SendError = True
            End Try

            Exit Sub

        ElseIf GruppoWS = GRUPPOWS_RIDEMA_SAR Then
            '> Gruppo SAR
            If InStr(m_appOptions, "SAR") = 0 Then
                MsgBox(NOT_WSENABLED)
                Exit Sub
            End If

            ' A new SecurityInterceptor, carrying m_CertCN and m_PinCNS, is built on each call for
            ' the SAR group. The Puglia service cases attach it to their clients, and the end of
            ' the method reads its captured XML instead of BasAuth's.
            SecurityInterceptor = New SecurityBehavior()
            With SecurityInterceptor
                .certcn = m_CertCN
                .pinCNS = m_PinCNS
            End With

            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        ElseIf GruppoWS = GRUPPOWS_RIDEMA_SAC Then
            ' The SAC group is gated on the same "SAR" option as the SAR group, then authenticates
            ' with m_Username and m_Password through BasAuth.
            If InStr(m_appOptions, "SAR") = 0 Then
                MsgBox(NOT_WSENABLED)
                Exit Sub
            End If

            BasAuth = New BasicAuthenticationBehavior(m_Username, m_Password)
        ElseIf InStr(m_appOptions, "730") = 0 Then

            MsgBox(NOT_WSENABLED)
            Exit Sub
        Else
            ' Groups that pass the 730 check use basic credentials. This BasAuth is the one the
            ' 730, DEM, test and session cases attach to their clients.
            BasAuth = New BasicAuthenticationBehavior(m_Username, m_Password)
        End If
        ' For the SAR group, every service except the role lookup carries the application and
        ' operator blocks in bodyRequest. The role lookup sends only the operator's code as a
        ' plain argument. And evaluates both sides, so ServiceName is read even for other groups.
        If GruppoWS = GRUPPOWS_RIDEMA_SAR And Not (ServiceName.ToUpper = "GETRUOLISTRUTTUREOPERATORE") Then
            datiApplicativo.nome = m_appName
            datiApplicativo.produttore = m_appCompany
            datiApplicativo.versione = m_appVer
            datiApplicativo.nonce = m_appNonce
            ' In this custom format "T" is not a specifier and is copied literally, and "zz"
            ' yields the signed hour offset such as "+01". The value is local time shaped like
            ' "yyyy-MM-ddTHH:mm:ss+01".
            datiApplicativo.created = Date.Now.ToString("yyyy-MM-ddTHH:mm:sszz")
            Dim SHA1 As New System.Security.Cryptography.SHA1CryptoServiceProvider()
            ' applDigest is Base64 of the SHA-1 of the UTF-8 bytes of nonce + created +
            ' m_codiceApplicativo, joined without separators in that order. With nonce "N",
            ' created "T" and code "C", the hashed text is "NTC". SHA-1 gives 20 bytes, so the
            ' digest is a 28-character Base64 string ending in "=". The hash uses the created
            ' value just stored, so the sent timestamp and the digest match; changing the order,
            ' format or encoding changes the digest.
            datiApplicativo.applDigest = Convert.ToBase64String(SHA1.ComputeHash(System.Text.Encoding.UTF8.GetBytes(datiApplicativo.nonce + datiApplicativo.created + m_codiceApplicativo)))
            datiOperatore.codiceFiscale = m_CFOperatore
            bodyRequest.datiOperatore = datiOperatore
            bodyRequest.datiApplicativo = datiApplicativo
        End If

        '> Servizio Di Inserimento Tampone
        Select Case UCase(m_ServiceName)
            Case "INSERIMENTOTAMPONE"

                ' Test insertion and cancellation attach BasAuth. Each sets
                ' Richiesta.OpzioniRequest from its own options field, OpzioniRequestI or
                ' OpzioniRequestC, just before the call, because Richiesta is shared by all cases.
                Dim serviceClient As New SR_COV19_STS_Inserimento.inserimentoTestSierologicoPTClient(myBind, serviceAddress)

                '> Entrust binding
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                ' Here the callback is only installed, never cleared, so when checking is on,
                ' whatever callback an earlier call left remains in force.
                If Not (m_CertificateEnabled) Then
                    ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                End If

                serviceClient.Endpoint.Behaviors.Add(BasAuth)

                Richiesta.OpzioniRequest = OpzioniRequestI
                Try
                    Ricevuta = serviceClient.inserimentoTestSierologico(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su richiesta inserimento test: " + ex.ToString + vbLf

                End Try


            Case "CANCELLAZIONETAMPONE"

                Dim serviceClient As New SR_COV19_STS_Cancellazione.cancellazioneTestSierologicoPTClient(myBind, serviceAddress)

                '> Entrust binding
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                If Not (m_CertificateEnabled) Then
                    ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                End If

                serviceClient.Endpoint.Behaviors.Add(BasAuth)

                Richiesta.OpzioniRequest = OpzioniRequestC
                Try
                    Ricevuta = serviceClient.cancellazioneTestSierologico(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su richiesta inserimento test: " + ex.ToString + vbLf

                End Try

            Case "SETREGISTRAEROGAZIONESPEC"
                ' This case builds a CDA document from the control's fields, signs its text and
                ' sends the signature result as bodyRequest.erogazione. A prescrizioneDiff block
                ' is added only when m_idTicket is set.
                Dim servicePuglia As New SR_SAR_Puglia.CVPClient(myBind, serviceAddress)
                Dim prescrizioneDiffe As SR_SAR_Puglia.prescrizioneDiff = New SR_SAR_Puglia.prescrizioneDiff
                prescrizioneDiffe.elencoDettagliPrescrizioniDiff = New SR_SAR_Puglia.elencoDettagliPrescrizioniDiff

                Dim headerId As String
                Dim CDAEstrazione As XDocument
                Dim CDAHash As String

                ' Like the other Puglia cases, this installs Validation when checking is off and
                ' clears the callback otherwise, so each call starts from a known process-wide
                ' setting.
                If Not (m_CertificateEnabled) Then
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                Else
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
                End If

                servicePuglia.Endpoint.Behaviors.Add(SecurityInterceptor)

                '> Costruzione velocizzata CDA Header
                headerId = m_nre + "E" + m_dataSpedizione + Format(Date.UtcNow.Millisecond, "000")
                CDAEstrazione = New XDocument
                ' cda_headers supplies the root element. Every later part is appended under
                ' CDAEstrazione.Root, so the serialised CDA keeps exactly the order of these Add
                ' calls.
                CDAEstrazione.Add(cda_headers(headerId, m_dataSpedizione, m_Maggiortutela))

                ' The record target builder is chosen from the shape of m_cfAssistito, and Val
                ' reads only leading digits. For "ABC1234567890123", Val of the text from the
                ' fourth character is 1234567890123 > 0 and Val("A") = 0, so cda_recordTargetSTP
                ' is used. "ABCDEF..." gives 0 from the fourth character, and a code starting with
                ' a digit fails the second test; both use cda_recordTarget.
                If Val(Mid(m_cfAssistito, 4)) > 0 And Val(Mid(m_cfAssistito, 1, 1)) = 0 Then
                    CDAEstrazione.Root.Add(cda_recordTargetSTP(m_cfAssistito, m_AssNome, m_AssCognome, m_AssIndirizzo, m_AssCitta, m_AssGenere, m_AssDataNascita))
                Else
                    CDAEstrazione.Root.Add(cda_recordTarget(m_cfAssistito, m_AssNome, m_AssCognome, m_AssIndirizzo, m_AssCitta, m_AssGenere, m_AssDataNascita))
                End If
                CDAEstrazione.Root.Add(cda_author(m_dataSpedizione, m_labCf, m_labNome, m_labCognome, m_codStruttura, m_CodiceCup))
                CDAEstrazione.Root.Add(cda_custodian(m_codStruttura))
                CDAEstrazione.Root.Add(cda_legalAuthenticator(m_dataSpedizione, m_labCf, m_labNome, m_labCognome))
                CDAEstrazione.Root.Add(cda_participant(m_CodiceCup))
                ' inFulfillmentOf receives the first 15 characters of headerId. These are all from
                ' m_nre when m_nre has at least 15 characters.
                CDAEstrazione.Root.Add(cda_inFulfillmentOf(Mid(headerId, 1, 15)))
                CDAEstrazione.Root.Add(cda_component(m_cfAssistito, m_labCf, m_dataSpedizione, m_codBranca, m_ElencoPrestazioni, m_totTicket, m_quotaFissa, m_franchigia, m_dataSpedizione))

                ' Elements created without a namespace would serialise with xmlns="" under the
                ' namespaced root. This loop removes any explicit xmlns attribute on them and
                ' moves each into its parent's namespace. Descendants runs in document order, so a
                ' parent is renamed before its children and the namespace cascades down the tree.
                ' Elements already in a namespace are left alone.
                For Each element In CDAEstrazione.Root.Descendants()
                    If element.Name.NamespaceName = "" Then
                        element.Attributes(XName.Get("xmlns")).Remove()
                        element.Name = element.Parent.Name.Namespace + element.Name.LocalName
                    End If
                Next

                Dim XmlCDA As XmlDocument = New XmlDocument()

                ' The XML declaration is prepended only for the stored copy m_CDAErogazione.
                ' Loading it into an XmlDocument also makes malformed output throw before anything
                ' is sent.
                XmlCDA.LoadXml("<?xml version='1.0' encoding='UTF-8'?>" + CDAEstrazione.ToString)

                m_CDAErogazione = XmlCDA.OuterXml

                ' The text passed for signing is CDAEstrazione.ToString, without the declaration.
                ' An empty result from SignSHA256 triggers the fallback to Sign, and the resulting
                ' string is what is sent as erogazione.
                CDAHash = SignSHA256(CDAEstrazione.ToString)

                If CDAHash = "" Then
                    CDAHash = Sign(CDAEstrazione.ToString)
                End If

                Dim SizeCDA As Int64 = Len(CDAHash)

                '> Valorizzazione dati richiesta Servizio
                bodyRequest.tipoOperazione = m_tipoOperazione
                ' The prescrizioneDiff block is built only when m_idTicket is set. Its diagnosis
                ' comes from the first entry of m_ElencoPrestazioni, so that list needs at least
                ' one item. CodDiagnosi is used when non-empty, otherwise the TestoDiagnosi text.
                If Not IsNothing(m_idTicket) Then
                    bodyRequest.idTiket = m_idTicket

                    prescrizioneDiffe.cfMedico1 = m_medicoCf
                    prescrizioneDiffe.cfAssistito = m_cfAssistito
                    If m_ElencoPrestazioni(0).CodDiagnosi <> "" Then
                        prescrizioneDiffe.codDiagnosi = m_ElencoPrestazioni(0).CodDiagnosi
                    Else
                        prescrizioneDiffe.descrizioneDiagnosi = m_ElencoPrestazioni(0).TestoDiagnosi
                    End If
                    ' A non-empty m_codEsenzione is sent with nonEsente False. An empty one sends
                    ' no code and nonEsente True.
                    If m_codEsenzione <> "" Then
                        prescrizioneDiffe.codEsenzione = m_codEsenzione
                        prescrizioneDiffe.nonEsente = False
                    Else
                        prescrizioneDiffe.nonEsente = True
                    End If
                    prescrizioneDiffe.dataCompilazione = m_dataCompilazione

                    Dim i As Integer = 0

                    ' The loop runs to m_PrestazioniCount, not to the list's size, so the count
                    ' must not exceed the list length. Only entries whose Differita is exactly "1"
                    ' are copied: with three entries flagged "1", "0", "1", the block gets the
                    ' first and the third.
                    For r As Integer = 0 To m_PrestazioniCount - 1

                        If m_ElencoPrestazioni(r).Differita = "1" Then
                            Dim dettaglioPrescDiffe As SR_SAR_Puglia.prestazioneDiff
                            dettaglioPrescDiffe = New SR_SAR_Puglia.prestazioneDiff
                            dettaglioPrescDiffe.codCatalogoPrescr = m_ElencoPrestazioni(r).CodReg
                            dettaglioPrescDiffe.descrProdPrest = m_ElencoPrestazioni(r).Desc
                            dettaglioPrescDiffe.codProdPrest = m_ElencoPrestazioni(r).codice
                            dettaglioPrescDiffe.quantita = m_ElencoPrestazioni(r).Qta
                            dettaglioPrescDiffe.tipoAccesso = m_ElencoPrestazioni(r).TipoAccesso

                            prescrizioneDiffe.elencoDettagliPrescrizioniDiff.Add(dettaglioPrescDiffe)

                            dettaglioPrescDiffe = Nothing

                        End If
                    Next

                    bodyRequest.prescrizioneDiff = prescrizioneDiffe
                End If
                ' These three fields are set whether or not m_idTicket is present. The version
                ' sent is m_SpecVersion.
                bodyRequest.oscurato = m_oscurato
                bodyRequest.erogazione = CDAHash
                bodyRequest.versione = m_SpecVersion

                Richiesta.Body = bodyRequest

                Try
                    ' A thrown call is recorded, and the response XML captured by
                    ' SecurityInterceptor is still examined below.
                    Ricevuta = servicePuglia.setRegistraErogazioneSpec(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta : " + ex.ToString + vbLf

                End Try

                ' TestFaultResponse runs on the raw captured response, and m_FaultResponse is read
                ' right after it. When that flag is clear, a reply that TestEsitoRichiesta rejects
                ' is reported as an error with the fixed text "Esito richiesta negativo!". When
                ' the flag is set, this case adds nothing.
                TestFaultResponse(SecurityInterceptor.LastResponseXML)

                If Not (m_FaultResponse) Then

                    If Not (TestEsitoRichiesta(SecurityInterceptor.LastResponseXML)) Then
                        m_SendError = True
                        m_SendErrorMessage = "Esito richiesta negativo!"
                    End If

                End If

            Case "SETSOSPENDIEROGAZIONERILASCIAPRESCRIZIONE"
                Dim servicePuglia As New SR_SAR_Puglia.CVPClient(myBind, serviceAddress)

                If Not (m_CertificateEnabled) Then
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                Else
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
                End If

                servicePuglia.Endpoint.Behaviors.Add(SecurityInterceptor)

                '> Valorizzazione dati richiesta Servizio
                bodyRequest.identificativoPrescrizione = m_nre
                bodyRequest.cfAssistito = m_cfAssistito
                ' This case always sends tipoOperazione 3, whatever m_tipoOperazione holds. The
                ' prescription is identified by m_nre together with m_cfAssistito.
                bodyRequest.tipoOperazione = 3
                Richiesta.Body = bodyRequest

                Try
                    Ricevuta = servicePuglia.setSospendiErogazioneRilasciaPrescrizione(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta : " + ex.ToString + vbLf

                End Try

                TestFaultResponse(SecurityInterceptor.LastResponseXML)

                If Not (m_FaultResponse) Then

                    If Not (TestEsitoRichiesta(SecurityInterceptor.LastResponseXML)) Then
                        m_SendError = True
                        m_SendErrorMessage = "Esito richiesta negativo!"
                    End If

                End If

            Case "SETANNULLAEROGAZIONESPEC"
                Dim servicePuglia As New SR_SAR_Puglia.CVPClient(myBind, serviceAddress)

                If Not (m_CertificateEnabled) Then
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                Else
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
                End If

                servicePuglia.Endpoint.Behaviors.Add(SecurityInterceptor)

                '> Valorizzazione dati richiesta Servizio
                bodyRequest.IUP = m_nre
                ' elencoPrestazioniErog is set to Nothing, so the cancellation carries no service
                ' list. codAnnullamento is only sent when m_codAnnullamento is non-empty.
                bodyRequest.elencoPrestazioniErog = Nothing
                bodyRequest.versione = m_SpecVersion
                If Not (m_codAnnullamento = "") Then
                    bodyRequest.codAnnullamento = m_codAnnullamento
                End If
                Richiesta.Body = bodyRequest

                Try
                    Ricevuta = servicePuglia.setAnnullaErogazioneSpec(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta : " + ex.ToString + vbLf

                End Try

                TestFaultResponse(SecurityInterceptor.LastResponseXML)

                If Not (m_FaultResponse) Then

                    If Not (TestEsitoRichiesta(SecurityInterceptor.LastResponseXML)) Then
                        m_SendError = True
                        m_SendErrorMessage = "Esito richiesta negativo!"
                    End If

                End If


            Case "SETCAMBIOSTATOPRESCRIZIONE"
                Dim servicePuglia As New SR_SAR_Puglia.CVPClient(myBind, serviceAddress)

                If Not (m_CertificateEnabled) Then
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                Else
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
                End If

                servicePuglia.Endpoint.Behaviors.Add(SecurityInterceptor)

                '> Valorizzazione dati richiesta Servizio
                bodyRequest.identificativoPrescrizione = m_nre
                ' All values come straight from the control's fields without checks, so empty
                ' fields are sent as they are.
                bodyRequest.codiceFiscale = m_cfAssistito
                bodyRequest.codStatoPrescrizione = m_CodStatoPresc
                bodyRequest.codStrutturaErogatrice = m_codStrutturaErogatrice
                bodyRequest.codNazionaleAziendaCup = m_CodiceCup
                bodyRequest.dataRiferimento = m_dataRif
                bodyRequest.versione = m_SpecVersion
                Richiesta.Body = bodyRequest

                Try
                    Ricevuta = servicePuglia.setCambioStatoPrescrizione(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta : " + ex.ToString + vbLf

                End Try

                TestFaultResponse(SecurityInterceptor.LastResponseXML)

                If Not (m_FaultResponse) Then

                    If Not (TestEsitoRichiesta(SecurityInterceptor.LastResponseXML)) Then
                        m_SendError = True
                        m_SendErrorMessage = "Esito richiesta negativo!"
                    End If

                End If


            Case "GETREPORTEROGATOMENSILE"
                Dim servicePuglia As New SR_SAR_Puglia.CVPClient(myBind, serviceAddress)

                If Not (m_CertificateEnabled) Then
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                Else
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
                End If

                servicePuglia.Endpoint.Behaviors.Add(SecurityInterceptor)

                '> Valorizzazione dati richiesta Servizio
                bodyRequest.annoMese = m_annoMese
                Richiesta.Body = bodyRequest

                Try
                    Ricevuta = servicePuglia.getReportErogatoMensile(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta : " + ex.ToString + vbLf

                End Try

                TestFaultResponse(SecurityInterceptor.LastResponseXML)

                If Not (m_FaultResponse) Then

                    Dim bodyXml As XmlNode
                    Dim ReceiveXML As XmlDocument

                    ReceiveXML = New XmlDocument
                    ' The report comes as Base64 text in the first element whose qualified name is
                    ' "SANITA:fileCSV". It is decoded to the bytes of a zip archive. A reply
                    ' without that element leaves bodyXml Nothing and throws here, outside any
                    ' Try.
                    ReceiveXML.LoadXml(SecurityInterceptor.LastResponseXML)

                    bodyXml = ReceiveXML.GetElementsByTagName("SANITA:fileCSV")(0)

                    Dim x As Byte() = Convert.FromBase64String(bodyXml.InnerXml)
                    ' Array2File gets a relative name, which resolves against the current
                    ' directory. That is the same directory CurDir returns when the zip is
                    ' reopened below.
                    Dim ReturnCode As Integer =
                    Array2File(x, "Report" + m_annoMese + ".zip")

                    ' A return of -1 from Array2File is the only write failure checked. It sets
                    ' the message but leaves m_SendError as it was.
                    If ReturnCode = -1 Then
                        m_SendErrorMessage = "Errore scrittura file"
                    Else
                        Dim strControlPathCsv As String
                        Dim strExtractPath As String

                        strControlPathCsv = CurDir() + "\" + "Report" + m_annoMese + ".zip"
                        strExtractPath = CurDir() + "\" + "Report_Erogato" + "\" + m_annoMese
                        ' ExtractToDirectory throws when a file it extracts already exists, so an
                        ' earlier extraction for the same month is removed first. After extraction
                        ' the zip is deleted, leaving only Report_Erogato\<annoMese> under the
                        ' current directory.
                        If Directory.Exists(strExtractPath) Then Directory.Delete(strExtractPath, True)
                        ZipFile.ExtractToDirectory(strControlPathCsv, strExtractPath)

                        File.Delete(strControlPathCsv)

                    End If


                End If
            Case "GETRUOLISTRUTTUREOPERATORE"
                ' The role lookup uses its own client type and passes only m_CFOperatore. It sets
                ' TLS 1.2 itself because no group-level setup sets it for the SAC or 730 groups.
                Dim servicePuglia As New SR_SAR_PugliaServiceAAA.AAAClient(myBind, serviceAddress)

                If Not (m_CertificateEnabled) Then
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                Else
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
                End If

                servicePuglia.Endpoint.Behaviors.Add(SecurityInterceptor)

                '> Valorizzazione dati richiesta Servizio
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                Try
                    Ricevuta = servicePuglia.getRuoliStruttureOperatore(m_CFOperatore)
                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta : " + ex.ToString + vbLf

                End Try

                TestFaultResponse(SecurityInterceptor.LastResponseXML)

                If Not (m_FaultResponse) Then
                    Dim Doc As XmlDocument = New XmlDocument()
                    Dim Tabella As XmlNodeList
                    Dim Riga As XmlNodeList

                    Dim Testata As XmlNode
                    Dim Risposta As XmlElement

                    Doc.LoadXml(SecurityInterceptor.LastResponseXML)
                    Tabella = Doc.GetElementsByTagName("SANITA:elencoIncarichi")

                    ' m_ElencoRuoliCount is taken from the occorrenze attribute of the first
                    ' SANITA:elencoIncarichi element. It is not counted from the incarico elements
                    ' read below. A missing element or attribute throws.
                    m_ElencoRuoliCount = Tabella.Item(0).Attributes("occorrenze").Value()

                    Riga = Doc.GetElementsByTagName("SANITA:incarico")
                    ' Each SANITA:incarico becomes one RuoloIstituzionale appended to
                    ' m_ElencoRuoli, and this method does not clear the list first. Children are
                    ' matched by prefixed name, so missing children stay "" and a reply using a
                    ' different prefix leaves every field empty.
                    For Each Testata In Riga
                        Dim codRuoloIstituzionale As String = ""
                        Dim descRuoloIstituzionale As String = ""
                        Dim codStruttura As String = ""
                        Dim descStruttura As String = ""
                        Dim codAmministrazione As String = ""
                        Dim descAmministrazione As String = ""

                        For Each Risposta In Testata
                            Select Case Risposta.Name
                                Case "SANITA:codRuoloIstituzionale"
                                    codRuoloIstituzionale = Risposta.InnerText
                                Case "SANITA:descRuoloIstituzionale"
                                    descRuoloIstituzionale = Risposta.InnerText
                                Case "SANITA:codStruttura"
                                    codStruttura = Risposta.InnerText
                                Case "SANITA:descStruttura"
                                    descStruttura = Risposta.InnerText
                                Case "SANITA:codAmministrazione"
                                    codAmministrazione = Risposta.InnerText
                                Case "SANITA:descAmministrazione"
                                    descAmministrazione = Risposta.InnerText
                            End Select

                        Next

                        m_ElencoRuoli.Add(New RuoloIstituzionale(codRuoloIstituzionale, descRuoloIstituzionale, codStruttura, descStruttura, codAmministrazione, descAmministrazione))

                    Next
                Else
                    ' Here a fault response is itself reported as an error with the fixed text.
                    ' The other Puglia cases leave fault details entirely to TestFaultResponse.
                    m_SendError = True
                    m_SendErrorMessage = "Esito richiesta negativo!"
                End If
            Case "GETPRESCRIZIONEIDENTIFICATA"
                Dim servicePuglia As New SR_SAR_Puglia.CVPClient(myBind, serviceAddress)

                If Not (m_CertificateEnabled) Then
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                Else
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
                End If

                servicePuglia.Endpoint.Behaviors.Add(SecurityInterceptor)

                '> Valorizzazione dati richiesta Servizio
                bodyRequest.identificativoRicetta = m_nre
                bodyRequest.codiceFiscale = m_cfAssistito
                bodyRequest.versione = m_SpecVersion
                bodyRequest.tipoOperazione = m_tipoOperazione
                Richiesta.body = bodyRequest

                ' frmShow shows the application and service name while the blocking call runs. It
                ' is hidden right after; the call's exceptions are caught inside, so Hide always
                ' runs.
                frmShow.LbUserName.Text = m_appName + " by " + m_appCompany
                frmShow.LblMessage.Text = "Invio richiesta Web Service: " + m_ServiceName

                '> Invio Richiesta servizio
                frmShow.Show()
                Try
                    Ricevuta = servicePuglia.getPrescrizioneIdentificata(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta : " + ex.ToString + vbLf

                End Try
                frmShow.Hide()

                TestFaultResponse(SecurityInterceptor.LastResponseXML)

                If Not (m_FaultResponse) Then

                    Dim Testata As XmlNode
                    Dim XmlBody As XmlDocument
                    Dim i As Integer
                    Dim dosePrestZioni As XmlNodeList
                    Dim XMd As XmlDocument = New XmlDocument()

                    XMd.LoadXml(SecurityInterceptor.LastResponseXML)
                    ' The raw response is written to a fixed file path before parsing. If that
                    ' folder does not exist, Save throws and nothing here catches it.
                    XMd.Save("C:\Labnetw\XML_ResponseGP.xml")

                    ' The reply has three shapes. A "prescrizione" with children holds structured
                    ' fields, parsed next. A "prescrizione" without children holds the
                    ' prescription in a cdaInstance element. When "prescrizione" is missing
                    ' entirely, only operation type 4 reads anything.
                    Testata = XMd.GetElementsByTagName("prescrizione")(0)

                    If Not (Testata Is Nothing) Then
                        If Testata.HasChildNodes Then

                            XmlBody = New XmlDocument()
                            ' Leggo il contenuto del body
                            XmlBody.LoadXml(Testata.OuterXml)
                            Try
                                ' The three patient fields are read together. If any node is
                                ' missing, InnerText on Nothing throws and all three are cleared,
                                ' even those already read.
                                m_AssNome = XmlBody.SelectSingleNode(xmlPath("assistito/nome")).InnerText
                                m_AssCognome = XmlBody.SelectSingleNode(xmlPath("assistito/cognome")).InnerText
                                m_AssIndirizzo = XmlBody.SelectSingleNode(xmlPath("assistito/indirizzo")).InnerText
                            Catch ex As Exception
                                m_AssNome = ""
                                m_AssCognome = ""
                                m_AssIndirizzo = ""
                            End Try

                            ' Both dates are optional and keep their previous values when absent.
                            ' m_dataCompilazione then copies m_dataEmissione.
                            If Not IsNothing(XmlBody.SelectSingleNode(xmlPath("dataEmissione"))) Then
                                m_dataEmissione = XmlBody.SelectSingleNode(xmlPath("dataEmissione")).InnerText
                            End If
                            If Not IsNothing(XmlBody.SelectSingleNode(xmlPath("dataSpedizione"))) Then
                                m_dataSpedizione = XmlBody.SelectSingleNode(xmlPath("dataSpedizione")).InnerText
                            End If

                            m_dataCompilazione = m_dataEmissione
                            ' Unlike the guarded reads, these nodes are required. A missing
                            ' testata1, prescriber code, ASL, specialisation, status or ticket
                            ' throws outside any local Try and ends SendRequest with an exception.
                            m_medico = XmlBody.SelectSingleNode(xmlPath("testata1")).InnerText
                            m_MedicoCN = m_medico
                            m_medicoCod = XmlBody.SelectSingleNode(xmlPath("prescrittore/codMedicoPrescrittore")).InnerText
                            m_medicoCf = m_medicoCod
                            m_medicoAsl = XmlBody.SelectSingleNode(xmlPath("prescrittore/codASLAo")).InnerText
                            m_medicoSpec = XmlBody.SelectSingleNode(xmlPath("prescrittore/codSpecializzazione")).InnerText
                            m_statoPrescrizione = XmlBody.SelectSingleNode(xmlPath("statoPrescrizione")).InnerText
                            m_statoRicetta = m_statoPrescrizione

                            m_ticketPrescrizione = XmlBody.SelectSingleNode(xmlPath("ticketPrescrizione")).InnerText

                            ' Priority comes from classePriorita, then from tipoPrescrizione, and
                            ' finally falls back to "".
                            Try
                                m_codPriority = XmlBody.SelectSingleNode(xmlPath("classePriorita")).InnerText
                            Catch ex As Exception
                                Try
                                    m_codPriority = XmlBody.SelectSingleNode(xmlPath("tipoPrescrizione")).InnerText
                                Catch ex3 As Exception
                                    m_codPriority = ""
                                End Try
                            End Try

                            Try
                                m_IndicPrescr = XmlBody.SelectSingleNode(xmlPath("indicazionePrescr")).InnerText
                            Catch ex As Exception
                                m_IndicPrescr = ""
                            End Try

                            m_codRegione = XmlBody.SelectSingleNode(xmlPath("codRegione")).InnerText
                            Try
                                m_TipoRic = XmlBody.SelectSingleNode(xmlPath("tipoRic")).InnerText
                            Catch ex As Exception
                                m_TipoRic = ""
                            End Try

                            m_quotaFissa = XmlBody.SelectSingleNode(xmlPath("quotaFissa")).InnerText
                            m_franchigia = XmlBody.SelectSingleNode(xmlPath("franchigia")).InnerText

                            ' m_codEsenzione and m_codEsenzioneReg are read in one Try. A missing
                            ' codEsenzione node throws on InnerText and clears both, including the
                            ' codEseNaz value just read. m_Esenzione then mirrors m_codEsenzione.
                            Try
                                m_codEsenzione = XmlBody.SelectSingleNode(xmlPath("codEseNaz")).InnerText
                                If Not IsNothing(XmlBody.SelectSingleNode(xmlPath("codEsenzione")).InnerText) Then
                                    m_codEsenzioneReg = XmlBody.SelectSingleNode(xmlPath("codEsenzione")).InnerText
                                End If
                            Catch ex As Exception
                                m_codEsenzione = ""
                                m_codEsenzioneReg = ""
                            End Try

                            m_Esenzione = m_codEsenzione
                            ' m_PrestazioniCount is set from the reply's occorrenze attribute, not
                            ' from the number of prestazionePrescritta nodes turned into entries
                            ' below.
                            m_PrestazioniCount = XmlBody.SelectSingleNode(xmlPath("datiSpec/prestazioni")).Attributes("occorrenze").Value
                            Dim DescDiagnosi As String = ""
                            Dim descrizioneDiagnosi As String = ""
                            ' Both diagnosis texts default to "", which the empty Catch keeps. The
                            ' same two values are then attached to every Prestazione built below.
                            Try
                                DescDiagnosi = XmlBody.SelectSingleNode(xmlPath("codDiagnosi")).InnerText + ""
                            Catch ex As Exception
                                '> Non toccare lascia così
                            End Try
                            Try
                                descrizioneDiagnosi = XmlBody.SelectSingleNode(xmlPath("descrizioneDiagnosi")).InnerText + ""
                            Catch ex As Exception
                                '> Non toccare lascia così
                            End Try

                            ' oscurato and salvaNelFascicolo keep their previous values when
                            ' absent.
                            Try
                                m_oscurato = XmlBody.SelectSingleNode(xmlPath("oscurato")).InnerText
                            Catch ex As Exception
                            End Try
                            Try
                                m_salvaNelFascicolo = XmlBody.SelectSingleNode(xmlPath("salvaNelFascicolo")).InnerText
                            Catch ex As Exception
                            End Try


                            dosePrestZioni = XmlBody.SelectNodes(xmlPath("datiSpec/prestazioni/prestazionePrescritta"))
                            m_ElencoPrestazioni = New List(Of Prestazione)
                            Dim q As Integer
                            Dim prest As XmlNode
                            Dim descrProdPrestErog As String
                            Dim codCatalogoErog As String
                            Dim codCatalogoPrescr As String
                            Dim codProdPrestErog As String
                            Dim codNomenclNaz As String
                            Dim dataFineErog As String
                            Dim dataIniErog As String
                            Dim descTestoLiberoNote As String
                            Dim descrizione As String
                            Dim statoPresc As String
                            Dim tipoAccesso As String
                            Dim quantita As Integer
                            Dim quantitaErogataInt As Integer
                            Dim codice As String
                            Dim prezzo As String = "0.00"
                            Dim prezzoRimb As String = "0.00"
                            Dim garanziaTempiMax As String
                            Dim flagErog As String
                            Dim codBrancaPrest As String

                            ' Every working variable is reset at the top of each iteration, so a
                            ' child missing from one prestazione does not inherit the previous
                            ' one's value. Children are matched by unprefixed name. quantita and
                            ' quantitaErogata are converted implicitly from text to Integer, so
                            ' non-numeric text throws.
                            For Each prest In dosePrestZioni
                                codice = ""
                                codCatalogoErog = ""
                                codProdPrestErog = ""
                                codNomenclNaz = ""
                                codCatalogoPrescr = ""
                                dataIniErog = ""
                                dataFineErog = ""
                                descrProdPrestErog = ""
                                descTestoLiberoNote = ""
                                descrizione = ""
                                garanziaTempiMax = ""
                                tipoAccesso = ""
                                quantita = 0
                                quantitaErogataInt = 0
                                statoPresc = ""
                                prezzo = "0.00"
                                prezzoRimb = "0.00"
                                flagErog = ""
                                codBrancaPrest = ""

                                q = q + 1
                                For Each prest01 As XmlElement In prest
                                    Select Case prest01.Name
                                        Case "codBrancaPrest"
                                            codBrancaPrest = prest01.InnerText
                                        Case "prezzo"
                                            prezzo = prest01.InnerText
                                        Case "prezzoRimborso"
                                            prezzoRimb = prest01.InnerText
                                        Case "garanziaTempiMax"
                                            garanziaTempiMax = prest01.InnerText
                                        Case "codCatalogoErog"
                                            codCatalogoErog = prest01.InnerText
                                        Case "codCatalogoPrescr"
                                            codCatalogoPrescr = prest01.InnerText
                                        Case "codice"
                                            codice = prest01.InnerText
                                        Case "codProdPrestErog"
                                            codProdPrestErog = prest01.InnerText
                                        Case "codNomenclNaz"
                                            codNomenclNaz = prest01.InnerText
                                        Case "dataIniErog"
                                            dataIniErog = prest01.InnerText
                                        Case "dataFineErog"
                                            dataFineErog = prest01.InnerText
                                        Case "descrProdPrestErog"
                                            descrProdPrestErog = prest01.InnerText
                                        Case "descrTestoLiberoNote"
                                            descTestoLiberoNote = prest01.InnerText
                                        Case "descrizione"
                                            descrizione = prest01.InnerText
                                        Case "quantita"
                                            quantita = prest01.InnerText
                                        Case "quantitaErogata"
                                            quantitaErogataInt = prest01.InnerText
                                        Case "statoPresc"
                                            statoPresc = prest01.InnerText
                                        Case "tipoAccesso"
                                            tipoAccesso = prest01.InnerText
                                        Case "flagErog"
                                            flagErog = prest01.InnerText
                                    End Select
                                Next
                                ' A non-empty codice marks a prescribed item, built from codice,
                                ' codNomenclNaz, codCatalogoPrescr, descrizione, the notes and
                                ' tipoAccesso. Otherwise the item is built from codProdPrestErog,
                                ' codCatalogoErog and descrProdPrestErog, with empty nomenclature,
                                ' notes and access type. Both forms keep quantities, prices,
                                ' dates, state, flag and branch.
                                If codice <> "" Then
                                    m_ElencoPrestazioni.Add(
                                        New Prestazione("",
                                                        codice,
                                                        codNomenclNaz,
                                                        codCatalogoPrescr,
                                                        descrizione,
                                                        quantita,
                                                        prezzo,
                                                        prezzoRimb,
                                                        "",
                                                        descTestoLiberoNote,
                                                        DescDiagnosi,
                                                        descrizioneDiagnosi,
                                                        tipoAccesso,
                                                        dataIniErog,
                                                        dataFineErog,
                                                        "",
                                                        statoPresc,
                                                        quantitaErogataInt,
                                                        garanziaTempiMax,
                                                        flagErog,
                                                        codCatalogoErog,
                                                        codBrancaPrest
                                                        )
                                    )
                                Else
                                    m_ElencoPrestazioni.Add(New Prestazione("",
                                                        codProdPrestErog,
                                                        "",
                                                        codCatalogoErog,
                                                        descrProdPrestErog,
                                                        quantita,
                                                        prezzo,
                                                        prezzoRimb,
                                                        "",
                                                        "",
                                                        DescDiagnosi,
                                                        descrizioneDiagnosi,
                                                        "",
                                                        dataIniErog,
                                                        dataFineErog,
                                                        "",
                                                        statoPresc,
                                                        quantitaErogataInt,
                                                        garanziaTempiMax,
                                                        flagErog,
                                                        codCatalogoErog,
                                                        codBrancaPrest
                                                        )
                                    )
                                End If
                            Next

                            ' Setting m_XmlCDA to Nothing records that this reply was parsed from
                            ' structured fields rather than from a CDA.
                            m_XmlCDA = Nothing

                        Else

                            Dim RispostaCDA As XmlElement = XMd.GetElementsByTagName("cdaInstance")(0)


                            If Not IsNothing(RispostaCDA) Then

                                ' m_CDA keeps cdaInstance's OuterXml from the 66th character
                                ' onward, because Mid is 1-based.
                                m_CDA = Mid(RispostaCDA.OuterXml, 66)

                                ' Operation "4" only reads the datiAssistitoInChiaro block. The
                                ' CDA is not parsed and m_XmlCDA keeps its previous value.
                                If m_tipoOperazione = "4" Then
                                    Dim CDATestAnon As XmlNode
                                    '> Estrazione dati anagrafici assistiti anno precedente
                                    CDATestAnon = XMd.GetElementsByTagName("datiAssistitoInChiaro")(0)
                                    If Not (CDATestAnon Is Nothing) Then
                                        If CDATestAnon.HasChildNodes Then

                                            Dim XmDANIA = New XmlDocument()

                                            ' Leggo il contenuto del body
                                            XmDANIA.LoadXml(CDATestAnon.OuterXml)


                                            Try

                                                ' m_AssNome and m_AssCognome both receive the single
                                                ' cognNome value. A missing node clears all three
                                                ' fields.
                                                m_AssNome = XmDANIA.SelectSingleNode(xmlPath("cognNome")).InnerText
                                                m_AssCognome = XmDANIA.SelectSingleNode(xmlPath("cognNome")).InnerText
                                                m_AssIndirizzo = XmDANIA.SelectSingleNode(xmlPath("indirizzo")).InnerText

                                            Catch ex As Exception
                                                m_AssNome = ""
                                                m_AssCognome = ""
                                                m_AssIndirizzo = ""
                                            End Try

                                        End If

                                    End If

                                Else
                                    m_XmlCDA = New XmlDocument()
                                    ' InnerText of cdaInstance is loaded as a separate document,
                                    ' so the CDA must travel as text (escaped or CDATA) inside
                                    ' that element. Every later lookup runs on m_XmlCDA through
                                    ' xmlPath.
                                    m_XmlCDA.LoadXml(RispostaCDA.InnerText)

                                    m_nreRic = m_XmlCDA.SelectSingleNode(xmlPath("id")).Attributes("extension").Value
                                    ' The effectiveTime value begins with year, month and day
                                    ' digits; Mid takes characters 1-4, 5-6 and 7-8. So
                                    ' "YYYYMMDD..." becomes "YYYY-MM-DD". The node is looked up
                                    ' three times, and a missing node or attribute throws outside
                                    ' a Try.
                                    m_dataCompilazione = Mid(m_XmlCDA.SelectSingleNode(xmlPath("effectiveTime")).Attributes("value").Value, 1, 4) + "-" + Mid(m_XmlCDA.SelectSingleNode(xmlPath("effectiveTime")).Attributes("value").Value, 5, 2) + "-" + Mid(m_XmlCDA.SelectSingleNode(xmlPath("effectiveTime")).Attributes("value").Value, 7, 2)

                                    ' Each optional CDA field below is read in its own Try, so one
                                    ' missing element only blanks that one field.
                                    Try
                                        m_AssNome = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/patient/name/given")).InnerText
                                    Catch
                                        m_AssNome = ""
                                    End Try
                                    Try
                                        m_AssCognome = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/patient/name/family")).InnerText
                                    Catch
                                        m_AssCognome = ""
                                    End Try
                                    Try
                                        m_statoEstero = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/patient/name/family")).InnerText
                                    Catch
                                        m_statoEstero = ""
                                    End Try
                                    Try
                                        ' An addr with nullFlavor "MSK" overwrites the surname
                                        ' with the fixed text "DATI ANAGRAFICI OSCURATI". The
                                        ' given name already read stays in m_AssNome.
                                        If m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/addr")).Attributes("nullFlavor").InnerText = "MSK" Then
                                            m_AssCognome = "DATI ANAGRAFICI OSCURATI"
                                        End If
                                    Catch
                                    End Try

                                    ' The address is resolved in order. First comes
                                    ' streetAddressLine. Failing that, streetName followed by ", "
                                    ' and houseNumber. If houseNumber is missing, streetName
                                    ' alone. If streetName is missing too, "".
                                    Try
                                        m_AssIndirizzo = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/addr/streetAddressLine")).InnerText
                                    Catch
                                        Try
                                            m_AssIndirizzo = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/addr/streetName")).InnerText
                                            Try
                                                m_AssIndirizzo = m_AssIndirizzo + ", " + m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/addr/houseNumber")).InnerText
                                            Catch
                                                m_AssIndirizzo = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/addr/streetName")).InnerText
                                            End Try
                                        Catch
                                            m_AssIndirizzo = ""
                                        End Try
                                    End Try
                                    Try
                                        m_AssCitta = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/addr/city")).InnerText
                                    Catch ex2 As Exception
                                        m_AssCitta = ""
                                    End Try

                                    Try
                                        m_AssGenere = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/patient/administrativeGenderCode")).Attributes("code").Value
                                    Catch
                                        m_AssGenere = ""
                                    End Try
                                    Try
                                        m_AssDataNascita = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/patient/birthTime")).Attributes("value").Value
                                    Catch
                                        m_AssDataNascita = ""
                                    End Try
                                    ' The birthplace first comes from a value attribute on
                                    ' birthplace itself, then from the city under
                                    ' birthplace/place/addr, and otherwise "".
                                    Try
                                        m_AssCittaNascita = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/patient/birthplace")).Attributes("value").Value
                                    Catch
                                        Try
                                            m_AssCittaNascita = m_XmlCDA.SelectSingleNode(xmlPath("recordTarget/patientRole/patient/birthplace/place/addr/city")).InnerText
                                        Catch
                                            m_AssCittaNascita = ""
                                        End Try
                                    End Try

                                    Try
                                        m_CodiceCup = m_XmlCDA.SelectSingleNode(xmlPath("participant/associatedEntity/scopingOrganization/id")).Attributes("extension").Value
                                    Catch ex As Exception
                                        m_CodiceCup = ""
                                    End Try

                                    Try
                                        m_MedicoNome = m_XmlCDA.SelectSingleNode(xmlPath("author/assignedAuthor/assignedPerson/name/given")).InnerText
                                        m_MedicoCognome = m_XmlCDA.SelectSingleNode(xmlPath("author/assignedAuthor/assignedPerson/name/family")).InnerText
                                        ' m_MedicoCN has the form "surname;name". If either name
                                        ' part is missing, all three doctor fields are cleared.
                                        m_MedicoCN = m_MedicoCognome + ";" + m_MedicoNome
                                    Catch ex As Exception
                                        m_MedicoNome = ""
                                        m_MedicoCognome = ""
                                        m_MedicoCN = ""
                                    End Try

                                    Dim MedicoCf As XmlNodeList
                                    Dim id01 As String

                                    MedicoCf = m_XmlCDA.SelectNodes(xmlPath("author/assignedAuthor/id"))

                                    ' Each author id is classified by its root attribute. The
                                    ' first listed root fills m_medicoCf, the second fills
                                    ' m_medicoCR, and other roots are ignored. With repeated roots
                                    ' the last id wins. An id lacking root or extension throws
                                    ' here.
                                    For i = 0 To MedicoCf.Count - 1
                                        id01 = MedicoCf.Item(i).Attributes("root").Value
                                        Select Case id01
                                            Case "2.16.840.1.113883.2.9.4.3.2"
                                                m_medicoCf = MedicoCf.Item(i).Attributes("extension").Value
                                            Case "2.16.840.1.113883.2.9.2.160.4.2"
                                                m_medicoCR = MedicoCf.Item(i).Attributes("extension").Value
                                        End Select
                                    Next

                                    Dim Indicata As XmlElement
                                    Dim DatiIndic As XmlNodeList


                                    DatiIndic = m_XmlCDA.SelectNodes(xmlPath("code/translation/qualifier/value"))

                                    ' Qualifier values are classified by codeSystem: one system
                                    ' fills m_IndicPrescr and the other fills m_TipoRic. Values
                                    ' from other systems are ignored. Neither field is cleared
                                    ' when nothing matches, so earlier values remain.
                                    For Each Indicata In DatiIndic
                                        If Indicata.Attributes("codeSystem").Value = "2.16.840.1.113883.2.9.6.1.46" Then
                                            m_IndicPrescr = Indicata.Attributes("code").Value
                                        End If
                                        If Indicata.Attributes("codeSystem").Value = "2.16.840.1.113883.2.9.6.1.47" Then
                                            m_TipoRic = Indicata.Attributes("code").Value
                                        End If

                                    Next

                                    Dim Sezioni As XmlNodeList

                                    Sezioni = m_XmlCDA.SelectNodes(xmlPath("component/structuredBody/component/section"))

                                    ' Only sections that carry an ID attribute are considered.
                                    ' "PRIORITA" supplies m_codPriority. "ESENZIONI" supplies the
                                    ' exemption code, its text (or "NO_DESCR") and the regional
                                    ' code (or ""). The priority and exemption-code lookups are
                                    ' not guarded, so a matching section without them throws.
                                    For i = 0 To Sezioni.Count - 1
                                        If Not (IsNothing(Sezioni.Item(i).Attributes("ID"))) Then

                                            If Sezioni.Item(i).Attributes("ID").Value = "PRIORITA" Then

                                                m_codPriority = Sezioni.Item(i).SelectSingleNode(xmlPath("component/structuredBody/component/section/entry/procedure/priorityCode")).Attributes("code").Value

                                            ElseIf Sezioni.Item(i).Attributes("ID").Value = "ESENZIONI" Then

                                                m_codEsenzione = Sezioni.Item(i).SelectSingleNode(xmlPath("component/structuredBody/component/section/code")).Attributes("code").Value
                                                Try
                                                    m_Esenzione = Sezioni.Item(i).SelectSingleNode(xmlPath("component/structuredBody/component/section/text/content")).InnerText

                                                Catch
                                                    m_Esenzione = "NO_DESCR"
                                                End Try

                                                Try
                                                    m_codEsenzioneReg = Sezioni.Item(i).SelectSingleNode(xmlPath("component/structuredBody/component/section/entry/act/code")).Attributes("code").Value
                                                Catch ex As Exception
                                                    m_codEsenzioneReg = ""
                                                End Try

                                            End If
                                        End If
                                    Next
                                    Dim conf As XmlNodeList
                                    conf = m_XmlCDA.SelectNodes(xmlPath("confidentialityCode"))

                                    ' The code attribute of the first confidentialityCode becomes
                                    ' m_Maggiortutela, with "N" when the attribute is absent. A
                                    ' CDA without any confidentialityCode makes Item(0) Nothing
                                    ' and throws.
                                    If Not IsNothing(conf.Item(0).Attributes("code")) Then
                                        m_Maggiortutela = conf.Item(0).Attributes("code").Value
                                    Else
                                        m_Maggiortutela = "N"
                                    End If
                                    Dim dosePRVL As XmlNodeList
                                    Dim dosePrest As XmlNodeList
                                    ' Descriptions (list item contents) and services (observation
                                    ' entries) are paired by index p. The i-th description belongs
                                    ' to the i-th observation. The loop runs once per observation,
                                    ' and a missing description becomes "NO_DESCR".
                                    dosePRVL = m_XmlCDA.SelectNodes(xmlPath("component/structuredBody/component/section/text/list/item/content"))
                                    dosePrest = m_XmlCDA.SelectNodes(xmlPath("component/structuredBody/component/section/entry/observation"))

                                    m_PrestazioniCount = dosePrest.Count
                                    m_ElencoPrestazioni = New List(Of Prestazione)
                                    Dim RichiestaCDA As XmlElement
                                    Dim p As Integer = 0
                                    Dim PrestazioneCM As String
                                    Dim descrPrestazCM As String = ""
                                    Dim descrizDiagnosi As String = ""
                                    Dim codDiagnosi As String = ""
                                    Dim referenceID As String
                                    Dim codeValue As String
                                    Dim TestoRichiesta As String = ""
                                    Dim QuantitaCM As String
                                    Dim CDAPrestaz As XmlDocument
                                    Dim DettaglioPrest As XmlNodeList
                                    Dim CDAxDit As String = ""
                                    Dim CDAxDaz As String = ""
                                    Dim TipoAccessoCM As String = ""
                                    Dim SubDosage As String
                                    CDAPrestaz = New XmlDocument()

                                    For p = 0 To m_PrestazioniCount - 1

                                        Try
                                            PrestazioneCM = dosePRVL.Item(p).InnerText
                                        Catch
                                            PrestazioneCM = "NO_DESCR"
                                        End Try

                                        RichiestaCDA = dosePrest.Item(p)
                                        CDAPrestaz.LoadXml(dosePrest.Item(p).OuterXml)

                                        ' Every observation must have reference, code and value
                                        ' elements with those attributes. The first element of
                                        ' each tag name, searched through the whole observation,
                                        ' is the one used.
                                        referenceID = RichiestaCDA.GetElementsByTagName("reference")(0).Attributes("value").Value
                                        codeValue = RichiestaCDA.GetElementsByTagName("code")(0).Attributes("code").Value
                                        SubDosage = RichiestaCDA.GetElementsByTagName("value")(0).Attributes("code").Value

                                        ' A missing description is replaced by " NO_DESCR (code -
                                        ' subDosage)", with a leading space. For codeValue "X1"
                                        ' and SubDosage "Y2" the text is " NO_DESCR (X1 - Y2)".
                                        If PrestazioneCM = "NO_DESCR" Then
                                            PrestazioneCM = " NO_DESCR" + " (" + codeValue + " - " + SubDosage + ")"
                                        End If

                                        QuantitaCM = RichiestaCDA.GetElementsByTagName("quantity")(0).Attributes("value").Value
                                        ' Only CDAxDaz is cleared for each observation.
                                        ' codDiagnosi, descrizDiagnosi, TipoAccessoCM and CDAxDit
                                        ' are declared outside the loop. They keep the previous
                                        ' observation's values when the current one lacks the
                                        ' matching entryRelationship.
                                        CDAxDaz = ""
                                        DettaglioPrest = CDAPrestaz.SelectNodes(xmlPath("entryRelationship"))

                                        For Each Prestaz As XmlElement In DettaglioPrest
                                            ' The entryRelationship typeCode selects what is read:
                                            ' "RSON" a diagnosis, "SAS" the access type, "SUBJ" a
                                            ' code plus free text. Any other type is skipped.
                                            If Prestaz.Attributes("typeCode").Value = "RSON" Then
                                                Try
                                                    codDiagnosi = Prestaz.GetElementsByTagName("code")(0).Attributes("code").Value
                                                    descrizDiagnosi = Prestaz.GetElementsByTagName("code")(0).Attributes("displayName").Value
                                                Catch
                                                    ' If the diagnosis code element lacks code or
                                                    ' displayName, the code is cleared. The description
                                                    ' then comes from the text element only when
                                                    ' codeSystemName is "ICD9-CM"; otherwise it is
                                                    ' cleared as well.
                                                    codDiagnosi = ""
                                                    Dim CodSys As String
                                                    Try
                                                        CodSys = Prestaz.GetElementsByTagName("code")(0).Attributes("codeSystemName").Value
                                                    Catch ex As Exception
                                                        CodSys = ""
                                                    End Try

                                                    If CodSys = "ICD9-CM" Then
                                                        descrizDiagnosi = Prestaz.GetElementsByTagName("text")(0).InnerText
                                                    Else
                                                        descrizDiagnosi = ""
                                                    End If
                                                End Try

                                            ElseIf Prestaz.Attributes("typeCode").Value = "SAS" Then
                                                TipoAccessoCM = Prestaz.GetElementsByTagName("encounter")(0).Attributes("moodCode").Value

                                                ' A moodCode of "EVN", in any case, maps to "0";
                                                ' every other mood maps to "1".
                                                If UCase(TipoAccessoCM) = "EVN" Then
                                                    TipoAccessoCM = "0"
                                                Else
                                                    TipoAccessoCM = "1"
                                                End If

                                            ElseIf Prestaz.Attributes("typeCode").Value = "SUBJ" Then

                                                CDAxDit = Prestaz.GetElementsByTagName("code")(0).Attributes("code").Value
                                                CDAxDaz = Prestaz.GetElementsByTagName("text")(0).InnerText
                                            End If
                                        Next

                                        ' Prices are fixed at "0.00" and the quantity is passed as
                                        ' text, because none of the pricing fields of the
                                        ' structured reply are read from the CDA.
                                        m_ElencoPrestazioni.Add(New Prestazione(referenceID,
                                                            codeValue, "",
                                                            SubDosage,
                                                            PrestazioneCM,
                                                            QuantitaCM,
                                                            "0.00",
                                                            "0.00",
                                                            CDAxDit,
                                                            CDAxDaz,
                                                            codDiagnosi,
                                                            descrizDiagnosi,
                                                            TipoAccessoCM, "", "", "",
                                                            0, 0, TestoRichiesta, "", "", "")
                                                                )
                                    Next

                                    ' Status, oscurato and salvaNelFascicolo come from the outer
                                    ' response, not from the CDA. When absent they fall back to 0,
                                    ' False and False.
                                    Try
                                        m_statoRicetta = XMd.GetElementsByTagName("statoRicetta")(0).InnerText
                                    Catch ex2 As Exception
                                        m_statoRicetta = 0
                                    End Try

                                    Try
                                        m_oscurato = XMd.GetElementsByTagName("oscurato")(0).InnerText
                                    Catch ex As Exception
                                        m_oscurato = False
                                    End Try
                                    Try
                                        m_salvaNelFascicolo = XMd.GetElementsByTagName("salvaNelFascicolo")(0).InnerText
                                    Catch ex As Exception
                                        m_salvaNelFascicolo = False
                                    End Try

                                End If

                            Else

                                ' The reply had neither structured children nor cdaInstance, so it
                                ' is turned into a fault with the fixed code and text below. m_CDA
                                ' is emptied and m_XmlCDA becomes an empty document.
                                m_CDA = ""
                                '> Codice migliorativo per estrarre i dati CDA anno precedente (toglie in sospeso)
                                m_XmlCDA = New XmlDocument()
                                m_FaultResponse = True
                                m_faultCode = "?????"
                                m_faultString = "Errore non identificcato!"
                            End If
                        End If

                    Else
                        ' With no prescrizione element at all, only operation type 4 extracts
                        ' data, from the same datiAssistitoInChiaro block as above. Other
                        ' operation types leave the patient fields unchanged.
                        If m_tipoOperazione = 4 Then
                            Dim CDADatiAnag As XmlNode
                            '> Estrazione dati anagrafici assistiti anno precedente
                            CDADatiAnag = XMd.GetElementsByTagName("datiAssistitoInChiaro")(0)
                            If Not (CDADatiAnag Is Nothing) Then
                                If CDADatiAnag.HasChildNodes Then

                                    Dim xmlDANIA = New XmlDocument()

                                    ' Leggo il contenuto del body
                                    xmlDANIA.LoadXml(CDADatiAnag.OuterXml)


                                    Try

                                        m_AssNome = xmlDANIA.SelectSingleNode(xmlPath("cognNome")).InnerText
                                        m_AssCognome = xmlDANIA.SelectSingleNode(xmlPath("cognNome")).InnerText
                                        m_AssIndirizzo = xmlDANIA.SelectSingleNode(xmlPath("indirizzo")).InnerText

                                    Catch ex As Exception
                                        m_AssNome = ""
                                        m_AssCognome = ""
                                        m_AssIndirizzo = ""
                                    End Try

                                End If

                            End If

                        End If
                    End If

                End If

            Case "RICEVUTA730TXT"
                ' The 730 receipt cases send the shared Richiesta as the caller filled it and
                ' authenticate through BasAuth.
                Dim ricevutaClient As New SR_Ricevuta730TXT.EsitoInvioDatiSpesa730Client(myBind, serviceAddress)

                '> Entrust binding
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                If Not (m_CertificateEnabled) Then
                    ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                End If

                ricevutaClient.Endpoint.Behaviors.Add(BasAuth)

                Try
                    Ricevuta = ricevutaClient.EsitoInvii(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su richiesta File Ricevuta (.PDF): " + ex.ToString + vbLf

                End Try

            Case "RICEVUTA730CSV"
                Dim ricevutaClient As New SR_Ricevuta730CSV.DettaglioErrori730Client(myBind, serviceAddress)

                '> Entrust binding
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                If Not (m_CertificateEnabled) Then
                    ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                End If

                ricevutaClient.Endpoint.Behaviors.Add(BasAuth)

                Try
                    Ricevuta = ricevutaClient.DettaglioErrori(Richiesta)
                    ' Only esitoChiamata 0 writes the returned CSV bytes. The target is
                    ' m_WSFilePath + m_WSFileName joined directly, so m_WSFilePath must already
                    ' end with a separator here. Any exception, including one from the write, is
                    ' recorded as the error.
                    If Ricevuta.esitoChiamata = 0 Then
                        Dim ReturnCode As Integer =
                    Array2File(Ricevuta.esitiPositivi.dettagliEsito.csv, m_WSFilePath + m_WSFileName)

                    End If
                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su richiesta File Ricevuta (.PDF): " + ex.ToString + vbLf

                End Try

            Case "RICEVUTA730PDF"
                Dim ricevutaClient As New SR_Ricevuta730PDF.RicevutaPdf730Client(myBind, serviceAddress)

                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                If Not (m_CertificateEnabled) Then
                    ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                End If

                ricevutaClient.Endpoint.Behaviors.Add(BasAuth)

                Try
                    Ricevuta = ricevutaClient.RicevutaPdf(Richiesta)
                    ' Same rule as the CSV case, writing the PDF bytes to the directly joined path
                    ' when esitoChiamata is 0.
                    If Ricevuta.esitoChiamata = 0 Then
                        Dim ReturnCode As Integer =
                    Array2File(Ricevuta.esitiPositivi.dettagliEsito.pdf, m_WSFilePath + m_WSFileName)

                    End If
                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su richiesta File Ricevuta (.PDF): " + ex.ToString + vbLf

                End Try

            Case "INVIOFILE730"
                ' MTOM is set on myBind before the client is built from it, so the file bytes
                ' travel as a binary MIME part rather than inline Base64.
                myBind.MessageEncoding = WSMessageEncoding.Mtom

                Dim invioFileClient As New SR_InvioFile730.InvioTelematicoSS730pMtomClient(myBind, serviceAddress)

                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                If Not (m_CertificateEnabled) Then
                    ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                End If

                invioFileClient.Endpoint.Behaviors.Add(BasAuth)

                ' Unlike the receipt cases, this path puts a backslash between m_WSFilePath and
                ' m_WSFileName. File2Array runs before the Try, so a read failure is not stored in
                ' m_SendErrorMessage.
                ByteSendFile = File2Array(m_WSFilePath + "\" + m_WSFileName)

                Try
                    Ricevuta = invioFileClient.inviaFileMtom(m_WSFileName, m_PincodeCifrato, Richiesta, m_opzionale1, "", "", ByteSendFile)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio File: " + ex.ToString + vbLf

                End Try
                ' The certificate callback is cleared after the upload, so the one installed for
                ' it does not stay in force for later connections.
                ServicePointManager.ServerCertificateValidationCallback = Nothing

            Case "DEMSOSPENDIEROGATO"

                ' Each DEM case builds HTTP headers from IdSession with buildHeaderMfa and
                ' attaches them through HttpHeadersBehavior next to BasAuth. None of them installs
                ' or clears a certificate callback, so whatever callback is currently set applies.
                Dim GestDoppionipar As Dictionary(Of String, String) = Nothing
                GestDoppionipar = buildHeaderMfa(IdSession)
                Dim erogatoClient As New SospendiErogato.sospendiErogatoPTClient(myBind, serviceAddress)

                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                erogatoClient.Endpoint.Behaviors.Add(BasAuth)
                erogatoClient.Endpoint.Behaviors.Add(New HttpHeadersBehavior(GestDoppionipar))

                Try
                    Ricevuta = erogatoClient.sospendiErogato(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su sospendi richiesta: " + ex.ToString + vbLf
                End Try

            Case "DEMANNULLAEROGATO"

                Dim GestDoppionipar As Dictionary(Of String, String) = Nothing
                GestDoppionipar = buildHeaderMfa(IdSession)
                Dim erogatoClient As New AnnullaErogato.annullaErogatoPTClient(myBind, serviceAddress)

                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                erogatoClient.Endpoint.Behaviors.Add(BasAuth)
                erogatoClient.Endpoint.Behaviors.Add(New HttpHeadersBehavior(GestDoppionipar))

                Try
                    Ricevuta = erogatoClient.annullaErogato(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta: " + ex.ToString + vbLf
                End Try

            Case "DEMINVIOEROGATO"

                Dim GestDoppionipar As Dictionary(Of String, String) = Nothing
                GestDoppionipar = buildHeaderMfa(IdSession)
                Dim erogatoClient As New InvioErogato.invioErogatoPTClient(myBind, serviceAddress)

                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                erogatoClient.Endpoint.Behaviors.Add(BasAuth)
                erogatoClient.Endpoint.Behaviors.Add(New HttpHeadersBehavior(GestDoppionipar))

                Try
                    Ricevuta = erogatoClient.invioErogato(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta: " + ex.ToString + vbLf
                End Try

            Case "DEMVISUALIZZAEROGATO"

                Dim GestDoppionipar As Dictionary(Of String, String) = Nothing
                GestDoppionipar = buildHeaderMfa(IdSession)
                Dim erogatoClient As New VisualizzaErogato.visualizzaErogatoPTClient(myBind, serviceAddress)

                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                erogatoClient.Endpoint.Behaviors.Add(BasAuth)
                erogatoClient.Endpoint.Behaviors.Add(New HttpHeadersBehavior(GestDoppionipar))

                Try
                    Ricevuta = erogatoClient.visualizzaErogato(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta: " + ex.ToString + vbLf
                End Try

            Case "DEMRICIDSESSION"
                ' Session creation sends Richiesta with identificativo taken from Identificativo.
                ' The certificate callback is cleared once the call returns or fails.
                Dim AuthClient As New A2FAuthService1.authenticationserviceporttypeClient(myBind, serviceAddress)

                '> Entrust binding
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                If Not (m_CertificateEnabled) Then
                    ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                End If
                AuthClient.Endpoint.Behaviors.Add(BasAuth)
                Richiesta.identificativo = Identificativo
                Try
                    Ricevuta = AuthClient.create(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta: " + ex.ToString + vbLf
                End Try
                ServicePointManager.ServerCertificateValidationCallback = Nothing

            ' Session verification uses the same client type and identificativo as creation, but
            ' calls checkToken.
            Case "DEMVERIDSESSION"
                Dim AuthClient As New A2FAuthService1.authenticationserviceporttypeClient(myBind, serviceAddress)

                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                If Not (m_CertificateEnabled) Then
                    ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf Validation)
                End If
                AuthClient.Endpoint.Behaviors.Add(BasAuth)
                Richiesta.identificativo = Identificativo
                Try
                    Ricevuta = AuthClient.checkToken(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta: " + ex.ToString + vbLf
                End Try
                ' On a successful check, the token's start and end of validity are copied out.
                ' They stay unchanged when the call failed.
                If Not m_SendError Then
                    dataInizioValiditaIdSession = Ricevuta.infoToken.dataInizioValidita
                    dataFineValiditaIdSession = Ricevuta.infoToken.dataFineValidita
                End If
                ServicePointManager.ServerCertificateValidationCallback = Nothing


            Case "DEMREPORTEROGATOMENSILE"
                Dim reportErogClient As New ReportErogatoMensile.reportErogatoMensilePTClient(myBind, serviceAddress)

                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                reportErogClient.Endpoint.Behaviors.Add(BasAuth)

                Try
                    Ricevuta = reportErogClient.reportErogatoMensile(Richiesta)

                Catch ex As Exception
                    m_SendError = True
                    m_SendErrorMessage = "Errore su invio richiesta: " + ex.ToString + vbLf
                End Try

                ' Unlike the SAR report, this one is parsed only when the call did not throw, and
                ' it reads the captured XML from BasAuth. The month comes from Richiesta.annoMese,
                ' so the zip and folder names match the requested month. The write, extract and
                ' delete steps are the same.
                If Not (m_SendError) Then

                    TestFaultResponse(BasAuth.LastResponseXML)

                    If Not (m_FaultResponse) Then

                        Dim bodyXml As XmlNode
                        Dim ReceiveXML As XmlDocument

                        ReceiveXML = New XmlDocument
                        ReceiveXML.LoadXml(BasAuth.LastResponseXML)

                        bodyXml = ReceiveXML.GetElementsByTagName("SANITA:fileCSV")(0)

                        Dim x As Byte() = Convert.FromBase64String(bodyXml.InnerXml)
                        m_annoMese = Richiesta.annoMese
                        Dim ReturnCode As Integer =
                        Array2File(x, "Report" + m_annoMese + ".zip")

                        If ReturnCode = -1 Then
                            m_SendErrorMessage = "Errore scrittura file"
                        Else
                            Dim strControlPathCsv As String
                            Dim strExtractPath As String

                            strControlPathCsv = CurDir() + "\" + "Report" + m_annoMese + ".zip"
                            strExtractPath = CurDir() + "\" + "Report_Erogato" + "\" + m_annoMese
                            If Directory.Exists(strExtractPath) Then Directory.Delete(strExtractPath, True)
                            ZipFile.ExtractToDirectory(strControlPathCsv, strExtractPath)

                            File.Delete(strControlPathCsv)

                        End If

                    End If

                End If

        End Select


        ' The behaviour the active group attached holds the raw XML of the last exchange. The SAR
        ' group reads SecurityInterceptor, and every other group that gets this far reads BasAuth.
        If GruppoWS = GRUPPOWS_RIDEMA_SAR Then
            m_XmlRequest = SecurityInterceptor.LastRequestXML
            m_XmlResponse = SecurityInterceptor.LastResponseXML
        Else
            m_XmlRequest = BasAuth.LastRequestXML
            m_XmlResponse = BasAuth.LastResponseXML
        End If


    End Sub


End Class
