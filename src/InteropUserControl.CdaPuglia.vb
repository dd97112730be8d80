' Builds the parts of a CDA clinical document as LINQ to XML elements, and routes focus, window
' messages and added child controls for this UserControl. Each cda_ function turns plain strings,
' plus a list of Prestazione for the body, into a standalone XElement, and reads or writes none of
' the class fields. A caller builds the document by adding the returned elements under its own
' root. Every value is copied verbatim into an attribute or text node, so the caller formats
' dates, codes and amounts beforehand. Child-control, focus and message events go to
' ActiveXControlHelpers or to the Enter event.
Imports System.Security.Permissions
Imports System.Xml

Partial Public Class InteropUserControl
    Inherits UserControl

    ''' <summary>
    ''' Created with each control instance, so every InteropUserControl owns its own form object
    ''' rather than sharing one.
    ''' </summary>
    Dim frmShow As New frmShowActivity
    ''' <summary>
    ''' Starts as an empty list rather than Nothing, so code in the partial class can call Add or
    ''' enumerate it without a null check.
    ''' </summary>
    Dim m_ElencoRuoli As New List(Of RuoloIstituzionale)

    Dim m_ElencoPrestazioni As New List(Of Prestazione)

    ''' <summary>
    ''' Like the other lists, this starts empty, so Count is 0 until something is added.
    ''' </summary>
    Dim m_ElencoAnomalie As New List(Of Anomalia)
    ''' <summary>
    ''' Starts as an empty XmlDocument with no root element, so any read of DocumentElement returns
    ''' Nothing until content is loaded.
    ''' </summary>
    Dim m_XmlCDA As New XmlDocument
    ''' <summary>
    ''' An upper bound of -1 declares a zero-length array rather than Nothing, so Length is 0 and a
    ''' For Each loop runs zero times without a null check.
    ''' </summary>
    Dim OpzioniRequestI(-1) As SR_COV19_STS_Inserimento.opzioniType
    ''' <summary>
    ''' Zero-length for the same reason as OpzioniRequestI, so it can be enumerated or resized with
    ''' ReDim Preserve from an empty start.
    ''' </summary>
    Dim OpzioniRequestC(-1) As SR_COV19_STS_Cancellazione.opzioniType
    ''' <summary>
    ''' Each control instance gets its own object, so values set on it persist between calls on the
    ''' same instance.
    ''' </summary>
    Dim Identificativo As New A2FAuthService1.identificativo
    Dim PatientID As New BrabeLor.PatientID
    Dim Prescription As New BrabeLor.Prescription

#Region "Metodi privati"

#Region "Creazione CDA"

    ''' <summary>
    ''' Returns recordTarget wrapping a single patientRole. cfAssistito becomes the id extension,
    ''' and pazienteGenere fills both the code and the displayName of administrativeGenderCode. Text
    ''' values such as city or given name may be Nothing and produce an empty element. The attribute
    ''' values cfAssistito, pazienteGenere and pazienteDataNascita must not be Nothing, because an
    ''' XAttribute with a null value throws ArgumentNullException. pazienteDataNascita is written as
    ''' given, so the caller supplies the final date format.
    ''' </summary>
    Private Function cda_recordTargetSTP(ByVal cfAssistito As String, ByVal pazienteNome As String, ByVal pazienteCognome As String, ByVal pazienteIndirizzo As String, ByVal pazienteCitta As String, ByVal pazienteGenere As String, ByVal pazienteDataNascita As String) As XElement

        ' The elements are created in no namespace. If they are added under a parent in a default
        ' namespace, the serializer writes xmlns="" on them.
        Dim xmlresponse As New XElement("recordTarget")

        Dim recordTarget001 = New XElement("patientRole",
                                New XElement("id",
                                        New XAttribute("assigningAuthorityName", "Regione Puglia"),
                                        New XAttribute("extension", cfAssistito),
                                        New XAttribute("root", "2.16.840.1.113883.2.9.2.160.4.1")
                                    ),
                                New XElement("addr",
                                        New XElement("city", pazienteCitta),
                                        New XElement("streetAddressLine", pazienteIndirizzo)
                                    ),
                                New XElement("patient",
                                       New XElement("name",
                                            New XElement("given", pazienteNome),
                                            New XElement("family", pazienteCognome)
                                       ),
                                       New XElement("administrativeGenderCode",
                                         New XAttribute("code", pazienteGenere),
                                         New XAttribute("codeSystem", "2.16.840.1.113883.5.1"),
                                         New XAttribute("displayName", pazienteGenere)
                                        ),
                                        New XElement("birthTime",
                                         New XAttribute("value", pazienteDataNascita)
                                        )
                                    )
                                )

        ' Nests patientRole inside recordTarget, so the result is always exactly one recordTarget
        ' with one patientRole.
        xmlresponse.Add(recordTarget001)

        Return xmlresponse

    End Function

    'COMPONENT - START

    Private Function cda_component(ByVal cfAssistito As String, ByVal labCf As String, ByVal todayTime As String, CodBranca As String, ByVal prestazioni As List(Of Prestazione), TotTicket As String, QuotaFissa As String, Franchigia As String, ByVal dataSpedizione As String) As XElement

        Dim xmlresponse As New XElement("component")
        ' Declares the xsi prefix on component, which brings it into scope for every nested
        ' element when the tree is serialized.
        xmlresponse.Add(New XAttribute(XNamespace.Xmlns + "xsi", "http://www.w3.org/2001/XMLSchema-instance"))

        ' The structuredBody holds two sections. The first lists the delivered services twice
        ' from the same prestazioni list and in the same order: once as a narrative item and
        ' once as a coded procedure entry, so item n and entry n describe the same
        ' Prestazione. An empty list gives a caption with no items and no entries. Each entry
        ' takes its id extension from Nota, its code from Codice and its displayName from
        ' Branca, and any of these being Nothing throws. The XElement constructor enumerates
        ' the queries at once, so changing the list afterwards does not affect this element.
        ' The TICKET section carries TotTicket only as text. It then holds two coded amounts:
        ' qualifier 2.1 carries QuotaFissa, and qualifier 2.2 carries Franchigia, both dated with
        ' dataSpedizione. The amounts are copied as strings, so the caller must supply a point
        ' decimal, for example "36.15" and not "36,15". The XComment nodes are written into
        ' the output next to each amt to mark which amount it is.
        Dim cdacomponent1 = New XElement("structuredBody",
            New XElement("component",
                New XElement("section",
                    New XAttribute("ID", "EROGAZIONE_SPECIALISTICA"),
                    New XElement("code",
                        New XAttribute("code", "EROGAZIONE_PRESCRIZIONE-001"),
                        New XAttribute("codeSystem", "2.16.840.1.113883.2.9.10.2.1.1"),
                        New XAttribute("codeSystemName", "ITCDA_SECTION_TYPE"),
                        New XAttribute("codeSystemVersion", "1")
                    ),
                    New XElement("text",
                        New XElement("list",
                            New XAttribute("ID", "EROG"),
                            New XElement("caption", "Prestazioni Erogate:"),
                            From m_Prestazione In prestazioni
                            Select New XElement("item", m_Prestazione.Desc)
                        )
                    ),
                    From x In prestazioni
                    Select New XElement("entry",
                        New XAttribute("typeCode", "COMP"),
                        New XAttribute("contextConductionIsd", "true"),
                        New XElement("procedure",
                            New XAttribute("classCode", "PROC"),
                            New XAttribute("moodCode", "EVN"),
                            New XElement("id",
                                New XAttribute("root", "2.16.840.1.113883.6.96"),
                                New XAttribute("extension", x.CodNota)
                            ),
                            New XElement("code",
                                New XAttribute("code", x.Codice),
                                New XAttribute("codeSystem", "2.16.840.1.113883.2.9.1.20"),
                                New XAttribute("codeSystemName", "Branche SAC"),
                                New XAttribute("displayName", x.CodBrancaPrest)
                            ),
                            New XElement("statusCode",
                                New XAttribute("code", "COMPLETED")
                            ),
                            New XElement("performer",
                                New XElement("AssignedEntity",
                                    New XElement("id",
                                        New XAttribute("assigningAuthorityName", "Regione Puglia"),
                                        New XAttribute("extension", labCf),
                                        New XAttribute("root", "2.16.840.1.113883.2.9.4.3.2")
                                    ),
                                    New XElement("code",
                                        New XAttribute("code", "80003"),
                                        New XAttribute("codeSystem", "2.16.840.1.113883.5.111"),
                                        New XAttribute("codeSystemName", "Categorie delle professioni sanitarie"),
                                        New XAttribute("codeSystemVersion", "07.29 del 24 settembre 2007"),
                                        New XAttribute("displayName", "Medico specialista")
                                    ),
                                    New XElement("assignedPerson",
                                        New XElement("name",
                                            New XElement("given", "Medico"),
                                            New XElement("family", "Prova")
                                        )
                                    )
                                )
                            )
                        )
                    )
                )
            ),
            New XElement("component",
                New XElement("section",
                    New XAttribute("ID", "TICKET"),
                    New XElement("code",
                        New XAttribute("code", "ADM_TICKET-001"),
                        New XAttribute("codeSystem", "2.16.840.1.113883.2.9.10.2.1.1"),
                        New XAttribute("codeSystemName", "ITCDA_SECTION_TYPE"),
                        New XAttribute("codeSystemVersion", "1"),
                        New XAttribute("displayName", "Dati Amministrativi: ticket")
                    ),
                    New XElement("text", "Ticket Pagato: " & TotTicket),
                    New XElement("entry",
                        New XAttribute("typeCode", "COMP"),
                        New XElement("FinancialTransaction",
                            New XAttribute("classCode", "XACT "),
                            New XAttribute("moodCode", "EVN"),
                            New XElement("code",
                                New XAttribute("code", "CHRG"),
                                New XAttribute("codeSystem", "2.16.840.1.113883.11.14804"),
                                New XAttribute("codeSystemName", "ADM act code"),
                                New XAttribute("displayName", "Pagamento"),
                                New XElement("translation",
                                    New XAttribute("code", "1.4"),
                                    New XAttribute("codeSystem", "2.16.840.1.113883.2.9.6.1.48"),
                                    New XAttribute("codeSystemName", "Tipologie importi"),
                                    New XAttribute("displayName", "Importi prestazioni specialistiche"),
                                    New XElement("qualifier",
                                        New XElement("value",
                                            New XAttribute("code", "2.1"),
                                            New XAttribute("codeSystem", "2.16.840.1.113883.2.9.6.1.48"),
                                            New XAttribute("codeSystemName", "Tipologie importi"),
                                            New XAttribute("displayName", "Importo relativo al ticket")
                                        )
                                    )
                                )
                            ),
                            New XElement("effectiveTime",
                                New XAttribute("value", dataSpedizione)
                            ),
                            New XComment(" $quotaFissa "),
                            New XElement("amt",
                                New XAttribute("currency", "EUR"),
                                New XAttribute("value", QuotaFissa)
                            )
                        )
                    ),
                    New XElement("entry",
                        New XElement("FinancialTransaction",
                            New XAttribute("classCode", "XACT "),
                            New XAttribute("moodCode", "EVN"),
                            New XElement("code",
                                New XAttribute("code", "CHRG"),
                                New XAttribute("codeSystem", "2.16.840.1.113883.11.14804"),
                                New XAttribute("codeSystemName", "ADM act code"),
                                New XAttribute("displayName", "Pagamento"),
                                New XElement("translation",
                                    New XAttribute("code", "1.4"),
                                    New XAttribute("codeSystem", "2.16.840.1.113883.2.9.6.1.48"),
                                    New XAttribute("codeSystemName", "Tipologie importi"),
                                    New XAttribute("displayName", "Importi prestazioni specialistiche"),
                                    New XElement("qualifier",
                                        New XElement("value",
                                            New XAttribute("code", "2.2"),
                                            New XAttribute("codeSystem", "2.16.840.1.113883.2.9.6.1.48"),
                                            New XAttribute("codeSystemName", "Tipologie importi"),
                                            New XAttribute("displayName", "Importo relativo al ticket")
                                        )
                                    )
                                )
                            ),
                            New XElement("effectiveTime",
                                New XAttribute("value", dataSpedizione)
                            ),
                            New XComment(" $franchigia "),
                            New XElement("amt",
                                New XAttribute("currency", "EUR"),
                                New XAttribute("value", Franchigia)
                            )
                        )
                    )
                )
            )
        )

        ' Places structuredBody as the only child of the outer component, so the caller receives
        ' component/structuredBody with both sections inside.
        xmlresponse.Add(cdacomponent1)

        Return xmlresponse
    End Function

    'COMPONENT - STOP

    Private Function cda_author(ByVal todayTime As String, ByVal labCf As String, ByVal labNome As String, ByVal labCognome As String, ByVal labCs As String, ByVal CodiceCup As String) As XElement
        ' assignedAuthor carries two ids, labCf and then CodiceCup, each under its own root,
        ' followed by the person name and the organization id from labCs. todayTime is copied as
        ' given into time/@value. labCf, CodiceCup, labCs and todayTime all become attributes, so
        ' none of them may be Nothing.
        Dim cdaxauthor = New XElement("author",
                New XElement("time",
                            New XAttribute("value", todayTime)
                      ),
                New XElement("assignedAuthor",
                    New XElement("id",
                            New XAttribute("assigningAuthorityName", "MEF"),
                            New XAttribute("extension", labCf),
                            New XAttribute("root", "2.16.840.1.113883.2.9.4.3.2")
                    ),
                    New XElement("id",
                            New XAttribute("assigningAuthorityName", "Regione Puglia"),
                            New XAttribute("extension", CodiceCup),
                            New XAttribute("root", "2.16.840.1.113883.2.9.2.160.4.2")
                    ),
                    New XElement("assignedPerson",
                            New XElement("name",
                                New XElement("given", labNome),
                                New XElement("family", labCognome)
                            )
                        ),
                        New XElement("representedOrganization",
                            New XElement("id",
                                New XAttribute("extension", labCs),
                                New XAttribute("root", "2.16.840.1.113883.2.9.2.160.4.2.1")
                        )
                    )
                )
            )

        Return cdaxauthor
    End Function

    ''' <summary>
    ''' Wraps labCs in custodian/assignedCustodian/representedCustodianOrganization/id. cda_author
    ''' also places labCs in representedOrganization, so passing the same value to both keeps the
    ''' author's organization and the custodian aligned.
    ''' </summary>
    Private Function cda_custodian(ByVal labCs As String) As XElement
        Dim xmlresponse = New XElement("custodian",
                New XElement("assignedCustodian",
                    New XElement("representedCustodianOrganization",
                        New XElement("id",
                            New XAttribute("extension", labCs),
                            New XAttribute("root", "2.16.840.1.113883.2.9.2")
                        )
                    )
                )
            )

        Return xmlresponse
    End Function

    Private Function cda_legalAuthenticator(ByVal todayTime As String, ByVal labCf As String, ByVal labNome As String, ByVal labCognome As String) As XElement

        ' signatureCode is always "S". The id uses the same MEF authority, extension labCf and
        ' root as the first id in cda_author, so one labCf value identifies both the author and
        ' the legal authenticator. Names may be Nothing, but todayTime and labCf must be set
        ' because they become attributes.
        Dim xmlresponse As New XElement("legalAuthenticator",
                          New XElement("time",
                           New XAttribute("value", todayTime)
                        ),
                        New XElement("signatureCode",
                        New XAttribute("code", "S")),
                        New XElement("assignedEntity",
                            New XElement("id",
                             New XAttribute("assigningAuthorityName", "MEF"),
                             New XAttribute("extension", labCf),
                             New XAttribute("root", "2.16.840.1.113883.2.9.4.3.2")
                            ),
                               New XElement("assignedPerson",
                                    New XElement("name",
                                           New XElement("given", labNome),
                                           New XElement("family", labCognome)
                                       )
                                   )
                               )
                 )

        Return xmlresponse

    End Function

    ''' <summary>
    ''' Produces one participant of typeCode IND and classCode GUAR. codiceCUP becomes the
    ''' scopingOrganization id extension, and displayable is fixed at "true". cda_author takes the
    ''' same kind of value as its second id, so the caller usually passes one code to both.
    ''' </summary>
    Private Function cda_participant(ByVal codiceCUP As String) As XElement
        Dim cdaxparticipant = New XElement("participant",
            New XAttribute("typeCode", "IND"),
                New XElement("associatedEntity",
                    New XAttribute("classCode", "GUAR"),
                        New XElement("scopingOrganization",
                             New XElement("id",
                             New XAttribute("assigningAuthorityName", "SSN-MIN SALUTE-500001"),
                             New XAttribute("displayable", "true"),
                             New XAttribute("extension", codiceCUP),
                             New XAttribute("root", "2.16.840.1.113883.2.9.4.1.1")
                    )
                )
            )
        )

        Return cdaxparticipant
    End Function

    ''' <summary>
    ''' Links the document to the order it fulfils. nre becomes the extension of the single order id
    ''' and must not be Nothing, because it is an attribute value.
    ''' </summary>
    Private Function cda_inFulfillmentOf(ByVal nre As String) As XElement
        Dim cdaxInFulfillment = New XElement("inFulfillmentOf",
                    New XElement("order",
                        New XAttribute("classCode", "ACT"),
                        New XElement("id",
                            New XAttribute("root", "2.16.840.1.113883.2.9.4.3.6"),
                            New XAttribute("extension", nre),
                            New XAttribute("assigningAuthorityName", "Regione Puglia")
                        )
                    )
                )

        Return cdaxInFulfillment
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Only calls the base implementation, so a refresh behaves exactly as in UserControl.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' Each time the control loses focus, it is handed to the helper so focus handling stays in one
    ''' place shared with the other handlers.
    ''' </summary>
    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus
        ActiveXControlHelpers.HandleFocus(Me)
    End Sub

    ''' <summary>
    ''' InitializeComponent runs first so the designer-created child controls exist, and
    ''' ControlAdded has wired them, before Load handlers run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        'Raise the Load event
        Me.OnCreateControl()
    End Sub

    ''' <summary>
    ''' LinkDemand requires the immediate caller of WndProc to hold UnmanagedCode permission. The
    ''' check happens at link time rather than on every message.
    ''' </summary>
    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Win32 message identifiers compared against m.Msg and, for parent notifications, against
        ' the value in WParam.
        Const WM_SETFOCUS As Integer = &H7
        Const WM_PARENTNOTIFY As Integer = &H210
        Const WM_DESTROY As Integer = &H2
        Const WM_LBUTTONDOWN As Integer = &H201
        Const WM_RBUTTONDOWN As Integer = &H204

        ' Window focus arriving directly at the control raises Enter, so the host sees the same
        ' event as when focus moves between managed controls.
        If m.Msg = WM_SETFOCUS Then
            Me.OnEnter(New EventArgs)
        ElseIf m.Msg = WM_PARENTNOTIFY AndAlso (m.WParam.ToInt32() = WM_LBUTTONDOWN OrElse m.WParam.ToInt32() = WM_RBUTTONDOWN) Then
            If Not Me.ContainsFocus Then
                Me.OnEnter(New EventArgs)
            End If
        ElseIf m.Msg = WM_DESTROY AndAlso Not Me.IsDisposed AndAlso Not Me.Disposing Then
            Me.Dispose()
        End If

        ' Every message, including those handled above, still reaches the base WndProc, so default
        ' processing is never skipped.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' ControlAdded fires only for direct children. Each one is passed to the helper together with
    ''' ValidationHandler when it is added, including those added by InitializeComponent in the
    ''' constructor.
    ''' </summary>
    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs) Handles Me.ControlAdded
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

End Class
