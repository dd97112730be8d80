''' <summary>
''' Sistema TS (group 1) through the control against the stand-in of stubs/SistemaTS.vb.
''' </summary>
Public Class SistemaTSTests
    ''' <summary>
    ''' Base URL of the https listener; each test adds its own path.
    ''' </summary>
    Private Shared ReadOnly Https As String = Environment.GetEnvironmentVariable("STUB_HTTPS")

    ''' <summary>
    ''' Shared with Sistema730Tests. If(password, ...) falls back to the password in the environment
    ''' when none is given, so only the wrong-password case passes one.
    ''' </summary>
    Friend Shared Function Ctl(service As String, path As String, Optional password As String = Nothing) As ZennoVo.InteropUserControl
        Dim c = NewControl(service)
        c.Endpoint = Https & path
        c.Username = Environment.GetEnvironmentVariable("STUB_USER")
        c.Password = If(password, Environment.GetEnvironmentVariable("STUB_PASSWORD"))
        Return c
    End Function

    Private Shared Function Xml(text As String) As XDocument
        Return XDocument.Parse(text)
    End Function

    ''' <summary>
    ''' First descendant with that local name, whatever its namespace. First throws if there is
    ''' none.
    ''' </summary>
    Private Shared Function Value(doc As XDocument, name As String) As String
        Return doc.Descendants().First(Function(e) e.Name.LocalName = name).Value
    End Function

    ''' <summary>A two-factor session for the operator; the token comes back in XmlResponse.</summary>
    Private Shared Function NewSession() As String
        Dim c = Ctl("DEMRICIDSESSION", "/a2f")
        c.InputField("identificativo.tipo") = "CF"
        c.InputField("identificativo.valore") = "PRTLRT70A01F839Z"
        Assert.Empty(SendRequest(c))
        Assert.False(c.SendError, c.SendErrorMessage)
        Dim doc = Xml(c.XmlResponse)
        Assert.Equal("000", Value(doc, "codEsito"))
        Assert.Equal("token", Value(doc, "chiave"))
        Return Value(doc, "valore")
    End Function

    <Fact>
    Public Sub SessionIsCreatedAndChecked()
        Dim token = NewSession()
        Dim c = Ctl("DEMVERIDSESSION", "/a2f")
        c.InputField("identificativo.tipo") = "CF"
        c.InputField("identificativo.valore") = "PRTLRT70A01F839Z"
        c.InputField("token") = token
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        Assert.Contains("Token valido per PRTLRT70A01F839Z", c.XmlResponse)
        ' The control stores the end of the session's validity from the check. It must be about an
        ' hour ahead, between 55 and 61 minutes.
        Dim fine As Date = Field(c, "dataFineValiditaIdSession")
        Assert.InRange((fine - Now).TotalMinutes, 55, 61)
        c.InputField("token") = "sconosciuto"
        ' An unknown token is answered with codEsito 002 in the reply, which is checked only
        ' through XmlResponse.
        SendRequest(c)
        Assert.Equal("002", Value(Xml(c.XmlResponse), "codEsito"))
        ' A check that gets no reply reports the error.
        Dim d = Ctl("DEMVERIDSESSION", "/nessuno")
        d.InputField("token") = token
        SendRequest(d)
        Assert.True(d.SendError)
    End Sub

    ''' <summary>
    ''' Every prescription call carries the two-factor token in IDSESSION, a pincode, the NRE and
    ''' the patient's fiscal code.
    ''' </summary>
    Private Shared Function Dem(service As String, nre As String, cf As String, token As String) As ZennoVo.InteropUserControl
        Dim c = Ctl(service, "/dem")
        c.InputField("IDSESSION") = token
        c.InputField("pinCode") = "1234567890"
        c.InputField("nre") = nre
        c.InputField("cfAssistito") = cf
        Return c
    End Function

    <Fact>
    Public Sub ReadsPrescriptionOrItsError()
        Dim token = NewSession()
        Dim c = Dem("DEMVISUALIZZAEROGATO", "1600A4000000001", "RSRLWX43Y41X667P", token)
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        Dim doc = Xml(c.XmlResponse)
        Assert.Equal("0000", Value(doc, "codEsitoVisualizzazione"))
        ' The items come back in the prescribed order.
        Assert.Equal({"90.27.1", "90.62.2"}, doc.Descendants().Where(Function(e) e.Name.LocalName = "codProdPrest").Select(Function(e) e.Value))
        c = Dem("DEMVISUALIZZAEROGATO", "1600A4999999999", "RSRLWX43Y41X667P", token)
        SendRequest(c)
        Assert.Contains("Ricetta 1600A4999999999 non trovata", c.XmlResponse)
    End Sub

    Private Shared Function Invio(nre As String, cf As String, token As String, data As String, ParamArray items As String()) As ZennoVo.InteropUserControl
        Dim c = Dem("DEMINVIOEROGATO", nre, cf, token)
        c.InputField("dataSpedizione") = data
        ' The count has to be set first, because it creates the list entries that OutputArray then
        ' fills by index. Three items mean count "3" and indexes 0 to 2.
        c.InputField("ElencoDettagliPrescrInviiErogato") = CStr(items.Length)
        For i = 0 To items.Length - 1
            c.OutputArray("codProdPrest", i) = items(i)
            c.OutputArray("quantitaErogata", i) = "1"
        Next
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        Return c
    End Function

    Private Shared Function Stato(nre As String, cf As String, token As String) As String
        Dim c = Dem("DEMVISUALIZZAEROGATO", nre, cf, token)
        SendRequest(c)
        Return Value(Xml(c.XmlResponse), "statoProcesso")
    End Function

    <Fact>
    Public Sub SendsWhatWasDispensed()
        Dim token = NewSession()
        Dim c = Invio("1600A4000000002", "BNDMQJ27R63V701E", token, "2026-12-10 09:30:00", "90.99.9")
        ' An item that was not prescribed is refused in the reply. The prescription stays
        ' DA_EROGARE until a prescribed item is sent.
        Assert.Contains("Prestazione 90.99.9 non prescritta", c.XmlResponse)
        Assert.Equal("DA_EROGARE", Stato("1600A4000000002", "BNDMQJ27R63V701E", token))
        c = Invio("1600A4000000002", "BNDMQJ27R63V701E", token, "2026-12-10 09:30:00", "90.44.3")
        Assert.Equal("0000", Value(Xml(c.XmlResponse), "codEsitoInserimento"))
        Assert.Equal("EROGATA", Stato("1600A4000000002", "BNDMQJ27R63V701E", token))
    End Sub

    <Fact>
    Public Sub SuspendsADispensing()
        Dim token = NewSession()
        Dim c = Dem("DEMSOSPENDIEROGATO", "1600A4000000003", "VRZDRA69T59F521T", token)
        SendRequest(c)
        ' After the suspension, the reading shows SOSPESA.
        Assert.Equal("0000", Value(Xml(c.XmlResponse), "codEsitoSospensione"))
        Assert.Equal("SOSPESA", Stato("1600A4000000003", "VRZDRA69T59F521T", token))
    End Sub

    <Fact>
    Public Sub CancelsOnlyWhatWasSent()
        Dim token = NewSession()
        Dim c = Dem("DEMANNULLAEROGATO", "1600A4000000004", "VRZDRA69T59F521T", token)
        SendRequest(c)
        ' Cancelling before anything was sent is refused. After a sending, the cancellation
        ' succeeds and the state returns to DA_EROGARE.
        Assert.Contains("Nessuna erogazione da annullare", c.XmlResponse)
        Invio("1600A4000000004", "VRZDRA69T59F521T", token, "2026-12-11 10:00:00", "90.62.2")
        c = Dem("DEMANNULLAEROGATO", "1600A4000000004", "VRZDRA69T59F521T", token)
        SendRequest(c)
        Assert.Equal("0000", Value(Xml(c.XmlResponse), "codEsitoAnnullamento"))
        Assert.Equal("DA_EROGARE", Stato("1600A4000000004", "VRZDRA69T59F521T", token))
    End Sub

    <Fact>
    Public Sub MonthlyReportIsExtracted()
        Dim token = NewSession()
        Invio("1600A4000000005", "RSRLWX43Y41X667P", token, "2026-11-03 08:15:00", "90.44.3")
        Dim c = Ctl("DEMREPORTEROGATOMENSILE", "/dem")
        c.InputField("annoMese") = "202611"
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        ' The extraction leaves the CSV in Report_Erogato, under a folder named after the month.
        ' Each line holds NRE;fiscal code;item code;quantity;dispensing time.
        Dim csv = Path.Combine(CurDir(), "Report_Erogato", "202611", "erogato_202611.csv")
        Assert.Contains("1600A4000000005;RSRLWX43Y41X667P;90.44.3;1;2026-11-03 08:15:00", File.ReadAllText(csv))
        ' The same month asked again replaces what was extracted.
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        ' The second request replaces what was extracted, and no zip is left in the current
        ' folder.
        Assert.False(File.Exists(Path.Combine(CurDir(), "Report202611.zip")))
        ' The extracted folder is removed so the next run starts clean.
        Directory.Delete(Path.Combine(CurDir(), "Report_Erogato", "202611"), True)
    End Sub

    <Fact>
    Public Sub SerologyTestIsInsertedAndCancelledOnce()
        Dim c = Ctl("INSERIMENTOTAMPONE", "/sierologico")
        c.InputField("cfAssistito") = "RSRLWX43Y41X667P"
        c.InputField("dataEsecuzioneTestSierologico") = "2026-12-01"
        c.InputField("opzioniRequest.chiave") = "tipoTest"
        c.InputField("opzioniRequest.valore") = "RAPIDO"
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        Dim doc = Xml(c.XmlResponse)
        Assert.Equal("0", Value(doc, "esito"))
        Assert.Equal("RAPIDO", Value(doc, "valore"))
        Dim protocollo = Value(doc, "protocolloTransazione")
        ' The same protocol is cancelled twice. The first cancel gives esito 0 and the second
        ' esito 1.
        For Each atteso In {"0", "1"}
            Dim d = Ctl("CANCELLAZIONETAMPONE", "/sierologico")
            d.InputField("protocolloTransazione") = protocollo
            SendRequest(d)
            Assert.Equal(atteso, Value(Xml(d.XmlResponse), "esito"))
        Next
    End Sub

    <Fact>
    Public Sub ErrorPaths_WrongPassword_NoSession_NothingListening()
        Dim c = Ctl("DEMRICIDSESSION", "/a2f", "sbagliata")
        c.InputField("identificativo.valore") = "PRTLRT70A01F839Z"
        SendRequest(c)
        Assert.True(c.SendError)
        ' A wrong password fails the call itself, and the message starts with "Errore su invio
        ' richiesta".
        Assert.StartsWith("Errore su invio richiesta", c.SendErrorMessage)
        c = Dem("DEMVISUALIZZAEROGATO", "1600A4000000001", "RSRLWX43Y41X667P", "sessione-inesistente")
        SendRequest(c)
        Assert.True(c.SendError)
        ' An unknown session makes the call fail. The service's text about the two-factor session
        ' reaches SendErrorMessage.
        Assert.Contains("Sessione 2FA non valida o scaduta", c.SendErrorMessage)
        c = Dem("DEMVISUALIZZAEROGATO", "1600A4000000001", "RSRLWX43Y41X667P", "x")
        ' Port 1 on loopback has nothing listening, so the send fails outright.
        c.Endpoint = "https://127.0.0.1:1/dem"
        SendRequest(c)
        Assert.True(c.SendError)
    End Sub
End Class
