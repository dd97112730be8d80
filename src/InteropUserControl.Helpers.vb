Imports System.Net.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml

Partial Public Class InteropUserControl
    Inherits UserControl

#Region "Stato per servizio"

    ''' <summary>
    ''' Called after each SAR Puglia ServiceName: clears what a previous call left (roles,
    ''' anomalies, outcome and fault) and makes sure datiOperatore and datiApplicativo exist, as
    ''' InputField and Send fill them for every service of the group. The prescription read by
    ''' GETPRESCRIZIONEIDENTIFICATA stays, since SETREGISTRAEROGAZIONESPEC builds on it.
    ''' </summary>
    Private Sub InitMember()
        m_ElencoRuoli = New List(Of RuoloIstituzionale)
        m_ElencoRuoliCount = 0
        m_ElencoAnomalie = New List(Of Anomalia)
        m_anomalieCount = 0
        m_SendError = False
        m_SendErrorMessage = ""
        m_FaultResponse = False
        m_faultCode = ""
        m_faultString = ""
        If datiOperatore Is Nothing Then datiOperatore = New SR_SAR_Puglia.datiOperatore
        If datiApplicativo Is Nothing Then datiApplicativo = New SR_SAR_Puglia.datiApplicativo
        datiOperatore.codStruttura = m_codStruttura
    End Sub

    ''' <summary>
    ''' Reads the SOAP reply for a Fault and sets FaultResponse, FaultCode and FaultString. A call
    ''' that got no reply at all counts as a fault, so nothing is parsed after it.
    ''' </summary>
    Private Sub TestFaultResponse(ByVal xml As String)
        m_FaultResponse = False
        m_faultCode = ""
        m_faultString = ""
        If xml = "" Then
            m_FaultResponse = True
            m_faultString = "Nessuna risposta dal servizio"
            Exit Sub
        End If
        Dim doc As New XmlDocument
        doc.LoadXml(xml)
        Dim fault As XmlNode = doc.GetElementsByTagName("Fault", "http://schemas.xmlsoap.org/soap/envelope/")(0)
        If fault IsNot Nothing Then
            m_FaultResponse = True
            m_faultCode = fault.SelectSingleNode("faultcode")?.InnerText
            m_faultString = fault.SelectSingleNode("faultstring")?.InnerText
        End If
    End Sub

    ''' <summary>
    ''' True when the reply's esito is "OK". The anomalies of the reply (codice, descrizione,
    ''' codCriticita) fill the list read through OutputArray("CODESITO", i) and its siblings.
    ''' </summary>
    Private Function TestEsitoRichiesta(ByVal xml As String) As Boolean
        m_ElencoAnomalie = New List(Of Anomalia)
        If xml = "" Then Return False
        Dim doc As New XmlDocument
        doc.LoadXml(xml)
        For Each a As XmlNode In doc.SelectNodes("//*[local-name()='anomalia']")
            m_ElencoAnomalie.Add(New Anomalia(a.SelectSingleNode("*[local-name()='codice']")?.InnerText, a.SelectSingleNode("*[local-name()='descrizione']")?.InnerText, a.SelectSingleNode("*[local-name()='codCriticita']")?.InnerText))
        Next
        m_anomalieCount = m_ElencoAnomalie.Count
        Return doc.SelectSingleNode("//*[local-name()='esito']")?.InnerText = "OK"
    End Function

    ''' <summary>
    ''' The HTTP header of the DEM calls that carries the two-factor session id.
    ''' </summary>
    Private Function buildHeaderMfa(ByVal idSession As String) As Dictionary(Of String, String)
        Dim headers As New Dictionary(Of String, String)
        headers.Add("Authorization2F", "Bearer " & idSession)
        Return headers
    End Function

#End Region

#Region "Firma CDA"

    ''' <summary>
    ''' Signs the CDA text as PKCS#7 (SignedCms, content attached) with the operator's
    ''' certificate and a SHA-256 digest; "" when it cannot be signed so.
    ''' </summary>
    Private Function SignSHA256(ByVal xml As String) As String
        Return FirmaCms(xml, "2.16.840.1.101.3.4.2.1")
    End Function

    ''' <summary>
    ''' The same signature with a SHA-1 digest, for the keys that cannot sign SHA-256.
    ''' </summary>
    Private Function Sign(ByVal xml As String) As String
        Return FirmaCms(xml, "1.3.14.3.2.26")
    End Function

    Private Function FirmaCms(ByVal xml As String, ByVal digestOid As String) As String
        Try
            Dim cert As X509Certificate2 = SoapSecurityHeader.FindCertificateBySubject(m_CertCN)
            If cert Is Nothing Then Return ""
            Dim cms As New SignedCms(New ContentInfo(System.Text.Encoding.UTF8.GetBytes(xml)), False)
            Dim signer As New CmsSigner(cert)
            signer.DigestAlgorithm = New Oid(digestOid)
            cms.ComputeSignature(signer)
            Return Convert.ToBase64String(cms.Encode())
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

#Region "Creazione CDA"

    ''' <summary>
    ''' Root of the dispensing CDA: headerId is its id and setId, dataSpedizione its time and
    ''' maggiorTutela its confidentialityCode.
    ''' </summary>
    Private Function cda_headers(ByVal headerId As String, ByVal dataSpedizione As String, ByVal maggiorTutela As String) As XElement
        Return <ClinicalDocument xmlns="urn:hl7-org:v3" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance">
                   <realmCode code="IT"/>
                   <typeId root="2.16.840.1.113883.1.3" extension="POCD_HD000040"/>
                   <templateId root="2.16.840.1.113883.2.9.2.160.10.4"/>
                   <id root="2.16.840.1.113883.2.9.2.160.4.4" extension=<%= headerId %> assigningAuthorityName="Regione Puglia"/>
                   <code code="EROGAZIONE_SPECIALISTICA" codeSystem="2.16.840.1.113883.2.9.5.1.4" displayName="Erogazione specialistica"/>
                   <title>Erogazione prestazioni specialistiche</title>
                   <effectiveTime value=<%= dataSpedizione %>/>
                   <confidentialityCode code=<%= If(maggiorTutela, "N") %> codeSystem="2.16.840.1.113883.5.25"/>
                   <languageCode code="it-IT"/>
                   <setId root="2.16.840.1.113883.2.9.2.160.4.4" extension=<%= headerId %> assigningAuthorityName="Regione Puglia"/>
                   <versionNumber value="1"/>
               </ClinicalDocument>
    End Function

    ''' <summary>
    ''' The patient of an ordinary citizen: as cda_recordTargetSTP, identified by the fiscal code
    ''' under the MEF root.
    ''' </summary>
    Private Function cda_recordTarget(ByVal cfAssistito As String, ByVal pazienteNome As String, ByVal pazienteCognome As String, ByVal pazienteIndirizzo As String, ByVal pazienteCitta As String, ByVal pazienteGenere As String, ByVal pazienteDataNascita As String) As XElement
        cda_recordTarget = cda_recordTargetSTP(cfAssistito, pazienteNome, pazienteCognome, pazienteIndirizzo, pazienteCitta, pazienteGenere, pazienteDataNascita)
        Dim id As XElement = cda_recordTarget.Element("patientRole").Element("id")
        id.SetAttributeValue("assigningAuthorityName", "MEF")
        id.SetAttributeValue("root", "2.16.840.1.113883.2.9.4.3.2")
    End Function

    Private Function FSE_cda_author(ByVal todayTime As String, ByVal authorId As String, ByVal authorTelecom As String, ByVal authorFamilyName As String, ByVal authorGivenName As String) As XElement
        Return <author>
                   <time value=<%= todayTime %>/>
                   <assignedAuthor>
                       <id root="2.16.840.1.113883.2.9.4.3.2" extension=<%= authorId %> assigningAuthorityName="Ministero Economia e Finanze"/>
                       <telecom value=<%= authorTelecom %>/>
                       <assignedPerson>
                           <name>
                               <family><%= authorFamilyName %></family>
                               <given><%= authorGivenName %></given>
                           </name>
                       </assignedPerson>
                   </assignedAuthor>
               </author>
    End Function

    Private Function FSE_cda_custodian(ByVal organizationId As String, ByVal organizationName As String, ByVal telecom As String, ByVal streetAddress As String, ByVal city As String, ByVal postalCode As String, ByVal country As String) As XElement
        Return <custodian>
                   <assignedCustodian>
                       <representedCustodianOrganization>
                           <id root="2.16.840.1.113883.2.9.4.1.2" extension=<%= organizationId %>/>
                           <name><%= organizationName %></name>
                           <telecom value=<%= telecom %>/>
                           <addr>
                               <country><%= country %></country>
                               <city><%= city %></city>
                               <postalCode><%= postalCode %></postalCode>
                               <streetAddressLine><%= streetAddress %></streetAddressLine>
                           </addr>
                       </representedCustodianOrganization>
                   </assignedCustodian>
               </custodian>
    End Function

    Private Function FSE_cda_legalAuthenticator(ByVal todayTime As String, ByVal authenticatorId As String, ByVal familyName As String, ByVal givenName As String) As XElement
        Return <legalAuthenticator>
                   <time value=<%= todayTime %>/>
                   <signatureCode code="S"/>
                   <assignedEntity>
                       <id root="2.16.840.1.113883.2.9.4.3.2" extension=<%= authenticatorId %> assigningAuthorityName="Ministero Economia e Finanze"/>
                       <assignedPerson>
                           <name>
                               <family><%= familyName %></family>
                               <given><%= givenName %></given>
                           </name>
                       </assignedPerson>
                   </assignedEntity>
               </legalAuthenticator>
    End Function

    ''' <summary>
    ''' Strips the leading zeros of a code, as the laboratory OID wants it.
    ''' </summary>
    Private Function RemoveLeftZero(ByVal s As String) As String
        Return If(s, "").TrimStart("0"c)
    End Function

#End Region

#Region "COVID Emilia-Romagna"

    ''' <summary>
    ''' The serology test result (C1) that travels beside the PDF.
    ''' </summary>
    Private Function cov19_xmlEsito() As XElement
        Return <esitoTestSierologico>
                   <assistito>
                       <codiceFiscale><%= m_cfAssistito %></codiceFiscale>
                       <cognome><%= m_AssCognome %></cognome>
                       <nome><%= m_AssNome %></nome>
                       <sesso><%= m_AssGenere %></sesso>
                       <dataNascita><%= m_AssDataNascita %></dataNascita>
                   </assistito>
                   <laboratorio>
                       <id><%= m_labId %></id>
                       <descrizione><%= m_descLab %></descrizione>
                       <luogoEsame><%= m_luogoEsame %></luogoEsame>
                   </laboratorio>
                   <centroPrelievo>
                       <id><%= m_idCp %></id>
                       <descrizione><%= m_descCp %></descrizione>
                       <luogoPrelievo><%= m_luogoPrelievo %></luogoPrelievo>
                   </centroPrelievo>
                   <dataPrelievo><%= m_dataPrelievo %></dataPrelievo>
                   <dataReferto><%= m_dataReferto %></dataReferto>
                   <tipologiaTest><%= m_tipologiaTest %></tipologiaTest>
                   <esito><%= m_esito %></esito>
                   <esitoIgG><%= m_esitoIgG %></esitoIgG>
                   <esitoIgM><%= m_esitoIgM %></esitoIgM>
                   <esitoIgA><%= m_esitoIgA %></esitoIgA>
                   <isolamento><%= m_isolamento %></isolamento>
               </esitoTestSierologico>
    End Function

    ''' <summary>
    ''' The swab result (C2) that travels beside the PDF.
    ''' </summary>
    Private Function cov19T_xmlEsito() As XElement
        ' The patient is written as in the serology result.
        Return <esitoTampone>
                   <%= cov19_xmlEsito().Element("assistito") %>
                   <laboratorio>
                       <id><%= m_labId %></id>
                       <descrizione><%= m_descLab %></descrizione>
                   </laboratorio>
                   <richiesta><%= m_tampRichiesta %></richiesta>
                   <luogoTampone><%= m_luogoTampone %></luogoTampone>
                   <dataEsecuzione><%= m_tampDataEsecuzione %></dataEsecuzione>
                   <dataReferto><%= m_tampDataReferto %></dataReferto>
                   <dataEsito><%= m_tampDataEsito %></dataEsito>
                   <esito><%= m_tampEsito %></esito>
                   <isolamento><%= m_isolamento %></isolamento>
               </esitoTampone>
    End Function

    ''' <summary>
    ''' The MDM^T02 add message of FSE_SATR2Add, its document type (TXA.3) being codiceReg.
    ''' </summary>
    Private Function cov19_hl7T02(ByVal codiceReg As String, ByVal mimePart As String) As XDocument
        cov19_hl7T02 = FSE_SATR2Add(mimePart)
        cov19_hl7T02.Descendants(XName.Get("TXA.3", "urn:hl7-org:v2xml")).First().Value = codiceReg
    End Function

    ''' <summary>
    ''' The cancel message of FSE_SATR2Del for the document that InvioCovid sent, its id made the
    ''' same way.
    ''' </summary>
    Private Function cov19_hl7T01(ByVal codiceReg As String) As XDocument
        m_uniqueID = m_codStruttura.Substring(0, 3) + m_labId & m_documentoID
        cov19_hl7T01 = FSE_SATR2Del()
        cov19_hl7T01.Descendants(XName.Get("TXA.3", "urn:hl7-org:v2xml")).First().Value = codiceReg
    End Function

#End Region

#Region "Licenza e certificati"

    ''' <summary>
    ''' Used by NotEnabled on the application name; gives back its characters as they are.
    ''' </summary>
    Private Function xStr(ByVal c() As Char) As String
        Return New String(c)
    End Function

    ' Server certificate callback, set only when CertificateEnabled is False: the server's
    ' certificate is accepted as it is.
    Private Function Validation(sender As Object, cert As X509Certificate, chain As X509Chain, errs As SslPolicyErrors) As Boolean
        Return True
    End Function

#End Region

End Class
