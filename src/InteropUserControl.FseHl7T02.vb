' Builds an HL7 version 2.3.1 MDM^T02 message in its XML encoding and returns it as an XDocument,
' with the document passed in as mimePart carried inside the OBX segment. Each call makes one tree
' in a single statement, with the segments in the order MSH, EVN, PID, PV1, TXA, OBX. Dates,
' patient, physician, laboratory and identifiers all come from m_ fields of the class, read at
' call time, so those fields must be filled before the call. As the Italian header says, the
' message stands on its own and needs no FSE_hl7I12 message beside it.
Partial Public Class InteropUserControl
    Inherits UserControl

    ' *------------------------------------------------------------------------------------------------*
    ' *  Il messaggio è autoconsistente in quanto contiene il documento , non necessita di FSE_hl7I12
    ' *------------------------------------------------------------------------------------------------*
    Private Function FSE_hl7T02(ByVal mimePart As String) As XDocument

        ' Becomes component ED.4 of the OBX encapsulated-data field, next to the data in ED.5. The
        ' method writes mimePart in as given and never encodes or converts it, so the caller must
        ' pass text already in the form this value declares. The only escaping applied is the XML
        ' escaping of serialization, for example "<" written as "&lt;", which a reader undoes when
        ' parsing.
        Const EDFormat As String = "A"
        ' Written into ED.3 of the OBX encapsulated data, after the "multipart" value in ED.2.
        ' Together with ED.4 and ED.5, these four components each sit in their own OBX.5 element
        ' and appear in that fixed order in the output.
        Const formName As String = "x-hl7-cda-level-one"

        ' Every element name is built as ns + "name", so the whole tree lives in this one
        ' namespace. A name built without ns would fall into the empty namespace, and on
        ' serialization LINQ to XML would add xmlns="" to that element, putting it outside the
        ' message namespace. The explicit xmlns attribute on the root makes this the default
        ' namespace, so elements are written without a prefix.
        Dim ns As XNamespace = "urn:hl7-org:v2xml"
        ' Used only for the schemaLocation attribute on the root. The XNamespace.Xmlns + "xsi"
        ' attribute declares the prefix explicitly; without it LINQ to XML would invent a prefix
        ' such as p1 when saving.
        Dim xsi As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"

        ' The declaration passes no standalone value, so no standalone attribute is written.
        ' XDocument.ToString leaves the declaration out, while Save writes it. When saving through
        ' a TextWriter, the writer's own encoding decides the encoding label that is written.
        Dim FSE As New XDocument(New XDeclaration("1.0", "UTF-8", Nothing))

        ' An XDocument takes only one root element, so a second element added here would throw
        ' InvalidOperationException. Children are written in argument order, and that order gives
        ' the segment and field sequence of the message. A field whose value is Nothing adds no
        ' content, so its element comes out empty, for example <CX.1 />, while a field given "" is
        ' written as an open and close pair. The TXA.1 and OBX.4 literals in the VB source each
        ' hold two quote characters, which HL7 reads as an explicit null. The same m_uniqueID goes
        ' into both TXA.12 and OBX.3, which ties the document header to the observation that holds
        ' it. Likewise m_codStruttura appears in PID.3 and in PV1.9.
        FSE.Document.Add(
            New XElement(ns + "MDM_T02",
                    New XAttribute("xmlns", ns),
                    New XAttribute(XNamespace.Xmlns + "xsi", xsi),
                    New XAttribute(xsi + "schemaLocation", "urn:hl7-org:v2xml"),
                    New XElement(ns + "MSH",
                        New XElement(ns + "MSH.1",
                            "|"
                        ),
                        New XElement(ns + "MSH.2",
                            "^~\"
                        ),
                        New XElement(ns + "MSH.3",
                            New XElement(ns + "HD.2",
                                "SATR 1.1A"
                            )
                        ),
                        New XElement(ns + "MSH.9",
                            New XElement(ns + "MSG.1",
                                "MDM"
                            ),
                            New XElement(ns + "MSG.2",
                                "T02"
                            ),
                            New XElement(ns + "MSG.3",
                                "MDM_T02"
                            )
                        ),
                        New XElement(ns + "MSH.10",
                            "SATR 1.1A"
                        ),
                        New XElement(ns + "MSH.11",
                            New XElement(ns + "PT.1",
                                "P"
                            ),
                            New XElement(ns + "PT.2",
                                "not present"
                            )
                        ),
                        New XElement(ns + "MSH.12",
                            New XElement(ns + "VID.1",
                                "2.3.1"
                            )
                        )
                     ),
                    New XElement(ns + "EVN",
                        New XElement(ns + "EVN.2",
                            New XElement(ns + "TS.1", m_dataSpedizione)
                        )
                    ),
                    New XElement(ns + "PID",
                        New XElement(ns + "PID.3",
                            New XElement(ns + "CX.1", m_cfAssistito),
                            New XElement(ns + "CX.2"),
                            New XElement(ns + "CX.3"),
                            New XElement(ns + "CX.4",
                                New XElement(ns + "HD.1", "MinFin"),
                                New XElement(ns + "HD.2", "Ministero Finanze"),
                                New XElement(ns + "HD.3")
                            ),
                            New XElement(ns + "CX.5",
                                "CF"),
                            New XElement(ns + "CX.6",
                                New XElement(ns + "HD.1"),
                                New XElement(ns + "HD.2"),
                                New XElement(ns + "HD.3")
                             )
                        ),
                        New XElement(ns + "PID.3",
                            New XElement(ns + "CX.1", "0000000"),
                            New XElement(ns + "CX.2"),
                            New XElement(ns + "CX.3"),
                            New XElement(ns + "CX.4",
                                New XElement(ns + "HD.1", m_codStruttura),
                                New XElement(ns + "HD.2"),
                                New XElement(ns + "HD.3", "AUSLassist")
                            ),
                            New XElement(ns + "CX.5",
                                "CS"),
                            New XElement(ns + "CX.6",
                                New XElement(ns + "HD.1"),
                                New XElement(ns + "HD.2"),
                                New XElement(ns + "HD.3")
                             )
                         ),
                        New XElement(ns + "PID.5",
                            New XElement(ns + "XPN.1",
                                New XElement(ns + "FN.1", m_AssCognome),
                                New XElement(ns + "FN.2")
                            ),
                            New XElement(ns + "XPN.2",
                                m_AssNome
                            ),
                            New XElement(ns + "XPN.3"),
                            New XElement(ns + "XPN.4"),
                            New XElement(ns + "XPN.5"),
                            New XElement(ns + "XPN.6"),
                            New XElement(ns + "XPN.7"),
                            New XElement(ns + "XPN.8")
                        ),
                        New XElement(ns + "PID.7",
                            New XElement(ns + "TS.1", m_AssDataNascita)
                        ),
                        New XElement(ns + "PID.8",
                            m_AssGenere
                        ),
                        New XElement(ns + "PID.11",
                            New XElement(ns + "XAD.1", "n.d."),
                            New XElement(ns + "XAD.3", "n.d."),
                            New XElement(ns + "XAD.4"),
                            New XElement(ns + "XAD.5"),
                            New XElement(ns + "XAD.6"),
                            New XElement(ns + "XAD.7", "L"),
                            New XElement(ns + "XAD.9", "")
                        ),
                        New XElement(ns + "PID.11",
                            New XElement(ns + "XAD.1"),
                            New XElement(ns + "XAD.3", m_AssCittaNascita),
                            New XElement(ns + "XAD.4"),
                            New XElement(ns + "XAD.5"),
                            New XElement(ns + "XAD.6"),
                            New XElement(ns + "XAD.7", "BR"),
                            New XElement(ns + "XAD.9", "037032")
                        ),
                        New XElement(ns + "PID.13",
                            New XElement(ns + "XTN.4"),
                            New XElement(ns + "XTN.5"),
                            New XElement(ns + "XTN.7", "2")
                        ),
                        New XElement(ns + "PID.14",
                            New XElement(ns + "XTN.1")
                        ),
                        New XElement(ns + "PID.26",
                            New XElement(ns + "CE.1", "100"),
                            New XElement(ns + "CE.2", "ITALIA"),
                            New XElement(ns + "CE.3", "ISTAT")
                        )
                    ),
                    New XElement(ns + "PV1",
                        New XElement(ns + "PV1.2",
                            "A"
                        ),
                        New XElement(ns + "PV1.8",
                            New XElement(ns + "XCN.1",
                                m_medicoCf
                            ),
                            New XElement(ns + "XCN.2",
                                New XElement(ns + "FN.1",
                                    m_MedicoCognome
                                )
                            ),
                            New XElement(ns + "XCN.3", m_MedicoNome
                            ),
                            New XElement(ns + "XCN.9",
                                New XElement(ns + "HD.1", "MinFin"),
                                New XElement(ns + "HD.2", "Ministero Finanze"),
                                New XElement(ns + "HD.3")
                            ),
                            New XElement(ns + "XCN.13",
                                "CF"
                            ),
                            New XElement(ns + "XCN.14",
                                New XElement(ns + "HD.1", "12"),
                                New XElement(ns + "HD.2"),
                                New XElement(ns + "HD.3", "Codice Distretto")
                            )
                        ),
                        New XElement(ns + "PV1.9",
                            New XElement(ns + "XCN.9",
                                New XElement(ns + "HD.1", m_codStruttura),
                                New XElement(ns + "HD.2"),
                                New XElement(ns + "HD.3", "AZIENDAEROGANTE")
                            )
                        ),
                        New XElement(ns + "PV1.20",
                            New XElement(ns + "FC.1"),
                            New XElement(ns + "FC.2",
                                New XElement(ns + "TS.1", "")
                            )
                        ),
                        New XElement(ns + "PV1.25"),
                        New XElement(ns + "PV1.27")
                    ),
                    New XElement(ns + "TXA",
                        New XElement(ns + "TXA.1",
                            """"""
                        ),
                        New XElement(ns + "TXA.2",
                            "LAB"
                        ),
                        New XElement(ns + "TXA.3",
                            "multipart"
                        ),
                        New XElement(ns + "TXA.12",
                            New XElement(ns + "EI.1",
                                m_uniqueID
                            )
                        ),
                        New XElement(ns + "TXA.14",
                            New XElement(ns + "EI.1",
                                m_nre
                            )
                        ),
                        New XElement(ns + "TXA.15",
                            New XElement(ns + "EI.1",
                                m_nreRic
                            )
                        ),
                        New XElement(ns + "TXA.17",
                            "LA"
                        ),
                        New XElement(ns + "TXA.21",
                            "DOC_CHANGE_REASON"
                        ),
                        New XElement(ns + "TXA.22",
                            New XElement(ns + "PPN.15",
                                New XElement(ns + "TS.1")
                            )
                        )
                     ),
                    New XElement(ns + "OBX",
                        New XElement(ns + "OBX.2",
                                "ED"
                        ),
                        New XElement(ns + "OBX.3",
                            New XElement(ns + "CE.1",
                                m_uniqueID
                        )),
                        New XElement(ns + "OBX.4",
                            """"""
                        ),
                        New XElement(ns + "OBX.5",
                            New XElement(ns + "ED.2",
                                "multipart"
                            )
                        ),
                        New XElement(ns + "OBX.5",
                            New XElement(ns + "ED.3",
                                    formName
                            )
                        ),
                        New XElement(ns + "OBX.5",
                            New XElement(ns + "ED.4",
                                    EDFormat
                            )
                        ),
                        New XElement(ns + "OBX.5",
                            New XElement(ns + "ED.5",
                                    mimePart
                            )
                        ),
                        New XElement(ns + "OBX.11",
                            "F"
                        ),
                        New XElement(ns + "OBX.14",
                            New XElement(ns + "TS.1",
                                m_tampDataEsecuzione
                            )
                        ),
                        New XElement(ns + "OBX.15",
                            New XElement(ns + "CE.1",
                                "10001"
                            ),
                            New XElement(ns + "CE.2",
                                "Laboratorio Analisi chimico cliniche"
                            )
                        ),
                        New XElement(ns + "OBX.16",
                            New XElement(ns + "XCN.1",
                                m_labCf
                            ),
                            New XElement(ns + "XCN.2",
                                New XElement(ns + "FN.1",
                                        m_labCognome
                                )
                            ),
                            New XElement(ns + "XCN.3",
                                m_labNome
                            ),
                            New XElement(ns + "XCN.9",
                                New XElement(ns + "HD.1", "MinFin"),
                                New XElement(ns + "HD.2", "Ministero Finanze")
                            ),
                            New XElement(ns + "XCN.13",
                                "CF"
                            )
                        )
                     )
                )
            )

        ' The document is returned unsaved; serializing it is left to the caller. Each call builds
        ' new nodes, so two calls never share elements, and changing one returned message does not
        ' touch another.
        Return FSE

    End Function

End Class
