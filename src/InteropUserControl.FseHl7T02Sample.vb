' Builds a fixed HL7 v2 MDM_T02 message as XML in the urn:hl7-org:v2xml namespace and returns it
' as an XDocument. The only value the caller supplies is the MIME text placed in the OBX segment.
' The function creates the root element, then fills six segments in order (MSH, EVN, PID, PV1,
' TXA, OBX), each inside its own With block that appends field elements, which in turn hold
' component and subcomponent elements. Each segment is attached to the root when its block ends,
' and the root is attached to the document last. Because Add keeps insertion order, the serialized
' order matches the order of the Add calls. No class fields are read or written.
Imports System
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Xml.Linq
Imports System.IO
Imports System.Xml.Serialization

Partial Public Class InteropUserControl
    Inherits UserControl

    ''' <summary>
    ''' Genera un file L0 minimale campionando ldificio che ci aspettiamo di leggere dalla URL di consegna
    ''' </summary>
    Private Function FSE_hl7T02Sample(mimePart As String) As XDocument

        ' The declaration is written by XDocument.Save or an XmlWriter but not by ToString, so a
        ' caller that needs the UTF-8 header must save the document rather than stringify it.
        ' Passing Nothing leaves out the standalone part.
        Dim xDoc As New XDocument(New XDeclaration("1.0", "UTF-8", Nothing))
        ' Inside this outer With, a bare .Add targets the document. Each inner With rebinds the
        ' leading dot to the current segment, so the .Add at the very end of this block is the
        ' only call that adds to xDoc.
        With xDoc

            ' Every element name in the function repeats this namespace string. An element created
            ' without it would be in no namespace and would serialize with xmlns="" undeclaring
            ' the default, so new fields must use the same XName.Get form.
            Dim el_MDM_T02 As XElement = New XElement(XName.Get("MDM_T02", "urn:hl7-org:v2xml"))
            ' Declares the HL7 namespace as the default namespace on the root, so the root and all
            ' its descendants are written without a prefix.
            el_MDM_T02.Add(New XAttribute(XName.Get("xmlns", ""), "urn:hl7-org:v2xml"))
            ' Declaring the XMLSchema-instance namespace under the xmlns namespace binds it to the
            ' xsi prefix. Without this, LINQ to XML would generate a prefix such as p1 for the
            ' schemaLocation attribute that follows.
            el_MDM_T02.Add(New XAttribute(XName.Get("xsi", "http://www.w3.org/2000/xmlns/"), "http://www.w3.org/2001/XMLSchema-instance"))
            el_MDM_T02.Add(New XAttribute(XName.Get("schemaLocation", "http://www.w3.org/2001/XMLSchema-instance"), "urn:hl7-org:v2xml"))


            ' In the XML form of HL7 v2 used here, each field is an element named
            ' segment.position, and its components are elements named datatype.position nested
            ' inside it. Subcomponents nest one level deeper.
            Dim el_MSH As XElement = New XElement(XName.Get("MSH", "urn:hl7-org:v2xml"))
            With el_MSH
                ' element is reassigned for every field. This reuse works because each Add
                ' attaches the current instance before a new one is created. Adding the same
                ' already-parented instance to a second parent would attach a copy instead of
                ' moving it.
                Dim element As XElement

                element = New XElement(XName.Get("MSH.1", "urn:hl7-org:v2xml"))
                ' MSH.1 and MSH.2 store the separator and encoding characters as ordinary element
                ' text.
                element.Add("|")
                .Add(element)

                element = New XElement(XName.Get("MSH.2", "urn:hl7-org:v2xml"))
                ' In Visual Basic a backslash is not an escape character inside a string, so this
                ' literal is exactly three characters: caret, tilde, backslash.
                element.Add("^~\")
                .Add(element)

                element = New XElement(XName.Get("MSH.3", "urn:hl7-org:v2xml"))

                ' MSH.3 gets only its second HD component. HD.1 and HD.3 are not emitted at all,
                ' rather than being written as empty elements as happens in later segments.
                Dim subElement_1 As XElement = New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                ' The same literal is written again to MSH.10 further down.
                subElement_1.Add("SATR 1.1A")
                element.Add(subElement_1)

                .Add(element)

                ' MSH.9 carries the message type as three components: event class, trigger event,
                ' and a structure name that equals the root element name built above.
                element = New XElement(XName.Get("MSH.9", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("MSG.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("MDM")
                element.Add(subElement_1)

                Dim subElement_2 As XElement = New XElement(XName.Get("MSG.2", "urn:hl7-org:v2xml"))
                subElement_2.Add("T02")
                element.Add(subElement_2)

                Dim subElement_3 As XElement = New XElement(XName.Get("MSG.3", "urn:hl7-org:v2xml"))
                subElement_3.Add("MDM_T02")
                element.Add(subElement_3)

                .Add(element)

                ' MSH.10 is a fixed literal, so every document this function builds carries the
                ' same value in it.
                element = New XElement(XName.Get("MSH.10", "urn:hl7-org:v2xml"))
                element.Add("SATR 1.1A")
                .Add(element)

                element = New XElement(XName.Get("MSH.11", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("PT.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("P")
                element.Add(subElement_1)

                subElement_2 = New XElement(XName.Get("PT.2", "urn:hl7-org:v2xml"))
                subElement_2.Add("not present")
                element.Add(subElement_2)

                .Add(element)

                ' MSH.12 states the HL7 version through the VID.1 component only.
                element = New XElement(XName.Get("MSH.12", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("VID.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("2.3.1")
                element.Add(subElement_1)

                .Add(element)
            End With
            ' The header is attached only after its block is complete. Since insertion order is
            ' kept, MSH comes before EVN in the output.
            el_MDM_T02.Add(el_MSH)

            Dim el_EVN As XElement = New XElement(XName.Get("EVN", "urn:hl7-org:v2xml"))
            With el_EVN
                Dim element As XElement

                ' EVN.2 uses the 14-digit yyyyMMddHHmmss timestamp form. PID.7 and PV1.20 below
                ' use the 8-digit date-only form.
                element = New XElement(XName.Get("EVN.2", "urn:hl7-org:v2xml"))

                Dim subElement_1 As New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("20070801000000")
                element.Add(subElement_1)

                .Add(element)
            End With
            el_MDM_T02.Add(el_EVN)

            ' PID.3 is written three times in a row. In this XML encoding, a repeating field is a
            ' run of sibling elements with the same name, one per repetition, and here each is a
            ' full CX with six components.
            Dim el_PID As XElement = New XElement(XName.Get("PID", "urn:hl7-org:v2xml"))
            With el_PID
                Dim element As XElement

                element = New XElement(XName.Get("PID.3", "urn:hl7-org:v2xml"))
                Dim subElement_1 As New XElement(XName.Get("CX.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("FC_NO0001_CO0001")
                element.Add(subElement_1)

                ' CX.2 and CX.3 are added with no content. A parameterless XElement serializes as
                ' an empty self-closing tag, so the component is present in the output but blank.
                Dim subElement_2 As New XElement(XName.Get("CX.2", "urn:hl7-org:v2xml"))
                element.Add(subElement_2)

                Dim subElement_3 As New XElement(XName.Get("CX.3", "urn:hl7-org:v2xml"))
                element.Add(subElement_3)

                ' CX.4 is a nested HD whose three subcomponents are separate elements. In this
                ' first repetition HD.1 and HD.2 carry text and HD.3 stays empty.
                Dim subElement_4 As New XElement(XName.Get("CX.4", "urn:hl7-org:v2xml"))

                Dim subSubElement_1 As New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("MinFin")
                subElement_4.Add(subSubElement_1)

                Dim subSubElement_2 As New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subSubElement_2.Add("Ministero Finanze")
                subElement_4.Add(subSubElement_2)

                Dim subSubElement_3 As New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subElement_4.Add(subSubElement_3)

                element.Add(subElement_4)

                ' CX.5 holds the identifier type code for this repetition. The three PID.3
                ' repetitions use CF, CS and AUSLAPPART respectively.
                Dim subElement_5 As New XElement(XName.Get("CX.5", "urn:hl7-org:v2xml"))
                subElement_5.Add("CF")
                element.Add(subElement_5)

                ' In every PID.3 repetition, CX.6 is emitted with three empty HD subcomponents, so
                ' all three repetitions end with the same element shape.
                Dim subElement_6 As New XElement(XName.Get("CX.6", "urn:hl7-org:v2xml"))

                ' subSubElement_1 to _3 are reused here and in each later repetition. Each is
                ' given a new XElement before being added, so the CX.4 children already attached
                ' are not disturbed.
                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subElement_6.Add(subSubElement_1)

                subSubElement_2 = New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subElement_6.Add(subSubElement_2)

                subSubElement_3 = New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subElement_6.Add(subSubElement_3)

                element.Add(subElement_6)

                .Add(element)

                ' The second repetition reuses the component variables declared for the first,
                ' each set to a fresh element. It differs from the first only in CX.1, in which
                ' CX.4 subcomponents are filled, and in CX.5.
                element = New XElement(XName.Get("PID.3", "urn:hl7-org:v2xml"))
                subElement_1 = New XElement(XName.Get("CX.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("SN_NO0001_CO0001")
                element.Add(subElement_1)

                subElement_2 = New XElement(XName.Get("CX.2", "urn:hl7-org:v2xml"))
                element.Add(subElement_2)

                subElement_3 = New XElement(XName.Get("CX.3", "urn:hl7-org:v2xml"))
                element.Add(subElement_3)

                subElement_4 = New XElement(XName.Get("CX.4", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("080999")
                subElement_4.Add(subSubElement_1)

                subSubElement_2 = New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subElement_4.Add(subSubElement_2)

                subSubElement_3 = New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subSubElement_3.Add("AUSLassist")
                subElement_4.Add(subSubElement_3)

                element.Add(subElement_4)

                subElement_5 = New XElement(XName.Get("CX.5", "urn:hl7-org:v2xml"))
                subElement_5.Add("CS")
                element.Add(subElement_5)

                subElement_6 = New XElement(XName.Get("CX.6", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subElement_6.Add(subSubElement_1)

                subSubElement_2 = New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subElement_6.Add(subSubElement_2)

                subSubElement_3 = New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subElement_6.Add(subSubElement_3)

                element.Add(subElement_6)

                .Add(element)

                ' The third repetition follows the same layout. Its CX.4 HD.1 repeats the second
                ' repetition's value, while HD.3, CX.1 and CX.5 differ.
                element = New XElement(XName.Get("PID.3", "urn:hl7-org:v2xml"))
                subElement_1 = New XElement(XName.Get("CX.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("0000000")
                element.Add(subElement_1)

                subElement_2 = New XElement(XName.Get("CX.2", "urn:hl7-org:v2xml"))
                element.Add(subElement_2)

                subElement_3 = New XElement(XName.Get("CX.3", "urn:hl7-org:v2xml"))
                element.Add(subElement_3)

                subElement_4 = New XElement(XName.Get("CX.4", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("080999")
                subElement_4.Add(subSubElement_1)

                subSubElement_2 = New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subElement_4.Add(subSubElement_2)

                subSubElement_3 = New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subSubElement_3.Add("AUSLappart")
                subElement_4.Add(subSubElement_3)

                element.Add(subElement_4)

                subElement_5 = New XElement(XName.Get("CX.5", "urn:hl7-org:v2xml"))
                subElement_5.Add("AUSLAPPART")
                element.Add(subElement_5)

                subElement_6 = New XElement(XName.Get("CX.6", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subElement_6.Add(subSubElement_1)

                subSubElement_2 = New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subElement_6.Add(subSubElement_2)

                subSubElement_3 = New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subElement_6.Add(subSubElement_3)

                element.Add(subElement_6)

                .Add(element)

                ' PID.5 builds an XPN. XPN.1 is a nested FN with text only in FN.1, XPN.2 carries
                ' the second name value, and XPN.3 to XPN.8 are empty elements.
                element = New XElement(XName.Get("PID.5", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("XPN.1", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("CO0001")
                subElement_1.Add(subSubElement_1)

                subSubElement_2 = New XElement(XName.Get("FN.2", "urn:hl7-org:v2xml"))
                subElement_1.Add(subSubElement_2)

                element.Add(subElement_1)

                subElement_2 = New XElement(XName.Get("XPN.2", "urn:hl7-org:v2xml"))
                subElement_2.Add("NO0001")
                element.Add(subElement_2)

                subElement_3 = New XElement(XName.Get("XPN.3", "urn:hl7-org:v2xml"))
                element.Add(subElement_3)

                subElement_4 = New XElement(XName.Get("XPN.4", "urn:hl7-org:v2xml"))
                element.Add(subElement_4)

                subElement_5 = New XElement(XName.Get("XPN.5", "urn:hl7-org:v2xml"))
                element.Add(subElement_5)

                subElement_6 = New XElement(XName.Get("XPN.6", "urn:hl7-org:v2xml"))
                element.Add(subElement_6)

                ' subElement_7 is declared here for the first time and is reused by both PID.11
                ' repetitions below to hold XAD.9.
                Dim subElement_7 As New XElement(XName.Get("XPN.7", "urn:hl7-org:v2xml"))
                element.Add(subElement_7)

                Dim subElement_8 As New XElement(XName.Get("XPN.8", "urn:hl7-org:v2xml"))
                element.Add(subElement_8)

                .Add(element)

                ' PID.7 wraps its value in a TS.1 component even though the value is the 8-digit
                ' date-only form.
                element = New XElement(XName.Get("PID.7", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("19800101")
                element.Add(subElement_1)

                .Add(element)

                ' PID.8 is a plain field, so its value is added as direct text with no component
                ' element.
                element = New XElement(XName.Get("PID.8", "urn:hl7-org:v2xml"))
                element.Add("M")
                .Add(element)

                ' Two PID.11 repetitions follow. XAD.2 and XAD.8 are never created, so those
                ' components are absent rather than empty. The repetitions differ in XAD.1, which
                ' is filled only in the first, and in the XAD.7 address type (L versus BR).
                element = New XElement(XName.Get("PID.11", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("XAD.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("Via Emilia 9")
                element.Add(subElement_1)

                ' From here on, variable numbers no longer match component numbers: subElement_2
                ' holds XAD.3 and subElement_7 holds XAD.9. When editing, go by the XName, not the
                ' variable name.
                subElement_2 = New XElement(XName.Get("XAD.3", "urn:hl7-org:v2xml"))
                subElement_2.Add("IMOLA")
                element.Add(subElement_2)

                subElement_3 = New XElement(XName.Get("XAD.4", "urn:hl7-org:v2xml"))
                element.Add(subElement_3)

                subElement_4 = New XElement(XName.Get("XAD.5", "urn:hl7-org:v2xml"))
                element.Add(subElement_4)

                subElement_5 = New XElement(XName.Get("XAD.6", "urn:hl7-org:v2xml"))
                element.Add(subElement_5)

                subElement_6 = New XElement(XName.Get("XAD.7", "urn:hl7-org:v2xml"))
                subElement_6.Add("L")
                element.Add(subElement_6)

                subElement_7 = New XElement(XName.Get("XAD.9", "urn:hl7-org:v2xml"))
                subElement_7.Add("037032")
                element.Add(subElement_7)

                .Add(element)

                element = New XElement(XName.Get("PID.11", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("XAD.1", "urn:hl7-org:v2xml"))
                element.Add(subElement_1)

                subElement_2 = New XElement(XName.Get("XAD.3", "urn:hl7-org:v2xml"))
                subElement_2.Add("IMOLA")
                element.Add(subElement_2)

                subElement_3 = New XElement(XName.Get("XAD.4", "urn:hl7-org:v2xml"))
                element.Add(subElement_3)

                subElement_4 = New XElement(XName.Get("XAD.5", "urn:hl7-org:v2xml"))
                element.Add(subElement_4)

                subElement_5 = New XElement(XName.Get("XAD.6", "urn:hl7-org:v2xml"))
                element.Add(subElement_5)

                subElement_6 = New XElement(XName.Get("XAD.7", "urn:hl7-org:v2xml"))
                subElement_6.Add("BR")
                element.Add(subElement_6)

                subElement_7 = New XElement(XName.Get("XAD.9", "urn:hl7-org:v2xml"))
                subElement_7.Add("037032")
                element.Add(subElement_7)

                .Add(element)

                ' PID.13 includes only XTN.4, XTN.5 and XTN.7. Only XTN.7 carries a value; the
                ' other two are empty elements.
                element = New XElement(XName.Get("PID.13", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("XTN.4", "urn:hl7-org:v2xml"))
                element.Add(subElement_1)

                subElement_2 = New XElement(XName.Get("XTN.5", "urn:hl7-org:v2xml"))
                element.Add(subElement_2)

                subElement_3 = New XElement(XName.Get("XTN.7", "urn:hl7-org:v2xml"))
                subElement_3.Add("2")
                element.Add(subElement_3)

                .Add(element)

                ' PID.14 is present only as an empty XTN.1.
                element = New XElement(XName.Get("PID.14", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("XTN.1", "urn:hl7-org:v2xml"))
                element.Add(subElement_1)

                .Add(element)

                ' PID.26 is a CE triple of code, text and coding system name, filled with fixed
                ' values.
                element = New XElement(XName.Get("PID.26", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("100")
                element.Add(subElement_1)

                subElement_2 = New XElement(XName.Get("CE.2", "urn:hl7-org:v2xml"))
                subElement_2.Add("ITALIA")
                element.Add(subElement_2)

                subElement_3 = New XElement(XName.Get("CE.3", "urn:hl7-org:v2xml"))
                subElement_3.Add("ISTAT")
                element.Add(subElement_3)

                .Add(element)

            End With
            ' PID is attached after all its repetitions have been built, so it follows EVN in the
            ' output.
            el_MDM_T02.Add(el_PID)

            ' PV1 holds a PV1.2 class code, two PV1.8 repetitions built as XCN, a PV1.9 that
            ' carries only XCN.9, a PV1.20 with a nested FC, and two empty trailing fields.
            Dim el_PV1 As XElement = New XElement(XName.Get("PV1", "urn:hl7-org:v2xml"))
            With el_PV1
                Dim element As XElement

                element = New XElement(XName.Get("PV1.2", "urn:hl7-org:v2xml"))
                element.Add("A")
                .Add(element)

                element = New XElement(XName.Get("PV1.8", "urn:hl7-org:v2xml"))

                ' The component variables are declared again because each With block has its own
                ' scope. The names used in the PID block are not visible here.
                Dim subElement_1 As New XElement(XName.Get("XCN.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("FC_NM0002_CM0002")
                element.Add(subElement_1)

                Dim subElement_2 As New XElement(XName.Get("XCN.2", "urn:hl7-org:v2xml"))

                Dim subSubElement_1 As New XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("NM0002")
                subElement_2.Add(subSubElement_1)

                element.Add(subElement_2)

                Dim subElement_3 As New XElement(XName.Get("XCN.3", "urn:hl7-org:v2xml"))
                subElement_3.Add("CM0002")
                element.Add(subElement_3)

                ' Here the variable numbers do follow the XCN component numbers (9, 13, 14). XCN.4
                ' to XCN.8 and XCN.10 to XCN.12 are not emitted.
                Dim subElement_9 As New XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"))

                ' subSubElement_1 is assigned without Dim because the FN.1 line above already
                ' declared it in this block. subSubElement_2 and _3 are declared below on first
                ' use.
                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("MinFin")
                subElement_9.Add(subSubElement_1)

                Dim subSubElement_2 As New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subSubElement_2.Add("Ministero Finanze")
                subElement_9.Add(subSubElement_2)

                Dim subSubElement_3 As New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subElement_9.Add(subSubElement_3)

                element.Add(subElement_9)

                Dim subElement_13 As New XElement(XName.Get("XCN.13", "urn:hl7-org:v2xml"))
                subElement_13.Add("CF")
                element.Add(subElement_13)

                ' XCN.14 is another nested HD. Its HD.1 and HD.3 carry fixed text and HD.2 stays
                ' empty.
                Dim subElement_14 As New XElement(XName.Get("XCN.14", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("12")
                subElement_14.Add(subSubElement_1)

                subSubElement_2 = New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subElement_14.Add(subSubElement_2)

                subSubElement_3 = New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subSubElement_3.Add("Codice Distretto")
                subElement_14.Add(subSubElement_3)

                element.Add(subElement_14)

                .Add(element)

                ' The second PV1.8 repetition has the same shape as the first. The differences are
                ' the XCN.1 value, empty XCN.9 and XCN.14 subcomponents, and CODMAT in XCN.13.
                element = New XElement(XName.Get("PV1.8", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("XCN.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("19512")
                element.Add(subElement_1)

                subElement_2 = New XElement(XName.Get("XCN.2", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("NM0002")
                subElement_2.Add(subSubElement_1)

                element.Add(subElement_2)

                subElement_3 = New XElement(XName.Get("XCN.3", "urn:hl7-org:v2xml"))
                subElement_3.Add("CM0002")
                element.Add(subElement_3)

                subElement_9 = New XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subElement_9.Add(subSubElement_1)

                subSubElement_2 = New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subElement_9.Add(subSubElement_2)

                subSubElement_3 = New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subElement_9.Add(subSubElement_3)

                element.Add(subElement_9)

                subElement_13 = New XElement(XName.Get("XCN.13", "urn:hl7-org:v2xml"))
                subElement_13.Add("CODMAT")
                element.Add(subElement_13)

                subElement_14 = New XElement(XName.Get("XCN.14", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subElement_14.Add(subSubElement_1)

                subSubElement_2 = New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subElement_14.Add(subSubElement_2)

                subSubElement_3 = New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subElement_14.Add(subSubElement_3)

                element.Add(subElement_14)

                .Add(element)

                ' PV1.9 is built from an XCN.9 alone, so no XCN.1 to XCN.8 elements are written
                ' for it. Only HD.1 and HD.3 inside it carry text.
                element = New XElement(XName.Get("PV1.9", "urn:hl7-org:v2xml"))

                subElement_9 = New XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("080999")
                subElement_9.Add(subSubElement_1)

                subSubElement_2 = New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subElement_9.Add(subSubElement_2)

                subSubElement_3 = New XElement(XName.Get("HD.3", "urn:hl7-org:v2xml"))
                subSubElement_3.Add("AZIENDAEROGANTE")
                subElement_9.Add(subSubElement_3)

                element.Add(subElement_9)

                .Add(element)

                ' PV1.20 is an FC with an empty FC.1. Its FC.2 holds a nested TS in the date-only
                ' form.
                element = New XElement(XName.Get("PV1.20", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("FC.1", "urn:hl7-org:v2xml"))
                element.Add(subElement_1)

                subElement_2 = New XElement(XName.Get("FC.2", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("20000101")
                subElement_2.Add(subSubElement_1)

                element.Add(subElement_2)

                .Add(element)

                ' PV1.25 and PV1.27 are added with no children or text, so they appear in the
                ' output as empty elements.
                element = New XElement(XName.Get("PV1.25", "urn:hl7-org:v2xml"))
                .Add(element)

                element = New XElement(XName.Get("PV1.27", "urn:hl7-org:v2xml"))
                .Add(element)

            End With
            el_MDM_T02.Add(el_PV1)

            ' TXA describes the document itself. It has simple text fields, three EI identifiers
            ' each carrying only EI.1, and a PPN that reduces to an empty timestamp.
            Dim el_TXA As XElement = New XElement(XName.Get("TXA", "urn:hl7-org:v2xml"))
            With el_TXA
                Dim element As XElement

                element = New XElement(XName.Get("TXA.1", "urn:hl7-org:v2xml"))
                ' The Visual Basic literal of six quote characters is a string of two double
                ' quotes. In HL7 v2, that value marks a field as explicitly null rather than
                ' merely absent.
                element.Add("""""")
                .Add(element)

                element = New XElement(XName.Get("TXA.2", "urn:hl7-org:v2xml"))
                element.Add("LAB")
                .Add(element)

                element = New XElement(XName.Get("TXA.3", "urn:hl7-org:v2xml"))
                ' This content type matches the ED.2 component written into OBX.5 further down.
                element.Add("multipart")
                .Add(element)

                ' TXA.12, TXA.14 and TXA.15 are each an EI with only EI.1 filled. The three
                ' identifier strings are fixed literals.
                element = New XElement(XName.Get("TXA.12", "urn:hl7-org:v2xml"))

                Dim subElement_1 As New XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("9990000000000000000000011A")
                element.Add(subElement_1)

                .Add(element)

                element = New XElement(XName.Get("TXA.14", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("999000000000011A")
                element.Add(subElement_1)

                .Add(element)

                element = New XElement(XName.Get("TXA.15", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("EI.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("999CUP0000000000011A")
                element.Add(subElement_1)

                .Add(element)

                element = New XElement(XName.Get("TXA.17", "urn:hl7-org:v2xml"))
                element.Add("LA")
                .Add(element)

                element = New XElement(XName.Get("TXA.21", "urn:hl7-org:v2xml"))
                element.Add("DOC_CHANGE_REASON")
                .Add(element)

                ' TXA.22 contains only PPN.15, which holds an empty TS.1. PPN.1 to PPN.14 are not
                ' written.
                element = New XElement(XName.Get("TXA.22", "urn:hl7-org:v2xml"))

                Dim subElement_15 As New XElement(XName.Get("PPN.15", "urn:hl7-org:v2xml"))

                Dim subSubElement_1 As New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"))
                subElement_15.Add(subSubElement_1)

                element.Add(subElement_15)

                .Add(element)
            End With
            el_MDM_T02.Add(el_TXA)

            ' OBX carries the payload. OBX.2 sets the value type to ED, and the encapsulated data
            ' is spread over four OBX.5 elements, one per ED component.
            Dim el_OBX As XElement = New XElement(XName.Get("OBX", "urn:hl7-org:v2xml"))
            With el_OBX
                Dim element As XElement

                element = New XElement(XName.Get("OBX.2", "urn:hl7-org:v2xml"))
                element.Add("ED")
                .Add(element)

                element = New XElement(XName.Get("OBX.3", "urn:hl7-org:v2xml"))

                Dim subElement_1 As New XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("1-07011033-200207010838")
                element.Add(subElement_1)

                .Add(element)

                element = New XElement(XName.Get("OBX.4", "urn:hl7-org:v2xml"))
                ' The same two-quote null value as TXA.1.
                element.Add("""""")
                .Add(element)

                ' Each ED component from ED.2 to ED.5 sits in its own OBX.5 element, so a reader
                ' that needs all four must gather every OBX.5 sibling. ED.1 is not emitted.
                element = New XElement(XName.Get("OBX.5", "urn:hl7-org:v2xml"))

                Dim subElement2_1 As New XElement(XName.Get("ED.2", "urn:hl7-org:v2xml"))
                subElement2_1.Add("multipart")
                element.Add(subElement2_1)

                .Add(element)

                element = New XElement(XName.Get("OBX.5", "urn:hl7-org:v2xml"))

                Dim subElement3_1 As New XElement(XName.Get("ED.3", "urn:hl7-org:v2xml"))
                subElement3_1.Add("x-hl7-cda-level-one")
                element.Add(subElement3_1)

                .Add(element)

                element = New XElement(XName.Get("OBX.5", "urn:hl7-org:v2xml"))

                Dim subElement4_1 As New XElement(XName.Get("ED.4", "urn:hl7-org:v2xml"))
                subElement4_1.Add("A")
                element.Add(subElement4_1)

                .Add(element)

                element = New XElement(XName.Get("OBX.5", "urn:hl7-org:v2xml"))

                ' mimePart is the only input the function uses. It is stored as a text node, so
                ' characters such as < and & are escaped when serialized and come back unchanged
                ' when the element's value is read. If mimePart is Nothing, Add ignores it and
                ' ED.5 is written empty.
                Dim subElement5_1 As New XElement(XName.Get("ED.5", "urn:hl7-org:v2xml"))
                subElement5_1.Add(mimePart)
                element.Add(subElement5_1)

                .Add(element)

                ' OBX.11 is a plain field with direct text.
                element = New XElement(XName.Get("OBX.11", "urn:hl7-org:v2xml"))
                element.Add("F")
                .Add(element)

                element = New XElement(XName.Get("OBX.14", "urn:hl7-org:v2xml"))

                ' OBX.14 uses the full 14-digit timestamp form, like EVN.2.
                subElement_1 = New XElement(XName.Get("TS.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("20020701083800")
                element.Add(subElement_1)

                .Add(element)

                ' OBX.15 is a CE with a fixed code in CE.1 and an empty CE.2.
                element = New XElement(XName.Get("OBX.15", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("CE.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("10001")
                element.Add(subElement_1)

                Dim subElement_2 As New XElement(XName.Get("CE.2", "urn:hl7-org:v2xml"))
                element.Add(subElement_2)

                .Add(element)

                ' OBX.16 is an XCN. Its XCN.9 has only HD.1 and HD.2, unlike the
                ' three-subcomponent HD blocks elsewhere in the message.
                element = New XElement(XName.Get("OBX.16", "urn:hl7-org:v2xml"))

                subElement_1 = New XElement(XName.Get("XCN.1", "urn:hl7-org:v2xml"))
                subElement_1.Add("CF_PRIMARIO")
                element.Add(subElement_1)

                subElement_2 = New XElement(XName.Get("XCN.2", "urn:hl7-org:v2xml"))

                Dim subSubElement_1 As New XElement(XName.Get("FN.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("cognome")
                subElement_2.Add(subSubElement_1)

                element.Add(subElement_2)

                Dim subElement_3 As New XElement(XName.Get("XCN.3", "urn:hl7-org:v2xml"))
                subElement_3.Add("nome")
                element.Add(subElement_3)

                Dim subElement_9 As New XElement(XName.Get("XCN.9", "urn:hl7-org:v2xml"))

                subSubElement_1 = New XElement(XName.Get("HD.1", "urn:hl7-org:v2xml"))
                subSubElement_1.Add("MinFin")
                subElement_9.Add(subSubElement_1)

                Dim subSubElement_2 As New XElement(XName.Get("HD.2", "urn:hl7-org:v2xml"))
                subSubElement_2.Add("Ministero Finanze")
                subElement_9.Add(subSubElement_2)

                element.Add(subElement_9)

                Dim subElement_13 As New XElement(XName.Get("XCN.13", "urn:hl7-org:v2xml"))
                subElement_13.Add("CF")
                element.Add(subElement_13)

                .Add(element)

            End With
            ' OBX is the last segment attached, so it closes the message.
            el_MDM_T02.Add(el_OBX)
            ' The root joins the document only here, after every segment is in place. Until this
            ' call, the whole tree is detached from xDoc.
            .Add(el_MDM_T02)
        End With

        ' Each call builds a new, independent tree, so a caller can modify the returned document
        ' without affecting documents from later calls.
        Return xDoc

    End Function



End Class
