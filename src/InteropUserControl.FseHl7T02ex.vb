#Region "Imports"

Imports Microsoft.Win32
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Net.Security
Imports System.Xml.Linq
Imports System.Security.Principal

#End Region

Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

#Region "Method"

#Region "FSE Beta tests"

    ''' <summary>
    ''' Builds the MDM^T02 document-change message for one laboratory report. Patient, doctor,
    ''' facility, laboratory and date fields come from the control's m_ members, and mimePart is the
    ''' report payload. Nothing is sent or saved here. Two calls with the same member values and the
    ''' same mimePart give equal trees.
    ''' </summary>
    Private Function FSE_hl7T02ex(ByVal mimePart As String) As XDocument
        ' The key made by joining m_codStruttura, m_cfAssistito, m_labId and m_documentoID with no
        ' separator is written twice, in TXA.12/EI.1 and in OBX.3/CE.1, so a change to one
        ' expression must be made to the other as well; for example "080", "AB1", "L7" and "42"
        ' give "080AB1L742". mimePart is added as text, so any < or & in it is escaped on output
        ' rather than read as markup. The "<%= m_codStruttura %>" inside an XComment is literal
        ' comment text, not an embedded expression. A member that is Nothing gives an empty
        ' element. TXA.1 and OBX.4 each hold two quote characters.
        Dim docXml As XDocument
        ' Passing Nothing for standalone leaves that attribute out of the declaration. When the
        ' document is saved to a file or stream, the UTF-8 encoding shown is used. When it is
        ' saved to a TextWriter such as a StringWriter, the declaration shows that writer's
        ' encoding instead, for example utf-16.
        docXml = New XDocument(New XDeclaration("1.0", "UTF-8", Nothing))

        ' The whole tree is built in one Add call, so MDM_T02 is the only top-level element. An
        ' XDocument allows a single root element, and adding a second one throws
        ' InvalidOperationException.
        With docXml
            ' Every element name carries the "urn:hl7-org:v2xml" namespace, and the plain xmlns
            ' attribute on the root makes it the default namespace, so the output has no prefixes.
            ' An element added with a bare name would be in no namespace and would be written with
            ' xmlns="", which takes it out of the HL7 vocabulary.
            .Add(New XElement(XName.Get("MDM_T02", "urn:hl7-org:v2xml"),
                              New XAttribute(XName.Get("xmlns", ""), "urn:hl7-org:v2xml"),
                              New XAttribute(XName.Get("xsi", "http://www.w3.org/2000/xmlns/"), "http://www.w3.org/2001/XMLSchema-instance"),
                              New XAttribute(XName.Get("schemaLocation", "http://www.w3.org/2001/XMLSchema-instance"), "urn:hl7-org:v2xml"),
                              New XElement(XName.Get("MSH", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("MSH.1", "urn:hl7-org:v2xml"), "|"),
                                           New XElement(XName.Get("MSH.2", "urn:hl7-org:v2xml"), "^~\"),
                                           New XElement(XName.Get("MSH.3", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "SATR 1.1A")
                                           ),
                                           New XElement(XName.Get("MSH.9", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("MSG.1", "urn:hl7-org:v2xml"), "MDM"),
                                                        New XElement(XName.Get("MSG.2", "urn:hl7-org:v2xml"), "T02"),
                                                        New XElement(XName.Get("MSG.3", "urn:hl7-org:v2xml"), "MDM_T02")),
                                           New XElement(XName.Get("MSH.10", "urn:hl7-org:v2xml"),
                                                        "SATR 1.1A"),
                                           New XElement(XName.Get("MSH.11", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("PT.1", "urn:hl7-org:v2xml"), "P"),
                                                        New XElement(XName.Get("PT.2", "urn:hl7-org:v2xml"), "not present")
                                           ),
                                           New XElement(XName.Get("MSH.12", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("VID.1", "urn:hl7-org:v2xml"), "2.3.1")
                                           )
                              ), ' end segmento MSH
                              New XElement(XName.Get("EVN", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("EVN.2", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), m_dataSpedizione)
                                           )
                              ), ' end segmento EVN
                              New XElement(XName.Get("PID", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("PID.3", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("CX.1", "urn:hl7-org:v2xml"), m_cfAssistito),
                                                        New XElement(XName.Get("CX.2", "urn:hl7-org:v2xml")),
                                                        New XElement(XName.Get("CX.3", "urn:hl7-org:v2xml")),
                                                        New XElement(XName.Get("CX.4", "urn:hl7-org:v2xml"),
                                                                     New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), "MinFin"),
                                                                     New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "Ministero Finanze"),
                                                                     New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                                                        ),
                                                        New XElement(XName.Get("CX.5", "urn:hl7-org:v2xml"), "CF"),
                                                        New XComment(" <CX.6>" & vbLf &
                                                                     "                               <HD.1/>" & vbLf &
                                                                     "                               <HD.2/>" & vbLf &
                                                                     "                               <HD.3/>" & vbLf &
                                                                     "                           </CX.6> ")),
                                           New XElement(XName.Get("PID.3", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("CX.1", "urn:hl7-org:v2xml"), "0000000"),
                                                        New XElement(XName.Get("CX.2", "urn:hl7-org:v2xml")),
                                                        New XElement(XName.Get("CX.3", "urn:hl7-org:v2xml")),
                                                        New XElement(XName.Get("CX.4", "urn:hl7-org:v2xml"),
                                                                     New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), m_codStruttura),
                                                                     New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml")),
                                                                     New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"), "AUSLassist")),
                                                        New XElement(XName.Get("CX.5", "urn:hl7-org:v2xml"), "CS"),
                                                        New XComment("<CX.6>" & vbLf &
                                                                     "                               <HD.1/>" & vbLf &
                                                                     "                               <HD.2/>" & vbLf &
                                                                     "                               <HD.3/> ")),
                              New XComment("<PID.3>" & vbLf &
                                           "                       <CX.1>0000000</CX.1>" & vbLf &
                                           "                       <CX.2/>" & vbLf &
                                           "                       <CX.3/>" & vbLf &
                                           "                       <CX.4>" & vbLf &
                                           "                           <HD.1><%= m_codStruttura %></HD.1>" & vbLf &
                                           "                           <HD.2/>" & vbLf &
                                           "                           <HD.3>AUSLappart</HD.3>" & vbLf &
                                           "                       </CX.4>" & vbLf &
                                           "                       <CX.5>AUSLAPPART</CX.5>" & vbLf &
                                           "                       <CX.6>" & vbLf &
                                           "                           <HD.1/>" & vbLf &
                                           "                           <HD.2/>" & vbLf &
                                           "                           <HD.3/>" & vbLf &
                                           "                       </CX.6>" & vbLf &
                                           "                   </PID.3> "),
                              New XElement(XName.Get("PID.5", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("XPN.1", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"), m_AssCognome),
                                                        New XElement(XName.Get("FN.2", "urn:hl7-org:v2xml"))),
                                           New XElement(XName.Get("XPN.2", "urn:hl7-org:v2xml"), m_AssNome),
                                           New XElement(XName.Get("XPN.3", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XPN.4", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XPN.5", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XPN.6", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XPN.7", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XPN.8", "urn:hl7-org:v2xml"))),
                              New XElement(XName.Get("PID.7", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), m_AssDataNascita)
                              ),
                              New XElement(XName.Get("PID.8", "urn:hl7-org:v2xml"), m_AssGenere),
                              New XElement(XName.Get("PID.11", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("XAD.1", "urn:hl7-org:v2xml"), "n.d."),
                                           New XElement(XName.Get("XAD.3", "urn:hl7-org:v2xml"), "n.d."),
                                           New XElement(XName.Get("XAD.4", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XAD.5", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XAD.6", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XAD.7", "urn:hl7-org:v2xml"), "L"),
                                           New XElement(XName.Get("XAD.9", "urn:hl7-org:v2xml"), "")
                              ),
                              New XElement(XName.Get("PID.11", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("XAD.1", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XAD.3", "urn:hl7-org:v2xml"), m_AssCittaNascita),
                                           New XElement(XName.Get("XAD.4", "urn:hl7-org:v2xml"), "nd"),
                                           New XElement(XName.Get("XAD.5", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XAD.6", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XAD.7", "urn:hl7-org:v2xml"), "BR"),
                                           New XElement(XName.Get("XAD.9", "urn:hl7-org:v2xml"), "037032")
                              ),
                              New XElement(XName.Get("PID.13", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("XTN.4", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XTN.5", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("XTN.7", "urn:hl7-org:v2xml"), "2")),
                              New XElement(XName.Get("PID.14", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("XTN.1", "urn:hl7-org:v2xml")
                                           )
                              ),
                              New XElement(XName.Get("PID.26", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"), "100"),
                                           New XElement(XName.Get("CE.2", "urn:hl7-org:v2xml"), "ITALIA"),
                                           New XElement(XName.Get("CE.3", "urn:hl7-org:v2xml"), "ISTAT")
                              )), ' end segmento PID
                              New XElement(XName.Get("PV1", "urn:hl7-org:v2xml"),
                                           New XElement(XName.Get("PV1.2", "urn:hl7-org:v2xml"), "A"),
                                           New XElement(XName.Get("PV1.8", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("XCN.1", "urn:hl7-org:v2xml"), m_medicoCf),
                                                        New XElement(XName.Get("XCN.2", "urn:hl7-org:v2xml"),
                                                                     New XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"), m_MedicoCognome)),
                                                        New XElement(XName.Get("XCN.3", "urn:hl7-org:v2xml"), m_MedicoNome),
                                                        New XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"),
                                                                     New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), "MinFin"),
                                                                     New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "Ministero Finanze"),
                                                                     New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                                                        ),
                                                        New XElement(XName.Get("XCN.13", "urn:hl7-org:v2xml"), "CF"),
                                                        New XComment("                       <XCN.14>" & vbLf &
                                                                     "                               <HD.1>12</HD.1>" & vbLf &
                                                                     "                               <HD.2/>" & vbLf &
                                                                     "                               <HD.3>Codice Distretto</HD.3>" & vbLf &
                                                                     "                           </XCN.14>    ")),
                                           New XComment("<PV1.8>" & vbLf &
                                                        "                           <XCN.1>19512</XCN.1>" & vbLf &
                                                        "                           <XCN.2>" & vbLf &
                                                        "                               <FN.1>NM0002</FN.1>" & vbLf &
                                                        "                           </XCN.2>" & vbLf &
                                                        "                           <XCN.3>CM0002</XCN.3>" & vbLf &
                                                        "                           <XCN.9>" & vbLf &
                                                        "                               <HD.1/>" & vbLf &
                                                        "                               <HD.2/>" & vbLf &
                                                        "                               <HD.3/>" & vbLf &
                                                        "                           </XCN.9>" & vbLf &
                                                        "                           <XCN.13>CODMAT</XCN.13>" & vbLf &
                                                        "                           <XCN.14>" & vbLf &
                                                        "                               <HD.1/>" & vbLf &
                                                        "                               <HD.2/>" & vbLf &
                                                        "                               <HD.3/>" & vbLf &
                                                        "                           </XCN.14>" & vbLf &
                                                        "                       </PV1.8>"),
                                           New XElement(XName.Get("PV1.9", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"),
                                                                     New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), m_codStruttura),
                                                                     New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml")),
                                                                     New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"), "AZIENDAEROGANTE")
                                                        )
                                           ),
                                           New XElement(XName.Get("PV1.20", "urn:hl7-org:v2xml"),
                                                        New XElement(XName.Get("FC.1", "urn:hl7-org:v2xml")),
                                                        New XElement(XName.Get("FC.2", "urn:hl7-org:v2xml"),
                                                                     New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), "")
                                                        )
                                           ),
                                           New XElement(XName.Get("PV1.25", "urn:hl7-org:v2xml")),
                                           New XElement(XName.Get("PV1.27", "urn:hl7-org:v2xml"))
                              ), ' end segmento PV1
                              New XElement(XName.Get("TXA", "urn:hl7-org:v2xml"),
                               New XElement(XName.Get("TXA.1", "urn:hl7-org:v2xml"), """"""),
                               New XElement(XName.Get("TXA.2", "urn:hl7-org:v2xml"), "LAB"),
                               New XElement(XName.Get("TXA.3", "urn:hl7-org:v2xml"), "multipart"),
                               New XElement(XName.Get("TXA.12", "urn:hl7-org:v2xml"),
                                            New XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"), (m_codStruttura & m_cfAssistito & m_labId & m_documentoID))),
                               New XElement(XName.Get("TXA.14", "urn:hl7-org:v2xml"),
                                            New XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"), m_nre)
                               ),
                               New XElement(XName.Get("TXA.15", "urn:hl7-org:v2xml"),
                                            New XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"), m_nreRic)),
                               New XElement(XName.Get("TXA.17", "urn:hl7-org:v2xml"), "LA"),
                               New XElement(XName.Get("TXA.21", "urn:hl7-org:v2xml"), "DOC_CHANGE_REASON"),
                               New XElement(XName.Get("TXA.22", "urn:hl7-org:v2xml"),
                                            New XElement(XName.Get("PPN.15", "urn:hl7-org:v2xml"),
                                                         New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml")))
                               )
                              ),
                              New XElement(XName.Get("OBX", "urn:hl7-org:v2xml"),
                               New XElement(XName.Get("OBX.2", "urn:hl7-org:v2xml"), "ED"),
                               New XElement(XName.Get("OBX.3", "urn:hl7-org:v2xml"),
                                            New XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"), (m_codStruttura & m_cfAssistito & m_labId & m_documentoID))
                               ),
                               New XElement(XName.Get("OBX.4", "urn:hl7-org:v2xml"), """"""),
                               New XElement(XName.Get("OBX.5", "urn:hl7-org:v2xml"),
                                            New XElement(XName.Get("ED.2", "urn:hl7-org:v2xml"), "multipart"),
                                            New XElement(XName.Get("ED.3", "urn:hl7-org:v2xml"), "x-hl7-cda-level-one"),
                                            New XElement(XName.Get("ED.4", "urn:hl7-org:v2xml"), "A"),
                                            New XElement(XName.Get("ED.5", "urn:hl7-org:v2xml"),
                                                         mimePart)
                               ),
                               New XElement(XName.Get("OBX.11", "urn:hl7-org:v2xml"), "F"),
                               New XElement(XName.Get("OBX.14", "urn:hl7-org:v2xml"),
                                             New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"), m_tampDataEsecuzione)),
                               New XElement(XName.Get("OBX.15", "urn:hl7-org:v2xml"),
                                            New XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"), "10001"),
                                            New XElement(XName.Get("CE.2", "urn:hl7-org:v2xml"), "Laboratorio Analisi chimico cliniche")
                               ),
                               New XElement(XName.Get("OBX.16", "urn:hl7-org:v2xml"),
                                            New XElement(XName.Get("XCN.1", "urn:hl7-org:v2xml"), m_labCf),
                                            New XElement(XName.Get("XCN.2", "urn:hl7-org:v2xml"),
                                                         New XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"), m_labCognome)),
                                            New XElement(XName.Get("XCN.3", "urn:hl7-org:v2xml"), m_labNome),
                                            New XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"),
                                                         New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"), "MinFin"),
                                                         New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"), "Ministero Finanze")),
                                            New XElement(XName.Get("XCN.13", "urn:hl7-org:v2xml"), "CF")
                               )
                              ) 'end segmento OBX
                          ) ' end MDM_T02
            )
        End With
        ' The document is returned as a tree, not as text. XDocument.ToString leaves out the
        ' declaration. Save, or writing through an XmlWriter, includes it.
        Return docXml
    End Function

#End Region

#End Region

End Class
