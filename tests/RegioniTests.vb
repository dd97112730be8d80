''' <summary>
''' Lombardia (group 4) and Emilia-Romagna SOLE (group 5) against stubs/Lombardia.vb and
''' stubs/Sole.vb, on the port that requires the client certificate.
''' </summary>
Public Class RegioniTests
    ''' <summary>
    ''' Base URL of the listener that requires a client certificate. Every request in this class
    ''' goes there, including the plain read done by Held.
    ''' </summary>
    Private Shared ReadOnly Base As String = Environment.GetEnvironmentVariable("STUB_CLIENTCERT")

    ''' <summary>
    ''' Each control presents the PKCS#12 file from CertDir with its password.
    ''' WrongCertificatePasswordFails shows that without a usable certificate nothing is sent.
    ''' </summary>
    Private Shared Function Ctl(service As String, path As String) As ZennoVo.InteropUserControl
        Dim c = NewControl(service)
        c.Endpoint = Base & path
        c.InputField("CERTFILEPATH") = IO.Path.Combine(CertDir, "client.p12")
        c.InputField("CERTPASSWORD") = "secret"
        Return c
    End Function

    ''' <summary>
    ''' A plain GET on /sole returns the listing of documents the endpoint currently holds. The
    ''' tests search that text for document keys to see what was added or removed.
    ''' </summary>
    Private Shared Function Held() As String
        Using r As New StreamReader(Net.WebRequest.Create(Base & "/sole").GetResponse().GetResponseStream())
            Return r.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub PostsTheResultOrGetsTheHttpError()
        ' The group 4 service posts JSONTEXT as given. On success the reply body comes back whole
        ' in SendErrorMessage, with SendError false.
        Dim c = Ctl("INVIOCOVID-19", "/lombardia")
        c.InputField("JSONTEXT") = "{""codiceFiscale"":""RSSMRA80A01H501U"",""dataPrelievo"":""2026-12-01"",""tipoTest"":""TAMPONE"",""esito"":""NEGATIVO""}"
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        Assert.Matches("^\{""id"":""LOM-\d{6}"",""codiceFiscale"":""RSSMRA80A01H501U"",""stato"":""registrato""\}$", c.SendErrorMessage)
        ' Without esito the endpoint answers with an HTTP error. The message ends with the error
        ' body, so only its end is compared.
        c.InputField("JSONTEXT") = "{""codiceFiscale"":""RSSMRA80A01H501U"",""dataPrelievo"":""2026-12-01"",""tipoTest"":""TAMPONE""}"
        SendRequest(c)
        Assert.True(c.SendError)
        Assert.EndsWith("{""errore"":""Campo mancante: esito""}", c.SendErrorMessage)
    End Sub

    ''' <summary>
    ''' Fills the fields the COVID services share and can write a small PDF to the temp folder.
    ''' MakeOutput then builds the HL7 message into m_xmlMsg, so it can be inspected before any
    ''' send.
    ''' </summary>
    Private Shared Function Covid(service As String, documento As String, pdf As Boolean) As ZennoVo.InteropUserControl
        Dim c = Ctl(service, "/sole")
        For Each kv In {"CODSTRUTTURA=080105", "LABID=LAB01", "DOCUMENTOID=" & documento, "CFASSISTITO=RSSMRA80A01H501U",
                        "ASSNOME=Mario", "ASSCOGNOME=Rossi", "ASSGENERE=M", "ASSDATANASCITA=19800101", "DATASPEDIZIONE=20261201100000",
                        "TIPOLOGIATEST=RAPIDO", "ESITO=NEGATIVO", "ESITOIGG=NEG", "ESITOTAMPONE=NEGATIVO", "DATAESITOTAMPONE=01/12/2026"}
            c.InputField(kv.Split("="c)(0)) = kv.Split("="c)(1)
        Next
        If pdf Then
            Dim p = IO.Path.Combine(IO.Path.GetTempPath(), documento & ".pdf")
            File.WriteAllText(p, "%PDF-1.4 referto")
            c.InputField("PDFFILEPATH") = p
        End If
        c.MakeOutput()
        Return c
    End Function

    <Fact>
    Public Sub CovidResultIsAddedThenCancelled()
        Dim c = Covid("InvioCovid-19_ER", "SIER01", True)
        ' The message is parsed as XML in the v2xml namespace. The add service puts C1 in TXA.3,
        ' and the same code appears in the key the endpoint keeps.
        Dim msg = XDocument.Parse(CStr(Field(c, "m_xmlMsg")))
        Dim v2 As XNamespace = "urn:hl7-org:v2xml"
        Assert.Equal("C1", msg.Descendants(v2 + "TXA.3").Single().Value)
        ' OBX.5 holds exactly ED.2 to ED.5, in that order. ED.5 is a MIME body whose file names
        ' join the first three digits of CODSTRUTTURA, LABID and DOCUMENTOID: 080105, LAB01 and
        ' SIER01 give 080LAB01SIER01.
        Assert.Equal({"ED.2", "ED.3", "ED.4", "ED.5"}, msg.Descendants(v2 + "OBX.5").Single().Elements().Select(Function(e) e.Name.LocalName))
        Dim mime = msg.Descendants(v2 + "ED.5").Single().Value
        Assert.Contains("filename=""080LAB01SIER01.xml""", mime)
        Assert.Contains("filename=""080LAB01SIER01.pdf""", mime)
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        Assert.Contains("<MSA.1>AA</MSA.1>", c.SendErrorMessage)
        Assert.Contains("SIER01", c.XmlRequest)
        ' The held listing shows the document key, SATAMM, the C1 code and the patient's fiscal
        ' code.
        Assert.Contains("080LAB01SIER01 SATAMM C1 RSSMRA80A01H501U", Held())

        ' With no PDF, the MIME body names no .pdf file. The T variant of the service is held with
        ' C2 instead of C1.
        Dim t = Covid("InvioCovid-19T_ER", "TAMP01", False)
        Dim mimeT = XDocument.Parse(CStr(Field(t, "m_xmlMsg"))).Descendants(v2 + "ED.5").Single().Value
        Assert.DoesNotContain(".pdf", mimeT)
        SendRequest(t)
        Assert.Contains("080LAB01TAMP01 SATAMM C2 RSSMRA80A01H501U", Held())

        ' The same document is cancelled twice, from fresh controls. The first cancel is accepted
        ' (AA) and the second rejected (AE), since the document is already gone.
        For Each atteso In {"AA", "AE"}
            Dim d = Covid("CancellaCovid-19_ER", "SIER01", False)
            SendRequest(d)
            Assert.Contains("<MSA.1>" & atteso & "</MSA.1>", d.SendErrorMessage)
        Next
        Assert.DoesNotContain("080LAB01SIER01", Held())
    End Sub

    <Fact>
    Public Sub LabReportIsDeliveredThenWithdrawn()
        Dim c = Ctl("ER_FSE_+", "/sole")
        For Each kv In {"CODSTRUTTURA=080105", "LABID=LAB01", "SUBCODSTAB=01", "CODUNOP=UO1", "ANNOUID=2026", "DOCUMENTOID=REF77",
                        "CFASSISTITO=BNCLRA75B41F205X", "ASSNOME=Laura", "ASSCOGNOME=Bianchi", "ASSGENERE=F", "ASSDATANASCITA=19750201",
                        "MEDICOCF=PRTLRT70A01F839Z", "MEDICOCOGNOME=Porta", "MEDICONOME=Alberto", "LABCF=00123", "LABNOME=Anna", "LABCOGNOME=Neri",
                        "CODICEPRESTAZIONE=91.12.1", "ESITOTAMPONE=NEGATIVO", "DATAESITOTAMPONE=02/12/2026", "DATASPEDIZIONE=20261202090000"}
            c.InputField(kv.Split("="c)(0)) = kv.Split("="c)(1)
        Next
        ' FSE_MakeCDA builds the CDA into m_xmlText. MakeOutput, called after it, wraps that CDA
        ' into the message that is sent.
        c.FSE_MakeCDA()
        ' The document's time is the local clock with the offset it has now.
        Dim ora = XDocument.Parse(CStr(Field(c, "m_xmlText"))).Root.Element(XNamespace.Get("urn:hl7-org:v3") + "effectiveTime").@value
        ' The offset in effectiveTime has no colon. The first 14 characters are the time, the sign
        ' is at 14 and the hour digits at 15 and 16, so a ":" inserted at 17 lets "zzz" parse it.
        ' The time must fall within the last two minutes.
        Assert.InRange((DateTimeOffset.Now - DateTimeOffset.ParseExact(ora.Insert(17, ":"), "yyyyMMddHHmmsszzz", Globalization.CultureInfo.InvariantCulture)).TotalMinutes, 0, 2)
        c.MakeOutput()
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        Assert.Contains("<MSA.1>AA</MSA.1>", c.SendErrorMessage)
        ' Here the key joins the last three digits of CODSTRUTTURA (105) with LABID, SUBCODSTAB,
        ' CODUNOP, ANNOUID and DOCUMENTOID. It is held under SATR and FSE2019.
        Assert.Contains("105LAB0101UO12026REF77 SATR FSE2019 BNCLRA75B41F205X", Held())
        ' The withdrawal needs only the fields that make up the key, plus the fiscal code.
        Dim d = Ctl("ER_FSE_-", "/sole")
        For Each kv In {"CODSTRUTTURA=080105", "LABID=LAB01", "SUBCODSTAB=01", "CODUNOP=UO1", "ANNOUID=2026", "DOCUMENTOID=REF77", "CFASSISTITO=BNCLRA75B41F205X"}
            d.InputField(kv.Split("="c)(0)) = kv.Split("="c)(1)
        Next
        d.MakeOutput()
        SendRequest(d)
        Assert.Contains("<MSA.1>AA</MSA.1>", d.SendErrorMessage)
        Assert.DoesNotContain("REF77", Held())
    End Sub

    <Fact>
    Public Sub WrongCertificatePasswordFails()
        Dim c = Covid("InvioCovid-19_ER", "SIER09", False)
        ' The message is already built, so only the certificate password changes. The send fails
        ' before any request exists: XmlRequest stays null and the endpoint holds nothing for
        ' SIER09.
        c.InputField("CERTPASSWORD") = "sbagliata"
        SendRequest(c)
        Assert.True(c.SendError)
        Assert.Null(c.XmlRequest)
        Assert.DoesNotContain("080LAB01SIER09", Held())
    End Sub
End Class
