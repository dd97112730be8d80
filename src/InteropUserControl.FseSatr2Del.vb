' Builds an HL7 v2 XML document-management message as an XDocument whose root is MDM_T01 and whose
' message type is MDM^T11, filling it from the control's patient, physician, structure, date and
' document-ID fields. The segments are appended in a fixed order (MSH, EVN, PID, PV1, TXA). That
' order matters because HL7 readers expect segments in that sequence. The function only reads
' those fields, so they must be set before it is called.
Partial Public Class InteropUserControl
    Inherits UserControl


#Region "Declarations"

    Private Function FSE_SATR2Del() As XDocument
        ' The declaration is emitted by Save but not by ToString, so callers serializing with
        ' ToString get no XML header.
        Dim doc = New XDocument(New XDeclaration("1.0", "UTF-8", Nothing))
        ' The xmlns attribute with an empty namespace makes urn:hl7-org:v2xml the default
        ' namespace, so children serialize unprefixed. The second attribute only declares the xsi
        ' prefix; no element below uses it.
        Dim rootElement = New XElement(XName.Get("MDM_T01", "urn:hl7-org:v2xml"), New XAttribute(XName.Get("xmlns", ""), "urn:hl7-org:v2xml"), New XAttribute(XName.Get("xsi", "http://www.w3.org/2000/xmlns/"), "http://www.w3.org/2001/XMLSchema-instance"))

        Dim MSHSegment = New XElement(XName.Get("MSH", "urn:hl7-org:v2xml"))
        ' MSH.1 and MSH.2 carry the HL7 field separator and encoding characters, which are
        ' required even in the XML form.
        MSHSegment.Add(New XElement(XName.Get("MSH.1", "urn:hl7-org:v2xml"), "|"))
        MSHSegment.Add(New XElement(XName.Get("MSH.2", "urn:hl7-org:v2xml"), "^~\&"))
        MSHSegment.Add(New XElement(XName.Get("MSH.3", "urn:hl7-org:v2xml"), New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "LABNET V 10 By Esempio Software")))
        ' MSH.9 combines message code MDM, trigger T11 (the HL7 document-cancel event) and
        ' structure MDM_T01, matching the root element name.
        Dim tempMSH9 = New XElement(XName.Get("MSH.9", "urn:hl7-org:v2xml"))
        tempMSH9.Add(New XElement(XName.Get("MSG.1", "urn:hl7-org:v2xml"), "MDM"))
        tempMSH9.Add(New XElement(XName.Get("MSG.2", "urn:hl7-org:v2xml"), "T11"))
        tempMSH9.Add(New XElement(XName.Get("MSG.3", "urn:hl7-org:v2xml"), "MDM_T01"))
        MSHSegment.Add(tempMSH9)
        ' The control ID is a fixed literal, so every message built here carries the same MSH.10.
        MSHSegment.Add(New XElement(XName.Get("MSH.10", "urn:hl7-org:v2xml"), "1234567890"))
        MSHSegment.Add(New XElement(XName.Get("MSH.11", "urn:hl7-org:v2xml"), New XElement(XName.Get("PT.1", "urn:hl7-org:v2xml"), "P"), New XElement(XName.Get("PT.2", "urn:hl7-org:v2xml"))))
        ' VID.1 declares HL7 version 2.3.1, which fixes the field numbering used in every segment
        ' below.
        MSHSegment.Add(New XElement(XName.Get("MSH.12", "urn:hl7-org:v2xml"), New XElement(XName.Get("VID.1", "urn:hl7-org:v2xml"), "2.3.1"), New XElement(XName.Get("VID.3", "urn:hl7-org:v2xml"), New XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"), "2.0"))))
        rootElement.Add(MSHSegment)

        ' m_dataSpedizione is written as it stands; no date formatting happens here, so it must
        ' already be in HL7 TS form.
        rootElement.Add(New XElement(XName.Get("EVN", "urn:hl7-org:v2xml"), New XElement(XName.Get("EVN.2", "urn:hl7-org:v2xml"), New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), m_dataSpedizione))))

        Dim assistitoSegment = New XElement(XName.Get("PID", "urn:hl7-org:v2xml"))
        ' The patient identifier is typed "CF" with its assigning authority in CX.4, so receivers
        ' know which identifier scheme m_cfAssistito follows.
        assistitoSegment.Add(New XElement(XName.Get("PID.3", "urn:hl7-org:v2xml"), New XElement(XName.Get("CX.1", "urn:hl7-org:v2xml"), m_cfAssistito), New XElement(XName.Get("CX.4", "urn:hl7-org:v2xml"), New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), "MinFin"), New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "Ministero Finanze")), New XElement(XName.Get("CX.5", "urn:hl7-org:v2xml"), "CF")))
        assistitoSegment.Add(New XElement(XName.Get("PID.5", "urn:hl7-org:v2xml"), New XElement(XName.Get("XPN.1", "urn:hl7-org:v2xml"), New XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"), m_AssCognome)), New XElement(XName.Get("XPN.2", "urn:hl7-org:v2xml"), m_AssNome)))
        assistitoSegment.Add(New XElement(XName.Get("PID.7", "urn:hl7-org:v2xml"), New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), m_AssDataNascita)))
        assistitoSegment.Add(New XElement(XName.Get("PID.8", "urn:hl7-org:v2xml"), m_AssGenere))
        ' Empty strings yield empty elements rather than omitted ones, so XAD.4, XAD.5, XAD.6 and
        ' XAD.9 always appear.
        assistitoSegment.Add(New XElement(XName.Get("PID.11", "urn:hl7-org:v2xml"), New XElement(XName.Get("XAD.1", "urn:hl7-org:v2xml"), m_AssIndirizzo), New XElement(XName.Get("XAD.3", "urn:hl7-org:v2xml"), m_AssCittaNascita), New XElement(XName.Get("XAD.4", "urn:hl7-org:v2xml"), ""), New XElement(XName.Get("XAD.5", "urn:hl7-org:v2xml"), ""), New XElement(XName.Get("XAD.6", "urn:hl7-org:v2xml"), ""), New XElement(XName.Get("XAD.7", "urn:hl7-org:v2xml"), "L"), New XElement(XName.Get("XAD.9", "urn:hl7-org:v2xml"), "")))
        assistitoSegment.Add(New XElement(XName.Get("PID.13", "urn:hl7-org:v2xml"), New XElement(XName.Get("XTN.4", "urn:hl7-org:v2xml"), ""), New XElement(XName.Get("XTN.5", "urn:hl7-org:v2xml"), ""), New XElement(XName.Get("XTN.7", "urn:hl7-org:v2xml"), m_AssNumeroTelefono)))
        assistitoSegment.Add(New XElement(XName.Get("PID.26", "urn:hl7-org:v2xml"), New XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"), ""), New XElement(XName.Get("CE.2", "urn:hl7-org:v2xml"), ""), New XElement(XName.Get("CE.3", "urn:hl7-org:v2xml"), "")))

        rootElement.Add(assistitoSegment)

        Dim PV1Segment = New XElement(XName.Get("PV1", "urn:hl7-org:v2xml"))
        PV1Segment.Add(New XElement(XName.Get("PV1.2", "urn:hl7-org:v2xml"), "E"))

        ' PV1.9 is a repeating field. This first repetition holds the physician's identity.
        PV1Segment.Add(New XElement(XName.Get("PV1.9", "urn:hl7-org:v2xml"), New XElement(XName.Get("XCN.1", "urn:hl7-org:v2xml"), m_medicoCf), New XElement(XName.Get("XCN.2", "urn:hl7-org:v2xml"), New XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"), m_MedicoCognome)), New XElement(XName.Get("XCN.3", "urn:hl7-org:v2xml"), m_MedicoNome), New XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"), New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), "MinFin"), New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "Ministero Finanze"), New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))), New XElement(XName.Get("XCN.13", "urn:hl7-org:v2xml"), "CF")))

        ' The second PV1.9 repetition carries only XCN.9, identifying the healthcare structure by
        ' m_codStruttura.
        PV1Segment.Add(New XElement(XName.Get("PV1.9", "urn:hl7-org:v2xml"), New XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"), New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), m_codStruttura), New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "ENTE SANITARIO ESEMPIO"), New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"), "Azienda sanitaria erogante"))))

        rootElement.Add(PV1Segment)

        Dim TXASegment = New XElement(XName.Get("TXA", "urn:hl7-org:v2xml"))
        TXASegment.Add(New XElement(XName.Get("TXA.1", "urn:hl7-org:v2xml"), "1"))
        TXASegment.Add(New XElement(XName.Get("TXA.2", "urn:hl7-org:v2xml"), "LAB"))
        TXASegment.Add(New XElement(XName.Get("TXA.3", "urn:hl7-org:v2xml"), ""))
        ' TXA.8 takes m_dataCancellazione, while EVN.2 above uses m_dataSpedizione, so the two
        ' dates are set independently.
        TXASegment.Add(New XElement(XName.Get("TXA.8", "urn:hl7-org:v2xml"), New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), m_dataCancellazione)))
        ' TXA.12 carries m_uniqueID, the document number by which the receiver matches this
        ' message to an earlier document.
        TXASegment.Add(New XElement(XName.Get("TXA.12", "urn:hl7-org:v2xml"), New XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"), m_uniqueID)))
        TXASegment.Add(New XElement(XName.Get("TXA.17", "urn:hl7-org:v2xml"), ""))
        rootElement.Add(TXASegment)
        ' The root is attached only after every segment is built, so the returned document is
        ' complete.
        doc.Add(rootElement)
        Return doc
    End Function

#End Region

End Class
