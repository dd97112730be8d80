''' <summary>
''' SAR Puglia (group 3) through the control against stubs/SarPuglia.vb, with the
''' operator's certificate found by CertCN in Mono's store.
''' </summary>
Public Class SarPugliaTests
    ''' <summary>
    ''' Base URL of the https listener. The roles service is under /aaa and the other SAR services
    ''' under /cvp.
    ''' </summary>
    Private Shared ReadOnly Https As String = Environment.GetEnvironmentVariable("STUB_HTTPS")

    ''' <summary>
    ''' xUnit makes a new instance for each test, so the folder where readings save their reply
    ''' exists before every test.
    ''' </summary>
    Public Sub New()
        ' Leggi saves the reply where the host's machine has C:\Labnetw (MONO_IOMAP=all).
        Directory.CreateDirectory("C:/Labnetw")
    End Sub

    ''' <summary>
    ''' Switches a control to a service and its endpoint and chooses the certificate by CN, then
    ''' sets the operator fields every SAR call carries. CertCN is set inside WithMsgBoxes so a
    ''' message box raised by the lookup does not block. Calling it again on a control that already
    ''' read a prescription is how Registra reuses what Leggi filled in.
    ''' </summary>
    Private Shared Sub Prepara(c As ZennoVo.InteropUserControl, service As String, Optional cn As String = "TestClient")
        c.ServiceName = service
        c.Endpoint = Https & If(service = "GETRUOLISTRUTTUREOPERATORE", "/aaa", "/cvp")
        WithMsgBoxes(Sub() c.CertCN = cn)
        c.InputField("CODICEAPPLICATIVO") = "APP-LAB-0001"
        c.InputField("CFOPERATORE") = "PRTLRT70A01F839Z"
        c.InputField("CODSTRUTTURA") = "160114"
        c.InputField("SPECVERSION") = "1.0"
    End Sub

    Private Shared Function Ctl(service As String, Optional cn As String = "TestClient") As ZennoVo.InteropUserControl
        ' The control is created under a neutral name; Prepara then sets the real service.
        Dim c = NewControl("TEST-NESSUNO")
        Prepara(c, service, cn)
        Return c
    End Function

    ''' <summary>Reads a prescription on a control, as the host does before dispensing.</summary>
    Private Shared Sub Leggi(c As ZennoVo.InteropUserControl, nre As String, cf As String, Optional tipoOperazione As String = "1")
        Prepara(c, "GETPRESCRIZIONEIDENTIFICATA")
        c.InputField("NRE") = nre
        c.InputField("CFASSISTITO") = cf
        c.InputField("TIPOOPERAZIONE") = tipoOperazione
        SendRequest(c)
        ' XmlResponse is appended to the failure message so a failing test shows the reply. A SOAP
        ' fault is checked on its own, through FaultResponse and FaultString.
        Assert.False(c.SendError, c.SendErrorMessage & c.XmlResponse)
        Assert.False(c.FaultResponse, c.FaultString)
    End Sub

    Private Shared Function Stato(nre As String, cf As String) As String
        Dim c = NewControl("TEST-NESSUNO")
        Leggi(c, nre, cf)
        ' Reads the prescription on a fresh control and returns statoPrescrizione from the reply.
        ' The tests see 3 after a registration, 2 after a suspension and 1 again after a
        ' cancellation.
        Return XDocument.Parse(c.XmlResponse).Descendants().First(Function(e) e.Name.LocalName = "statoPrescrizione").Value
    End Function

    <Fact>
    Public Sub RolesOfTheOperator()
        Dim c = Ctl("GETRUOLISTRUTTUREOPERATORE")
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage & c.XmlResponse)
        ' The reply's two roles are counted in m_ElencoRuoliCount. Each column is read by row
        ' index through OutputArray.
        Assert.Equal(2, Field(c, "m_ElencoRuoliCount"))
        Assert.Equal("LAB", c.OutputArray("CODRUOLOISTITUZIONALE", 0))
        Assert.Equal("Responsabile di struttura", c.OutputArray("DESCRUOLOISTITUZIONALE", 1))
        Assert.Equal("160115", c.OutputArray("CODSTRUTTURA", 1))
        Assert.Equal("ASL Bari", c.OutputArray("DESCAMMINISTRAZIONE", 0))
        ' The service chosen again starts from an empty list.
        Prepara(c, "GETRUOLISTRUTTUREOPERATORE")
        SendRequest(c)
        Assert.Equal(2, CType(Field(c, "m_ElencoRuoli"), IList).Count)
    End Sub

    <Fact>
    Public Sub PrescriptionInBothForms()
        Dim c = NewControl("TEST-NESSUNO")
        ' The plain form of the reply is parsed into the control's m_ fields and into the item
        ' rows. A copy of the reply is written as XML_ResponseGP.xml in the folder made by the
        ' constructor.
        Leggi(c, "160A00000000001", "RSRLWX43Y41X667P")
        Assert.Equal("Mario", Field(c, "m_AssNome"))
        Assert.Equal("Rossi", Field(c, "m_AssCognome"))
        Assert.Equal("VRDLCU60A01A662X", Field(c, "m_medicoCf"))
        Assert.Equal("90.27.1", c.OutputArray("CODPRODPREST", 0))
        Assert.Equal("EMOCROMO", c.OutputArray("DESCRPRODPREST", 1))
        Assert.True(File.Exists("C:/Labnetw/XML_ResponseGP.xml"))

        ' The same control, as a host reads one prescription after another, now in its CDA form.
        Dim d = c
        Leggi(d, "160A00000000002", "BNDMQJ27R63V701E")
        Assert.Contains("<ClinicalDocument", d.CDAPrescrizione)
        Assert.Equal("Bianchi", d.CDAGetTag("recordTarget/patientRole/patient/name/family", ""))
        Assert.Equal("BNDMQJ27R63V701E", d.CDAGetTag("recordTarget/patientRole/id", "extension"))
        Assert.Equal("90.44.3", d.OutputArray("CODPRODPREST", 0))
        Assert.Equal("Laura", Field(d, "m_AssNome"))
        ' An exemption without text and an item without description keep their fallbacks.
        Assert.Equal("NO_DESCR", Field(d, "m_Esenzione"))
        Assert.Equal(" NO_DESCR (90.43.2 - 90432)", d.OutputArray("DESCRPRODPREST", 1))

        Dim e = NewControl("TEST-NESSUNO")
        ' TIPOOPERAZIONE "4" brings a different reply shape. The surname field then holds surname
        ' and name together, and the address joins street and town.
        Leggi(e, "160A00000000002", "BNDMQJ27R63V701E", "4")
        Assert.Equal("Bianchi Laura", Field(e, "m_AssCognome"))
        Assert.Equal("Corso Italia 5 Lecce", Field(e, "m_AssIndirizzo"))
    End Sub

    ''' <summary>After Leggi on the same control: the dispensing CDA, signed, registered.</summary>
    Private Shared Function Registra(c As ZennoVo.InteropUserControl, data As String, Optional genere As String = "M") As String
        Prepara(c, "SETREGISTRAEROGAZIONESPEC")
        For Each kv In {"DATASPEDIZIONE=" & data, "ASSGENERE=" & genere, "ASSDATANASCITA=19700101", "LABCF=NRINNA80A41A662Y", "LABNOME=Anna", "LABCOGNOME=Neri", "CODICECUP=160114",
                        "CODBRANCA=05", "TIPOOPERAZIONE=1", "TOTTICKET=0.00", "QUOTAFISSA=0.00", "FRANCHIGIA=0.00"}
            c.InputField(kv.Split("="c)(0)) = kv.Split("="c)(1)
        Next
        SendRequest(c)
        Return c.XmlResponse
    End Function

    <Fact>
    Public Sub RegistersTheSignedDispensingCda()
        Dim c = NewControl("TEST-NESSUNO")
        Leggi(c, "160A00000000003", "VRZDRA69T59F521T")
        Dim risposta = Registra(c, "20261205")
        Assert.False(c.SendError, c.SendErrorMessage & c.XmlResponse)
        ' The reply carries an IUP element, matched with any namespace prefix, holding IUP and six
        ' digits.
        Assert.Matches("<[^>]*IUP>IUP\d{6}<", risposta)
        Dim cda = XDocument.Parse(c.CDAErogazione)
        Dim v3 As XNamespace = "urn:hl7-org:v3"
        Assert.Equal("160A00000000003", cda.Descendants(v3 + "inFulfillmentOf").Descendants(v3 + "id").Single().@extension)
        Assert.Equal("VRZDRA69T59F521T", cda.Descendants(v3 + "patientRole").Elements(v3 + "id").Single().@extension)
        ' An ordinary fiscal code gets this root on the patient id. The STP case in the
        ' monthly-report test gets a different one.
        Assert.Equal("2.16.840.1.113883.2.9.4.3.2", cda.Descendants(v3 + "patientRole").Elements(v3 + "id").Single().@root)
        ' Both FinancialTransaction elements take their effectiveTime from DATASPEDIZIONE.
        Assert.Equal({"20261205", "20261205"}, cda.Descendants(v3 + "FinancialTransaction").Select(Function(f) f.Element(v3 + "effectiveTime").@value))
        Dim created = XDocument.Parse(c.XmlRequest).Descendants().First(Function(e) e.Name.LocalName = "created").Value
        ' The security header's created time carries an offset of the form "zz". It must fall
        ' within the last two minutes.
        Assert.InRange((DateTimeOffset.Now - DateTimeOffset.ParseExact(created, "yyyy-MM-ddTHH:mm:sszz", Globalization.CultureInfo.InvariantCulture)).TotalMinutes, 0, 2)
        Assert.Equal("3", Stato("160A00000000003", "VRZDRA69T59F521T"))

        ' A second registration is refused: the anomaly is read through OutputArray.
        Registra(c, "20261206")
        Assert.True(c.SendError)
        Assert.Equal("Esito richiesta negativo!", c.SendErrorMessage)
        Assert.StartsWith("Prescrizione 160A00000000003 non erogabile", c.OutputArray("ESITO", 0))
        Assert.Equal("BLOCCANTE", c.OutputArray("TIPOERRORE", 0))
        Assert.Matches("^E\d{3}$", c.OutputArray("CODESITO", 0))
    End Sub

    <Fact>
    Public Sub SuspendsAndReleases()
        Dim c = Ctl("SETSOSPENDIEROGAZIONERILASCIAPRESCRIZIONE")
        c.InputField("NRE") = "160A00000000005"
        c.InputField("CFASSISTITO") = "NRBMWL50J09G631T"
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage & c.XmlResponse)
        ' Suspending releases the prescription, and the next reading shows state 2.
        Assert.Equal("2", Stato("160A00000000005", "NRBMWL50J09G631T"))
    End Sub

    ''' <summary>Leggi then Registra on a new control; gives the IUP of the dispensing.</summary>
    Private Shared Function Eroga(nre As String, cf As String, data As String) As String
        Dim c = NewControl("TEST-NESSUNO")
        Leggi(c, nre, cf)
        Return XDocument.Parse(Registra(c, data)).Descendants().First(Function(e) e.Name.LocalName = "IUP").Value
    End Function

    ''' <summary>The monthly report, as the host finds it extracted.</summary>
    Private Shared Function Report(annoMese As String) As String
        Dim r = Ctl("GETREPORTEROGATOMENSILE")
        r.InputField("ANNOMESE") = annoMese
        SendRequest(r)
        ' The same month asked again replaces what was extracted.
        SendRequest(r)
        Assert.False(r.SendError, r.SendErrorMessage)
        Assert.False(File.Exists(Path.Combine(CurDir(), "Report" & annoMese & ".zip")))
        Dim dir = Path.Combine(CurDir(), "Report_Erogato", annoMese)
        Dim csv = File.ReadAllText(Path.Combine(dir, "erogato_" & annoMese & ".csv"))
        Directory.Delete(dir, True)
        Return csv
    End Function

    <Fact>
    Public Sub CancelsADispensingByItsIup_TheNextOneTakesANewIup()
        ' Two dispensings are made first, so the cancellation can be shown to touch only the
        ' first.
        Dim primo = Eroga("160A00000000006", "GLFMQJ20G63X498G", "20260810")
        Dim secondo = Eroga("160A00000000007", "FRYQAP48C90C127Y", "20260811")
        Assert.Equal("3", Stato("160A00000000006", "GLFMQJ20G63X498G"))
        Dim d = Ctl("SETANNULLAEROGAZIONESPEC")
        ' The cancellation is keyed by the IUP from the registration, passed in the NRE field.
        d.InputField("NRE") = primo
        d.InputField("CODANNULLAMENT") = "01"
        SendRequest(d)
        Assert.False(d.SendError, d.SendErrorMessage & d.XmlResponse)
        Assert.Equal("1", Stato("160A00000000006", "GLFMQJ20G63X498G"))
        ' Cancelling the same IUP a second time is refused with the generic negative message.
        SendRequest(d)
        Assert.Equal("Esito richiesta negativo!", d.SendErrorMessage)
        Dim terzo = Eroga("160A00000000008", "CSCBER16U70K086T", "20260812")
        Dim csv = Report("202608")
        ' Report lines read IUP;NRE;item code;quantity;date. The cancelled prescription is absent,
        ' while the later dispensings keep their own IUPs.
        Assert.Contains(secondo & ";160A00000000007;90.62.2;1;20260811", csv)
        Assert.Contains(terzo & ";160A00000000008;90.27.1;1;20260812", csv)
        Assert.DoesNotContain("160A00000000006", csv)
        Assert.Equal("3", Stato("160A00000000007", "FRYQAP48C90C127Y"))
    End Sub

    <Fact>
    Public Sub ChangesTheStateThatTheReadingShows()
        Dim c = Ctl("SETCAMBIOSTATOPRESCRIZIONE")
        c.InputField("NRE") = "160A00000000002"
        c.InputField("CFASSISTITO") = "BNDMQJ27R63V701E"
        ' The state change is sent with CODSTATOPRESCRIZIONE 4. A new reading on a separate
        ' control then shows 4 in m_statoRicetta.
        c.InputField("CODSTATOPRESCRIZIONE") = "4"
        c.InputField("CODICESTRUTTURAEROGATRICE") = "160114"
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage & c.XmlResponse)
        Dim d = NewControl("TEST-NESSUNO")
        Leggi(d, "160A00000000002", "BNDMQJ27R63V701E")
        Assert.Equal("4", Field(d, "m_statoRicetta"))
    End Sub

    <Fact>
    Public Sub MonthlyReport_ForeignPatientTakesTheStpRecordTarget()
        Dim c = NewControl("TEST-NESSUNO")
        ' An STP code as the patient's fiscal code changes the patient id root in the dispensing
        ' CDA. Genere "F" passed to Registra becomes the displayName of the gender code.
        Leggi(c, "160A00000000004", "STP1234567890123")
        Dim iup = XDocument.Parse(Registra(c, "20260915", "F")).Descendants().First(Function(e) e.Name.LocalName = "IUP").Value
        Dim v3 As XNamespace = "urn:hl7-org:v3"
        Dim cda = XDocument.Parse(c.CDAErogazione)
        Assert.Equal("2.16.840.1.113883.2.9.2.160.4.1", cda.Descendants(v3 + "patientRole").Elements(v3 + "id").Single().@root)
        Assert.Equal("F", cda.Descendants(v3 + "administrativeGenderCode").Single().@displayName)
        Assert.Contains(iup & ";160A00000000004;90.62.2;1;20260915", Report("202609"))
    End Sub

    ''' <summary>
    ''' A SOAP fault: Mono's WCF raises it without handing the reply to the inspectors, so the
    ''' fault's text reaches the host through SendErrorMessage (GETRUOLISTRUTTUREOPERATORE puts
    ''' its own message there).
    ''' </summary>
    <Fact>
    Public Sub FaultsForUnknownOperatorOrMissingSignature()
        ' The certificate with CN ExpiringSoon draws a fault. Both FaultResponse and SendError are
        ' set, and this service replaces the fault text with its own generic message.
        Dim c = Ctl("GETRUOLISTRUTTUREOPERATORE", "ExpiringSoon")
        SendRequest(c)
        Assert.True(c.FaultResponse)
        Assert.True(c.SendError)
        Assert.Equal("Esito richiesta negativo!", c.SendErrorMessage)
        ' The SenzaChiave certificate has no private key. SendRequest returns the message saying
        ' so, yet the request still goes out with a BinarySecurityToken and no Signature, and the
        ' fault text reaches SendErrorMessage.
        Dim d = Ctl("SETCAMBIOSTATOPRESCRIZIONE", "SenzaChiave")
        d.InputField("NRE") = "160A00000000002"
        Assert.Contains("Chiave privata non trovata su certificato/CNS", SendRequest(d))
        Assert.True(d.FaultResponse)
        Assert.Contains("FaultException: Firma mancante", d.SendErrorMessage)
        Assert.DoesNotContain("<Signature", d.XmlRequest)
        Assert.Contains("BinarySecurityToken", d.XmlRequest)
    End Sub
End Class
