''' <summary>
''' The 730 expenses file and its outcome (group 2) through the control against
''' stubs/Sistema730.vb.
''' </summary>
Public Class Sistema730Tests
    ''' <summary>
    ''' The 730 services reuse the Sistema TS control setup: the same https base, user and password.
    ''' </summary>
    Private Shared Function Ctl(service As String, path As String) As ZennoVo.InteropUserControl
        Return SistemaTSTests.Ctl(service, path)
    End Function

    ''' <summary>
    ''' Takes the first element with the given local name, whatever its namespace. First throws if
    ''' there is none.
    ''' </summary>
    Private Shared Function Value(xml As String, name As String) As String
        Return XDocument.Parse(xml).Descendants().First(Function(e) e.Name.LocalName = name).Value
    End Function

    ''' <summary>
    ''' A new folder under temp for each call, so files from one send or receipt never mix with
    ''' another's.
    ''' </summary>
    Private Shared Function Dir() As String
        Dim d = Path.Combine(Path.GetTempPath(), "zennovo730-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>Sends a file of 80 records (some KB: Mono's client puts it in a MIME part of
    ''' its own), the 41st of them wrong; gives its protocol.</summary>
    Private Shared Function Invia(pincode As String) As ZennoVo.InteropUserControl
        Dim d = Dir()
        ' There are 80 records, and record i has an amount of i plus .50. Record 41 has an invalid
        ' fiscal code and a non-numeric amount, which makes the 80 sent, 79 accepted and 1 error
        ' seen later.
        Dim righe = Enumerable.Range(1, 80).Select(Function(i) If(i = 41, "XYZ;2026-03-03;abc;SR", "RSSMRA80A01H501U;2026-03-01;" & i & ".50;SR"))
        File.WriteAllText(Path.Combine(d, "spese.txt"), String.Join(vbLf, righe) & vbLf)
        Dim c = Ctl("INVIOFILE730", "/730/invio")
        ' The control reads the file from the folder in WSFilePath and the name in WsFileName when
        ' it sends.
        c.WSFilePath = d
        c.WsFileName = "spese.txt"
        c.PinCodeCifrato = pincode
        c.InputField("cfProprietario") = "PRTLRT70A01F839Z"
        c.InputField("codiceRegione") = "160"
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        Return c
    End Function

    <Fact>
    Public Sub SendsTheFileAndGetsAProtocol()
        Dim c = Invia("PINCIFRATO0123456789")
        Assert.Equal("000", Value(c.XmlResponse, "codiceEsito"))
        Assert.Matches("^24\d{10}$", Value(c.XmlResponse, "protocollo"))
        ' dimensioneFileAllegato in the reply equals the file's length in bytes, so the whole file
        ' arrived.
        Assert.Equal(New FileInfo(Path.Combine(c.WSFilePath, "spese.txt")).Length.ToString(), Value(c.XmlResponse, "dimensioneFileAllegato"))
        Assert.Contains("PRTLRT70A01F839Z", c.XmlRequest)
        ' A wrong pincode does not set SendError, which Invia checks. The refusal shows only as
        ' descriptive text in the reply.
        c = Invia("PINSBAGLIATO")
        Assert.Equal("Pincode inviante non valido", Value(c.XmlResponse, "descrizioneEsito"))
    End Sub

    ''' <summary>
    ''' WSFilePath gets a trailing "/" here. The returned CSV or PDF is written to that folder under
    ''' the name in WsFileName.
    ''' </summary>
    Private Shared Function Ricevuta(service As String, path As String, protocollo As String, dir As String, Optional pinCode As String = "PINCIFRATO0123456789") As ZennoVo.InteropUserControl
        Dim c = Ctl(service, path)
        c.InputField("pinCode") = pinCode
        c.InputField("protocollo") = protocollo
        c.WSFilePath = dir & "/"
        c.WsFileName = "ricevuta"
        SendRequest(c)
        Assert.False(c.SendError, c.SendErrorMessage)
        Return c
    End Function

    <Fact>
    Public Sub OutcomeOfTheSending()
        Dim protocollo = Value(Invia("PINCIFRATO0123456789").XmlResponse, "protocollo")
        Dim c = Ricevuta("RICEVUTA730TXT", "/730/esito", protocollo, Dir())
        Assert.Equal("80", Value(c.XmlResponse, "nInviati"))
        Assert.Equal("79", Value(c.XmlResponse, "nAccolti"))
        Assert.Equal("1", Value(c.XmlResponse, "nErrori"))
    End Sub

    <Fact>
    Public Sub CsvAndPdfWrittenWhereTheHostAsked()
        Dim protocollo = Value(Invia("PINCIFRATO0123456789").XmlResponse, "protocollo")
        Dim d = Dir()
        Ricevuta("RICEVUTA730CSV", "/730/csv", protocollo, d)
        ' The CSV has a header and one line per rejected record, naming record 41 and its error.
        Assert.Equal("riga;errore" & vbCrLf & "41;Codice fiscale cittadino non valido" & vbCrLf, File.ReadAllText(Path.Combine(d, "ricevuta")))
        ' The PDF receipt is written to the same path and replaces the CSV.
        Ricevuta("RICEVUTA730PDF", "/730/pdf", protocollo, d)
        Dim pdf = File.ReadAllText(Path.Combine(d, "ricevuta"))
        Assert.StartsWith("%PDF-1.4", pdf)
        Assert.Contains("protocollo " & protocollo & " file spese.txt proprietario PRTLRT70A01F839Z record 80 errori 1", pdf)
    End Sub

    <Fact>
    Public Sub UnknownProtocolOrWrongPincodeWritesNoFile_MissingFileSendsNothing()
        Dim d = Dir()
        ' An unknown protocol answers with esitoChiamata 1 and the reason, and writes no file.
        Dim c = Ricevuta("RICEVUTA730PDF", "/730/pdf", "249999999999", d)
        Assert.Equal("1", Value(c.XmlResponse, "esitoChiamata"))
        Assert.Contains("Protocollo non trovato", c.XmlResponse)
        Dim protocollo = Value(Invia("PINCIFRATO0123456789").XmlResponse, "protocollo")
        c = Ricevuta("RICEVUTA730CSV", "/730/csv", protocollo, d, "PINSBAGLIATO")
        Assert.Equal("1", Value(c.XmlResponse, "esitoChiamata"))
        Assert.Contains("Pincode non valido", c.XmlResponse)
        ' The folder stays empty after both refused requests.
        Assert.Empty(Directory.GetFiles(d))
        c = Ctl("INVIOFILE730", "/730/invio")
        c.WSFilePath = d
        c.WsFileName = "assente.txt"
        ' The exception comes wrapped in TargetInvocationException because SendRequest reaches the
        ' control through reflection. A missing file throws before any request is built.
        Dim ex = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() SendRequest(c))
        Assert.IsType(Of FileNotFoundException)(ex.InnerException)
        Assert.Null(c.XmlRequest)
    End Sub
End Class
