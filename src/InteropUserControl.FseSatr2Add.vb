Partial Public Class InteropUserControl
    Inherits UserControl

	''' <summary>
	''' Builds the MDM^T02 message as HL7 v2 XML. Every element uses the urn:hl7-org:v2xml
	''' namespace, and the explicit xmlns attribute makes it the default, so elements serialize
	''' without a prefix. Children follow segment and field number order, so a new field must go in
	''' at its numbered position. OBX.5 holds one ED value: type, subtype, encoding and mimePart as
	''' the data. Field values are copied in unchanged: a Nothing field becomes an empty
	''' element, and no trimming or formatting is done here.
	''' </summary>
	Private Function FSE_SATR2Add(ByVal mimePart As String) As XDocument
		'------------------------------------------------
		'Il MDM_T02 Number.2 Version
		'------------------------------------------------
		Return _
		New XDocument(New XDeclaration("1.0", "UTF-8", Nothing), Nothing, New _
			XElement(XName.Get("MDM_T02", "urn:hl7-org:v2xml"), New _
				XAttribute(XName.Get("xmlns", ""), "urn:hl7-org:v2xml"), New _
				XAttribute(XNamespace.Xmlns + "xsi", "http://www.w3.org/2001/XMLSchema-instance"), New _
				XElement(XName.Get("MSH", "urn:hl7-org:v2xml"), New _
					XElement(XName.Get("MSH.1", "urn:hl7-org:v2xml"), "|"), New _
					XElement(XName.Get("MSH.2", "urn:hl7-org:v2xml"), "^~\&"), New _
					XElement(XName.Get("MSH.3", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "LABNET V. xx By Acme Software")), New _
					XElement(XName.Get("MSH.9", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("MSG.1", "urn:hl7-org:v2xml"), "MDM"), New _
						XElement(XName.Get("MSG.2", "urn:hl7-org:v2xml"), "T02"), New _
						XElement(XName.Get("MSG.3", "urn:hl7-org:v2xml"), "MDM_T02")), New _
					XElement(XName.Get("MSH.10", "urn:hl7-org:v2xml"), "1234567890"), New _
					XElement(XName.Get("MSH.11", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("PT.1", "urn:hl7-org:v2xml"), "P"), New _
						XElement(XName.Get("PT.2", "urn:hl7-org:v2xml"))), New _
					XElement(XName.Get("MSH.12", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("VID.1", "urn:hl7-org:v2xml"), "2.3.1"), New _
						XElement(XName.Get("VID.3", "urn:hl7-org:v2xml"), New _
							XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"), "2.0")))), New _
				XElement(XName.Get("EVN", "urn:hl7-org:v2xml"), New _
					XElement(XName.Get("EVN.2", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), m_dataSpedizione))), New _
				XElement(XName.Get("PID", "urn:hl7-org:v2xml"), New _
					XElement(XName.Get("PID.3", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("CX.1", "urn:hl7-org:v2xml"), m_cfAssistito), New _
						XElement(XName.Get("CX.4", "urn:hl7-org:v2xml"), New _
							XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), "MinFin"), New _
							XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "Ministero Finanze")), New _
						XElement(XName.Get("CX.5", "urn:hl7-org:v2xml"), "CF")), New _
					XElement(XName.Get("PID.5", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("XPN.1", "urn:hl7-org:v2xml"), New _
							XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"), m_AssCognome)), New _
						XElement(XName.Get("XPN.2", "urn:hl7-org:v2xml"), m_AssNome)), New _
					XElement(XName.Get("PID.7", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), m_AssDataNascita)), New _
					XElement(XName.Get("PID.8", "urn:hl7-org:v2xml"), m_AssGenere), New _
					XElement(XName.Get("PID.11", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("XAD.1", "urn:hl7-org:v2xml"), m_AssIndirizzo), New _
						XElement(XName.Get("XAD.3", "urn:hl7-org:v2xml"), m_AssCittaNascita), New _
						XElement(XName.Get("XAD.4", "urn:hl7-org:v2xml"), ""), New _
						XElement(XName.Get("XAD.5", "urn:hl7-org:v2xml"), ""), New _
						XElement(XName.Get("XAD.6", "urn:hl7-org:v2xml"), ""), New _
						XElement(XName.Get("XAD.7", "urn:hl7-org:v2xml"), "L"), New _
						XElement(XName.Get("XAD.9", "urn:hl7-org:v2xml"), "")), New _
					XElement(XName.Get("PID.13", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("XTN.4", "urn:hl7-org:v2xml"), ""), New _
						XElement(XName.Get("XTN.5", "urn:hl7-org:v2xml"), ""), New _
						XElement(XName.Get("XTN.7", "urn:hl7-org:v2xml"), m_AssNumeroTelefono)), New _
					XElement(XName.Get("PID.26", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"), ""), New _
						XElement(XName.Get("CE.2", "urn:hl7-org:v2xml"), ""), New _
						XElement(XName.Get("CE.3", "urn:hl7-org:v2xml"), ""))), New _
				XElement(XName.Get("PV1", "urn:hl7-org:v2xml"), New _
					XElement(XName.Get("PV1.2", "urn:hl7-org:v2xml"), "E"), New _
					XElement(XName.Get("PV1.9", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("XCN.1", "urn:hl7-org:v2xml"), m_medicoCf), New _
						XElement(XName.Get("XCN.2", "urn:hl7-org:v2xml"), New _
							XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"), m_MedicoCognome)), New _
						XElement(XName.Get("XCN.3", "urn:hl7-org:v2xml"), m_MedicoNome), New _
						XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"), New _
							XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), "MinFin"), New _
							XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "Ministero Finanze"), New _
							XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))), New _
						XElement(XName.Get("XCN.13", "urn:hl7-org:v2xml"), "CF")), New _
					XElement(XName.Get("PV1.9", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"), New _
							XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), m_codStruttura), New _
							XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "AZIENDA SANITARIA ESEMPIO"), New _
							XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"), "Azienda sanitaria erogante")))), New _
				XElement(XName.Get("TXA", "urn:hl7-org:v2xml"), New _
					XElement(XName.Get("TXA.1", "urn:hl7-org:v2xml"), "1"), New _
					XElement(XName.Get("TXA.2", "urn:hl7-org:v2xml"), "LAB"), New _
					XElement(XName.Get("TXA.3", "urn:hl7-org:v2xml"), "FSE2019"), New _
					XElement(XName.Get("TXA.12", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"), m_uniqueID)), New _
					XElement(XName.Get("TXA.13", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"), "")), New _
					XElement(XName.Get("TXA.14", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"), "")), New _
					XElement(XName.Get("TXA.15", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"), m_nre)), New _
					XElement(XName.Get("TXA.17", "urn:hl7-org:v2xml"), "LA"), New _
					XElement(XName.Get("TXA.22", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("PPN.15", "urn:hl7-org:v2xml"), New _
							XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), m_dataValidazione)))), New _
				XElement(XName.Get("OBX", "urn:hl7-org:v2xml"), New _
					XElement(XName.Get("OBX.2", "urn:hl7-org:v2xml"), "ED"), New _
					XElement(XName.Get("OBX.3", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"), m_uniqueID)), New _
					XElement(XName.Get("OBX.4", "urn:hl7-org:v2xml")), New _
					XElement(XName.Get("OBX.5", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("ED.2", "urn:hl7-org:v2xml"), "multipart"), New _
						XElement(XName.Get("ED.3", "urn:hl7-org:v2xml"), "related"), New _
						XElement(XName.Get("ED.4", "urn:hl7-org:v2xml"), "A"), New _
						XElement(XName.Get("ED.5", "urn:hl7-org:v2xml"), mimePart)), New _
					XElement(XName.Get("OBX.11", "urn:hl7-org:v2xml"), "F"), New _
					XElement(XName.Get("OBX.14", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), m_dataErogazione)), New _
					XElement(XName.Get("OBX.15", "urn:hl7-org:v2xml"), New _
						XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"), m_codUnOp), New _
						XElement(XName.Get("CE.2", "urn:hl7-org:v2xml"), "Laboratorio Analisi chimico cliniche")))))
	End Function

End Class
