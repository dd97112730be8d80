' Builds the outgoing text for the Emilia-Romagna group of services from the report data held in
' the control's fields. FSE_MakeCDA assembles an HL7 v3 XML document for one swab result and
' leaves it in m_xmlText. MakeOutput picks a branch by substrings of ServiceName and, for
' submissions, wraps the XML and an optional PDF into a base64 MIME multipart body before handing
' it to a message builder. Every branch stores its final text in m_xmlMsg. The "FSE_+" branch
' encodes m_xmlText as it stands, so FSE_MakeCDA has to run first.
Imports System.IO
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.XPath
Imports System.Net.Mail
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.IO.Compression
Imports System.Runtime.InteropServices

Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

    Public Sub FSE_MakeCDA()
        Dim codiceReg As String
        codiceReg = IIf(ServiceName.Contains("19T"), "C2", "C1")
        If ServiceName.Contains("FSE") Then
            ' Substring(3, 3) takes characters 3 to 5 of m_codStruttura, so the code needs at
            ' least six characters or it throws; MakeOutput rebuilds this same ID and uses it as
            ' the MIME boundary and attachment name.
            m_uniqueID = m_codStruttura.Substring(3, 3) & m_labId & m_subCodStab & m_codUnOp & m_annoUID & m_documentoID

            ' Local clock time read once, with the offset the system time zone has at that moment.
            Dim adesso As DateTimeOffset = DateTimeOffset.Now
            ' The "zzz" format gives an offset such as "+01:00", and removing the colon yields
            ' "+0100", so the joined string is digits of date and time followed by a four-digit
            ' offset.
            Dim stmp As String() = {(adesso.Year).ToString(), Format(adesso.Month, "00"), Format(adesso.Day, "00"), _
                                    Format(adesso.Hour, "00"), Format(adesso.Minute, "00"), Format(adesso.Second, "00"), adesso.ToString("zzz").Replace(":", "")}
            '20160909093505+0100
            Dim dataIns As String = String.Join("", stmp)

            ' The root element comes from FSE_cda_headers, so it must be added before any
            ' doc.Root.Add call; until then Root is Nothing.
            Dim doc As New XDocument

            Dim tipoFacility As String = m_codStruttura

            ' setId + Enterprise documentId (id del documento = esito+nr_ref)
            Dim documentId As String = tipoFacility & m_labId & m_documentoID

            Dim vocNs As XNamespace = XNamespace.Get("urn:hl7-org:v3")

            ' creazione xml 
            doc.Add( _
                FSE_cda_headers(dataIns, "N", documentId, "REGIONE EMILIA ROMAGNA"))
            ' The order of these Add calls fixes the order of the sections in the resulting XML.
            doc.Root.Add(FSE_cda_recordTarget(m_cfAssistito, m_AssDataNascita, m_AssCognome, m_AssNome, m_AssGenere))
            doc.Root.Add(FSE_cda_author(dataIns, m_medicoCf, "", m_MedicoCognome, m_MedicoNome))
            doc.Root.Add(FSE_cda_custodian(tipoFacility, m_medicoCf, "", "", "", "", ""))
            doc.Root.Add(FSE_cda_legalAuthenticator(dataIns, m_medicoCf, m_labCognome, m_labNome))
            doc.Root.Add(cda_inFulfillmentOf("1015961"))
            ' componenti 
            Dim esame As New cdaEsame
            esame.sectionCodeLoinc = "18725-2"
            esame.sectionCodeDisplayLoinc = "MICROBIOLOGY STUDIES"
            esame.sectionCodeDisplay = "Tampone Naso Faringeo"
            esame.sectionCodeName = "2019-nCoV  RNA"
            esame.Method = "Real Time PCR"
            esame.SpecimenCodeDisplay = "Tampone Naso Faringeo"
            esame.SpecimenCode = "TAMPNF"
            esame.observationCode = "COVID"
            esame.sectionCodeReg = m_codicePrestazione
            esame.observationCodeDisplay = "VIRUS COVID19 RNA PCR - orofaringeo"
            ' m_tampDataEsito is read as day, month and year at positions 0, 3 and 6, so
            ' "25/03/2021" becomes "20210325000000+0100". The string needs at least ten
            ' characters, and the offset is fixed at +0100 whatever the season.
            esame.observationEffectiveTime = m_tampDataEsito.Substring(6, 4) & m_tampDataEsito.Substring(3, 2) & _
            m_tampDataEsito.Substring(0, 2) & "000000+0100"
            esame.observationValue = m_tampEsito

            Dim comp As XElement
            comp = FSE_cda_Component(esame)
            doc.Root.Add(comp)

            ' Descendants yields parents before their children, so a child with no namespace takes
            ' on the namespace its parent has just been given. Dropping any "xmlns" attribute
            ' stops an empty default namespace from clashing with the new name. Root is not among
            ' the descendants, so Parent is never Nothing here.
            For Each el As XElement In doc.Root.Descendants.Where(Function(p) p.Name.Namespace.NamespaceName = "")
                el.Attributes("xmlns").Remove()
                el.Name = el.Parent.Name.Namespace + el.Name.LocalName
            Next

            Dim tmpDoc As New XmlDocument
            ' XDocument.ToString omits the XML declaration, so it is prepended here. Reloading
            ' into XmlDocument drops insignificant whitespace, which makes OuterXml a compact
            ' string that keeps the declaration.
            tmpDoc.LoadXml("<?xml version='1.0' encoding='UTF-8'?>" & doc.ToString)

            m_xmlText = tmpDoc.OuterXml
        End If

    End Sub


    Public Sub MakeOutput()
        Dim codiceReg As String

        ' Groups other than Emilia-Romagna fall through, leaving m_xmlMsg as it was.
        Select Case GruppoWS
            Case GRUPPOWS_EMILIAROMAGNA
                codiceReg = IIf(ServiceName.Contains("19T"), "C2", "C1")
                ' The branches are tested in order, so a name containing several of these
                ' substrings takes only the first match.
                If ServiceName.Contains("FSE_+") Then
                    codiceReg = "" '3.3.4 OID Codifica
                    m_uniqueID = m_codStruttura.Substring(3, 3) & m_labId & m_subCodStab & m_codUnOp & m_annoUID & m_documentoID

                    ' m_uniqueID is the unquoted boundary. Each part opens with "--" plus the
                    ' boundary, and the body ends with "--" plus the boundary plus "--".
                    Dim mimeHead As String = "MIME-Version: 1.0" & vbCrLf & _
                    "Content-Type: multipart/mixed; boundary=" + m_uniqueID & vbCrLf & vbCrLf

                    ' The lab report CDA that FSE_MakeCDA built travels first, as the result XML
                    ' does in the InvioCovid branch.
                    mimeHead = mimeHead & "--" & m_uniqueID + vbCrLf
                    mimeHead = mimeHead & "Content-Disposition: attachment; filename=""" + m_uniqueID & ".xml""" & vbCrLf
                    mimeHead = mimeHead & "Content-Type: application/xml; name=""" + m_uniqueID & ".xml""" & vbCrLf
                    mimeHead = mimeHead & "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                    ' InsertLineBreaks splits the base64 text into lines of 76 characters.
                    mimeHead = mimeHead & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(m_xmlText), Base64FormattingOptions.InsertLineBreaks) + vbCrLf & vbCrLf

                    ' The PDF part is added only when a path is set. File.ReadAllBytes throws if
                    ' the file cannot be read, and m_xmlMsg is then left unchanged.
                    If Not (m_pdfFilePath = "") Then
                        Dim encoded As String
                        mimeHead = mimeHead & "--" & m_uniqueID + vbCrLf
                        mimeHead = mimeHead & "Content-Disposition: attachment; filename=""" + m_uniqueID & ".pdf""" & vbCrLf
                        mimeHead = mimeHead & "Content-Type: application/pdf; name=""" + m_uniqueID & ".pdf""" & vbCrLf
                        mimeHead = mimeHead & "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf

                        encoded = Convert.ToBase64String(File.ReadAllBytes(m_pdfFilePath), Base64FormattingOptions.InsertLineBreaks)
                        mimeHead = mimeHead & encoded & vbCrLf & vbCrLf
                    End If

                    mimeHead = mimeHead & "--" & m_uniqueID + "--" & vbCrLf & vbCrLf
                    Dim doc As XDocument
                    ' The whole MIME text, closing boundary included, is passed as one string.
                    doc = FSE_SATR2Add(mimeHead)

                    For Each el As XElement In doc.Root.Descendants.Where(Function(p) p.Name.Namespace.NamespaceName = "")
                        el.Attributes("xmlns").Remove()
                        el.Name = el.Parent.Name.Namespace + el.Name.LocalName
                    Next

                    ' Here the XDocument text is used directly, indented as ToString formats it,
                    ' rather than being compacted as in FSE_MakeCDA.
                    m_xmlMsg = "<?xml version='1.0' encoding='UTF-8'?>" & doc.ToString

                ElseIf ServiceName.Contains("FSE_-") Then
                    codiceReg = "" '3.3.4 OID Codifica
                    ' The ID is refreshed from the current fields before FSE_SATR2Del is built,
                    ' although no MIME body is sent for a deletion.
                    m_uniqueID = m_codStruttura.Substring(3, 3) & m_labId & m_subCodStab & m_codUnOp & m_annoUID & m_documentoID

                    Dim mimeHead As String = ""
                    Dim doc As XDocument

                    doc = FSE_SATR2Del()

                    m_xmlMsg = "<?xml version='1.0' encoding='UTF-8'?>" & doc.ToString

                ElseIf ServiceName.Contains("InvioCovid") Then
                    ' This branch uses a shorter ID, the first three characters of m_codStruttura
                    ' plus m_labId and m_documentoID, so its boundary and file names differ from
                    ' the FSE branch.
                    m_uniqueID = m_codStruttura.Substring(0, 3) + m_labId & m_documentoID

                    ' A ServiceName containing "19T" gives "C2", which selects the cov19T_xmlEsito
                    ' document; any other name gives "C1" and cov19_xmlEsito.
                    If codiceReg = "C2" Then
                        m_xmlDoc = "<?xml version='1.0' encoding='UTF-8'?>" & cov19T_xmlEsito.ToString
                    Else
                        m_xmlDoc = "<?xml version='1.0' encoding='UTF-8'?>" & cov19_xmlEsito.ToString
                    End If


                    Dim mimeHead As String = "MIME-Version: 1.0" & vbCrLf & _
                    "Content-Type: multipart/mixed; boundary=" + m_uniqueID & vbCrLf & vbCrLf

                    ' file xml 
                    mimeHead = mimeHead & "--" & m_uniqueID + vbCrLf
                    mimeHead = mimeHead & "Content-Disposition: attachment; filename=""" + m_uniqueID & ".xml""" & vbCrLf
                    mimeHead = mimeHead & "Content-Type: application/xml; name=""" + m_uniqueID & ".xml""" & vbCrLf
                    mimeHead = mimeHead & "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                    mimeHead = mimeHead & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(m_xmlDoc), Base64FormattingOptions.InsertLineBreaks) + vbCrLf & vbCrLf

                    ' PDF
                    If Not (m_pdfFilePath = "") Then
                        Dim encoded As String
                        mimeHead = mimeHead & "--" & m_uniqueID + vbCrLf
                        mimeHead = mimeHead & "Content-Disposition: attachment; filename=""" & m_uniqueID & ".pdf""" & vbCrLf
                        mimeHead = mimeHead & "Content-Type: application/pdf; name=""" & m_uniqueID & ".pdf""" & vbCrLf
                        mimeHead = mimeHead & "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf

                        encoded = Convert.ToBase64String(File.ReadAllBytes(m_pdfFilePath), Base64FormattingOptions.InsertLineBreaks)
                        mimeHead = mimeHead & encoded & vbCrLf & vbCrLf

                    End If

                    mimeHead = mimeHead & "--" & m_uniqueID + "--" & vbCrLf & vbCrLf
                    ' codiceReg travels with the MIME text so that cov19_hl7T02 receives the same
                    ' choice that picked the result XML.
                    m_xmlMsg = "<?xml version='1.0' encoding='UTF-8'?>" & cov19_hl7T02(codiceReg, mimeHead).ToString

                ElseIf ServiceName.Contains("CancellaCovid") Then
                    ' A cancellation carries no attachments; only codiceReg is passed.
                    m_xmlMsg = "<?xml version='1.0' encoding='UTF-8'?>" & cov19_hl7T01(codiceReg).ToString
                End If
        End Select

    End Sub

End Class
