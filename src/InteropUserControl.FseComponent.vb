' Builds the clinical body of a laboratory report as one XML tree for a single exam record, using
' LINQ to XML. One function reads the fields of a cdaEsame and the laboratory code m_labCf, which
' is shared across the partial class. It returns a detached XElement rooted at "component" and
' does not write it anywhere. The tree carries the exam twice: once as a human-readable narrative
' table, and once as a coded entry holding the act, the specimen and the observation.
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Imports System.IO.Compression

Partial Public Class InteropUserControl
    Inherits UserControl

    ''' <summary>
    ''' Assembles the tree bottom-up in a single nested constructor expression, so the element order
    ''' in the output is exactly the argument order. Several attributes use If(field Is Nothing,
    ''' Nothing, New XAttribute(...)). Nothing passed as XElement content is ignored, so an absent
    ''' field drops the whole attribute rather than writing it empty. For example, a null
    ''' es.SpecimenCode leaves the specimen translation with only codeSystem and codeSystemName.
    ''' Elements are created with plain names, so they carry no namespace of their own.
    ''' </summary>
    Private Function FSE_cda_Component(ByVal es As cdaEsame) As XElement
        ' Builds the code-system identifier by splicing the laboratory code between a fixed prefix
        ' and a fixed suffix. If RemoveLeftZero(m_labCf) returned "123", the value would be
        ' "2.16.840.1.113883.2.9.2.123.6.11". The same string is reused as codeSystem on the
        ' section code, the test code, the act code and the observation code. Changing it here
        ' therefore changes all four together.
        Dim organizationCode = "2.16.840.1.113883.2.9.2." & RemoveLeftZero(m_labCf) & ".6.11"
        ' The narrative table has three rows: a material row, a header row, and one result row.
        ' The result row shows es.sectionCodeDisplay and es.observationValue, and leaves the
        ' abnormal-flag, unit and reference-range cells empty. Its row ID and cell ID are literal
        ' strings, so they are identical on every call. The coded part repeats es.observationValue
        ' inside the "value" element. There, an attribute in the xmlns namespace declares the xsi
        ' prefix, so the xsi:type attribute serialises as xsi:type="ST". The title element
        ' receives es.sectionCodeName directly, so a null name yields an empty title. The
        ' displayName attribute on the codes is omitted instead. A null
        ' es.observationEffectiveTime leaves effectiveTime with no value attribute.
        Dim xcmp As New XElement("component",
            New XElement("structuredBody", New XAttribute("moodCode", "EVN"), New XAttribute("classCode", "DOCBODY"),
                New XElement("component", New XAttribute("typeCode", "COMP"),
                    New XElement("section", New XAttribute("ID", "SECT-5"), New XAttribute("classCode", "DOCSECT"), New XAttribute("moodCode", "EVN"),
                        New XElement("code", If(es.sectionCodeLoinc Is Nothing, Nothing, New XAttribute("code", es.sectionCodeLoinc)), New XAttribute("codeSystem", organizationCode), New XAttribute("codeSystemVersion", "2.19"), New XAttribute("codeSystemName", "LOINC"), If(es.sectionCodeDisplayLoinc Is Nothing, Nothing, New XAttribute("displayName", es.sectionCodeDisplayLoinc))),
                        New XElement("component",
                            New XElement("section",
                                New XElement("code", New XAttribute("code", "COVID"), New XAttribute("codeSystem", organizationCode), New XAttribute("codeSystemVersion", "4.3"), New XAttribute("codeSystemName", "catalogo di test"), If(es.sectionCodeName Is Nothing, Nothing, New XAttribute("displayName", es.sectionCodeName)),
                                    New XElement("translation", New XAttribute("nullFlavor", "NA"), New XAttribute("codeSystem", "2.16.840.1.113883.6.1"), New XAttribute("codeSystemVersion", "2.19"), New XAttribute("codeSystemName", "LOINC"))
                                ),
                                New XElement("title", es.sectionCodeName),
                                New XElement("text",
                                    New XElement("br"),
                                    New XElement("list",
                                        New XElement("item",
                                            New XElement("table",
                                                New XElement("tbody",
                                                    New XElement("tr",
                                                        New XElement("th", "materiale"),
                                                        New XElement("td", es.sectionCodeDisplay)
                                                    ),
                                                    New XElement("tr",
                                                        New XElement("th", "Esame"),
                                                        New XElement("th", "Esito"),
                                                        New XElement("th", "Abnormal Flag"),
                                                        New XElement("th", "Unità di Misura"),
                                                        New XElement("th", "Range di Riferimento"),
                                                        New XElement("th", "Metodo")
                                                    ),
                                                    New XElement("tr", New XAttribute("ID", "testID---COVID---COVID---1-0"),
                                                        New XElement("th", es.sectionCodeDisplay),
                                                        New XElement("td", New XAttribute("ID", "SIGLA_NO_UOM100"), es.observationValue),
                                                        New XElement("td", ""),
                                                        New XElement("td", ""),
                                                        New XElement("td", ""),
                                                        New XElement("td", es.Method)
                                                    )
                                                )
                                            )
                                        )
                                    )
                                ),
                                New XElement("entry", New XAttribute("typeCode", "DRIV"),
                                    New XElement("act", New XAttribute("moodCode", "EVN"), New XAttribute("classCode", "ACT"),
                                        New XElement("code", New XAttribute("code", "COVID"), New XAttribute("codeSystem", organizationCode), New XAttribute("codeSystemVersion", "4.3"), New XAttribute("codeSystemName", "catalogo di test"), If(es.sectionCodeName Is Nothing, Nothing, New XAttribute("displayName", es.sectionCodeName)),
                                            New XElement("translation", New XAttribute("nullFlavor", "NA"), New XAttribute("codeSystem", "2.16.840.1.113883.6.1"), New XAttribute("codeSystemVersion", "2.19"), New XAttribute("codeSystemName", "LOINC"))
                                        ),
                                        New XElement("statusCode", New XAttribute("code", "completed")),
                                        New XElement("specimen", New XAttribute("typeCode", "SPC"),
                                            New XElement("specimenRole", New XAttribute("classCode", "SPEC"),
                                                New XElement("specimenPlayingEntity",
                                                    New XElement("code", New XAttribute("code", "BDY"), New XAttribute("codeSystem", "2.16.840.1.113883.5.129"), New XAttribute("codeSystemName", "SpecimenType"),
                                                        New XElement("translation", If(es.SpecimenCode Is Nothing, Nothing, New XAttribute("code", es.SpecimenCode)), New XAttribute("codeSystem", "2.16.840.1.113883.2.9.2.123456.6.1"), New XAttribute("codeSystemName", "catalogo di test"), If(es.SpecimenCodeDisplay Is Nothing, Nothing, New XAttribute("displayName", es.SpecimenCodeDisplay)))
                                                    )
                                                )
                                            )
                                        ),
                                        New XElement("entryRelationship", New XAttribute("typeCode", "COMP"),
                                            New XElement("observation", New XAttribute("moodCode", "EVN"), New XAttribute("classCode", "OBS"),
                                                New XElement("code", If(es.observationCode Is Nothing, Nothing, New XAttribute("code", es.observationCode)), New XAttribute("codeSystem", organizationCode), New XAttribute("codeSystemVersion", "4.3"), New XAttribute("codeSystemName", "catalogo di test"), If(es.sectionCodeName Is Nothing, Nothing, New XAttribute("displayName", es.sectionCodeName)),
                                                    New XElement("translation", New XAttribute("nullFlavor", "NA"), New XAttribute("codeSystem", "2.16.840.1.113883.6.1"), New XAttribute("codeSystemVersion", "2.19"), New XAttribute("codeSystemName", "LOINC")),
                                                    New XElement("translation", If(es.sectionCodeReg Is Nothing, Nothing, New XAttribute("code", es.sectionCodeReg)), New XAttribute("codeSystem", "2.16.840.1.113883.2.9.2.80.6.1.11"), New XAttribute("codeSystemVersion", "1.0"), New XAttribute("codeSystemName", "Catalogo Unico SOLE"), If(es.observationCodeDisplay Is Nothing, Nothing, New XAttribute("displayName", es.observationCodeDisplay)))
                                                ),
                                                New XElement("statusCode", New XAttribute("code", "completed")),
                                                New XElement("effectiveTime", If(es.observationEffectiveTime Is Nothing, Nothing, New XAttribute("value", es.observationEffectiveTime))),
                                                New XElement("value", New XAttribute(XName.Get("xsi", "http://www.w3.org/2000/xmlns/"), "http://www.w3.org/2001/XMLSchema-instance"), New XAttribute(XName.Get("type", "http://www.w3.org/2001/XMLSchema-instance"), "ST"), es.observationValue)
                                            )
                                        )
                                    )
                                )
                            )
                        )
                    )
                )
            )
        )
        ' Returns the newly built element, which has no parent, so the caller can attach it to a
        ' document. Each call constructs a fresh tree and keeps no state between calls.
        Return xcmp

    End Function

End Class
