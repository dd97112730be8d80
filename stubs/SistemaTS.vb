' Serves three routes behind Basic authorization, sharing in-memory dictionaries guarded by one
' lock. On /a2f, CreateAuthReq issues a random token valid for SessionMinutes, and CheckTokenReq
' reports it through Session, which treats unknown or expired tokens as absent. On /dem, every
' request except ReportErogatoMensileRichiesta needs a live token as "Bearer <token>" in
' Authorization2F. Each prescription comes from the server's data document and starts as
' DA_EROGARE when Stato has no entry for it. From that state, Invio, whose items must all be
' prescribed, makes it EROGATA and Sospendi makes it SOSPESA. Annulla drops a recorded dispensing
' and its state, which makes it DA_EROGARE again. Report zips a CSV of the stored dispensings
' whose dataSpedizione starts with the requested month. On /sierologico, tests get "PRT" plus a
' six-digit running count. Cancelling a test only sets its entry to Nothing, so the count and the
' protocols keep growing.
Imports ZennoVo

''' <summary>
''' Stand-in for the Sistema TS services of group 1: the two-factor authentication service (A2F:
''' create, checkToken) on /a2f, the DEM dispensing services (visualizza, invio, sospendi,
''' annulla, report mensile) on /dem, and the serology test services (inserimento,
''' cancellazione) on /sierologico. Every call needs the HTTP Basic credentials the server was
''' started with; the DEM calls also need a live 2FA session in the Authorization2F header.
''' </summary>
Public Module SistemaTS
    Private ReadOnly Lock As New Object
    ''' <summary>token -> (identificativo, start, end)</summary>
    Private ReadOnly Sessions As New Dictionary(Of String, Tuple(Of String, Date, Date))
    ''' <summary>nre -> state: "DA_EROGARE", "SOSPESA", "EROGATA"</summary>
    Private ReadOnly Stato As New Dictionary(Of String, String)
    ''' <summary>nre -> what was dispensed</summary>
    Private ReadOnly Erogati As New Dictionary(Of String, InvioErogato.InvioErogatoRichiesta)
    ''' <summary>protocol -> the serology test inserted, Nothing once cancelled</summary>
    Private ReadOnly Tests As New Dictionary(Of String, SR_COV19_STS_Inserimento.InserimentoTestSierologicoRichiesta)
    Public Const SessionMinutes As Integer = 60

    Public Sub Register()
        Server.Route("/a2f", AddressOf A2F)
        Server.Route("/dem", AddressOf Dem)
        Server.Route("/sierologico", AddressOf Sierologico)
    End Sub

    Private Function A2F(req As Request) As Response
        If Not Authorized(req) Then Return Unauthorized()
        Dim body = BodyOf(req)
        Const ns = "http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it"
        Select Case body.Name.LocalName
            Case "CreateAuthReq"
                Dim r = FromXml(Of A2FAuthService1.CreateAuthReq)(body)
                Dim res As New A2FAuthService1.CreateAuthRes
                If r.identificativo Is Nothing OrElse r.identificativo.valore = "" Then
                    res.codEsito = "001"
                    res.errori = {New A2FAuthService1.errore With {.codEsito = "E01", .descrEsito = "Identificativo mancante"}}
                Else
                    Dim token = Guid.NewGuid().ToString("N")
                    SyncLock Lock
                        Sessions(token) = Tuple.Create(r.identificativo.valore, Now, Now.AddMinutes(SessionMinutes))
                    End SyncLock
                    res.codEsito = "000"
                    res.info = New A2FAuthService1.info With {.chiave = "token", .valore = token}
                End If
                Return ReplyTo(body, ToXml(res, "CreateAuthRes", ns))
            Case "CheckTokenReq"
                Dim r = FromXml(Of A2FAuthService1.CheckTokenReq)(body)
                Dim res As New A2FAuthService1.CheckTokenRes With {.infoToken = New A2FAuthService1.infoToken}
                Dim s = Session(r.token)
                If s Is Nothing Then
                    res.codEsito = "002"
                    res.errori = {New A2FAuthService1.errore With {.codEsito = "E02", .descrEsito = "Token non valido o scaduto"}}
                    res.infoToken.descrizione = "Token non valido"
                Else
                    res.codEsito = "000"
                    res.infoToken.stato = 1
                    res.infoToken.descrizione = "Token valido per " & s.Item1
                    res.infoToken.dataInizioValidita = s.Item2
                    res.infoToken.dataFineValidita = s.Item3
                End If
                Return ReplyTo(body, ToXml(res, "CheckTokenRes", ns))
        End Select
        Return Fault("Client", "Operazione sconosciuta: " & body.Name.LocalName)
    End Function

    Private Function Session(token As String) As Tuple(Of String, Date, Date)
        SyncLock Lock
            Dim s As Tuple(Of String, Date, Date) = Nothing
            If token IsNot Nothing AndAlso Sessions.TryGetValue(token, s) AndAlso s.Item3 > Now Then Return s
        End SyncLock
        Return Nothing
    End Function

    Private Function Prescrizione(nre As String) As XElement
        Return Server.Data.Root.Element("dem").Elements("prescrizione").FirstOrDefault(Function(p) p.@nre = nre)
    End Function

    Private Function Dem(req As Request) As Response
        If Not Authorized(req) Then Return Unauthorized()
        Dim body = BodyOf(req)
        Dim mfa = req.Header("Authorization2F")
        If mfa Is Nothing OrElse Not mfa.StartsWith("Bearer ") OrElse Session(mfa.Substring(7)) Is Nothing Then
            If Not body.Name.LocalName = "ReportErogatoMensileRichiesta" Then Return Fault("Client", "Sessione 2FA non valida o scaduta")
        End If
        SyncLock Lock
            Select Case body.Name.LocalName
                Case "VisualizzaErogatoRichiesta" : Return Visualizza(body, FromXml(Of VisualizzaErogato.VisualizzaErogatoRichiesta)(body))
                Case "InvioErogatoRichiesta" : Return Invio(body, FromXml(Of InvioErogato.InvioErogatoRichiesta)(body))
                Case "SospendiErogatoRichiesta" : Return Sospendi(body, FromXml(Of SospendiErogato.SospendiErogatoRichiesta)(body))
                Case "AnnullaErogatoRichiesta" : Return Annulla(body, FromXml(Of AnnullaErogato.AnnullaErogatoRichiesta)(body))
                Case "ReportErogatoMensileRichiesta" : Return Report(body, FromXml(Of ReportErogatoMensile.ReportErogatoMensileRichiesta)(body))
            End Select
        End SyncLock
        Return Fault("Client", "Operazione sconosciuta: " & body.Name.LocalName)
    End Function

    Private Function StatoDi(nre As String) As String
        Return If(Stato.ContainsKey(nre), Stato(nre), "DA_EROGARE")
    End Function

    ''' <summary>The prescription as it stands, or the reason it cannot be read.</summary>
    Private Function Verifica(nre As String, cf As String) As String
        Dim p = Prescrizione(nre)
        If p Is Nothing Then Return "Ricetta " & nre & " non trovata"
        If p.@cfAssistito <> cf Then Return "Codice fiscale assistito non corrispondente"
        Return Nothing
    End Function

    Private Function Visualizza(body As XElement, r As VisualizzaErogato.VisualizzaErogatoRichiesta) As Response
        Const ns = "http://visualizzaerogatoricevuta.xsd.dem.sanita.finanze.it"
        Dim res As New VisualizzaErogato.VisualizzaErogatoRicevuta With {.nre = r.nre, .cfAssistito = r.cfAssistito}
        Dim err = Verifica(r.nre, r.cfAssistito)
        If err IsNot Nothing Then
            res.codEsitoVisualizzazione = "9999"
            res.ElencoErroriRicette = {New VisualizzaErogato.erroreRicettaType With {.codEsito = "9999", .esito = err, .tipoErrore = "E"}}
            Return ReplyTo(body, ToXml(res, "VisualizzaErogatoRicevuta", ns))
        End If
        res.codEsitoVisualizzazione = "0000"
        res.statoProcesso = StatoDi(r.nre)
        Dim x = ToXml(res, "VisualizzaErogatoRicevuta", ns)
        Dim tipo As XNamespace = "http://tipodati.xsd.dem.sanita.finanze.it"
        x.Add(New XElement(x.Name.Namespace + "ElencoDettagliPrescrVisualErogato",
                From i In Prescrizione(r.nre).Elements("item")
                Select New XElement(tipo + "DettaglioPrescrizioneVisualErogato",
                    New XElement(tipo + "codProdPrest", i.@codProdPrest),
                    New XElement(tipo + "descrProdPrest", i.@descrProdPrest),
                    New XElement(tipo + "quantita", i.@quantita))))
        Return ReplyTo(body, x)
    End Function

    Private Function Invio(body As XElement, r As InvioErogato.InvioErogatoRichiesta) As Response
        Dim res As New InvioErogato.InvioErogatoRicevuta With {.nre = r.nre, .dataRicezione = Now.ToString("yyyy-MM-dd HH:mm:ss")}
        Dim err = Verifica(r.nre, r.cfAssistito)
        If err Is Nothing AndAlso StatoDi(r.nre) <> "DA_EROGARE" Then err = "Ricetta in stato " & StatoDi(r.nre)
        If err Is Nothing AndAlso (r.ElencoDettagliPrescrInviiErogato Is Nothing OrElse r.ElencoDettagliPrescrInviiErogato.Length = 0) Then err = "Nessuna prestazione erogata"
        If err Is Nothing Then
            Dim prescritte = Prescrizione(r.nre).Elements("item").Select(Function(i) i.@codProdPrest).ToList()
            Dim estranea = r.ElencoDettagliPrescrInviiErogato.FirstOrDefault(Function(d) Not prescritte.Contains(d.codProdPrest))
            If estranea IsNot Nothing Then err = "Prestazione " & estranea.codProdPrest & " non prescritta"
        End If
        If err IsNot Nothing Then
            res.codEsitoInserimento = "9999"
            res.ElencoErroriRicette = {New InvioErogato.erroreRicettaType With {.codEsito = "9999", .esito = err, .tipoErrore = "E"}}
        Else
            Erogati(r.nre) = r
            Stato(r.nre) = "EROGATA"
            res.codEsitoInserimento = "0000"
            res.codAutenticazione = "AUT" & Math.Abs(r.nre.GetHashCode() Mod 1000000).ToString("000000")
        End If
        Return ReplyTo(body, ToXml(res, "InvioErogatoRicevuta", "http://invioerogatoricevuta.xsd.dem.sanita.finanze.it"))
    End Function

    Private Function Sospendi(body As XElement, r As SospendiErogato.SospendiErogatoRichiesta) As Response
        Dim res As New SospendiErogato.SospendiErogatoRicevuta With {.nre = r.nre, .dataRicezione = Now.ToString("yyyy-MM-dd HH:mm:ss")}
        Dim err = Verifica(r.nre, r.cfAssistito)
        If err Is Nothing AndAlso StatoDi(r.nre) <> "DA_EROGARE" Then err = "Ricetta in stato " & StatoDi(r.nre)
        If err IsNot Nothing Then
            res.codEsitoSospensione = "9999"
            res.ElencoErroriRicette = {New SospendiErogato.erroreRicettaType With {.codEsito = "9999", .esito = err, .tipoErrore = "E"}}
        Else
            Stato(r.nre) = "SOSPESA"
            res.codEsitoSospensione = "0000"
        End If
        Return ReplyTo(body, ToXml(res, "SospendiErogatoRicevuta", "http://sospendierogatoricevuta.xsd.dem.sanita.finanze.it"))
    End Function

    Private Function Annulla(body As XElement, r As AnnullaErogato.AnnullaErogatoRichiesta) As Response
        Dim res As New AnnullaErogato.AnnullaErogatoRicevuta With {.nre = r.nre, .dataRicezione = Now.ToString("yyyy-MM-dd HH:mm:ss")}
        Dim err = Verifica(r.nre, r.cfAssistito)
        If err Is Nothing AndAlso Not Erogati.ContainsKey(r.nre) Then err = "Nessuna erogazione da annullare per " & r.nre
        If err IsNot Nothing Then
            res.codEsitoAnnullamento = "9999"
            res.ElencoErroriRicette = {New AnnullaErogato.erroreRicettaType With {.codEsito = "9999", .esito = err, .tipoErrore = "E"}}
        Else
            Erogati.Remove(r.nre)
            Stato.Remove(r.nre)
            res.codEsitoAnnullamento = "0000"
        End If
        Return ReplyTo(body, ToXml(res, "AnnullaErogatoRicevuta", "http://annullaerogatoricevuta.xsd.dem.sanita.finanze.it"))
    End Function

    ''' <summary>The month's dispensings (by dataSpedizione, yyyy-MM-dd...) as a zipped CSV.</summary>
    Private Function Report(body As XElement, r As ReportErogatoMensile.ReportErogatoMensileRichiesta) As Response
        Dim res As New ReportErogatoMensile.ReportErogatoMensileRicevuta With {.annoMese = r.annoMese}
        If r.annoMese Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(r.annoMese, "^\d{6}$") Then
            res.codEsito = "9999"
            res.ElencoErroriRicette = {New ReportErogatoMensile.erroreRicettaType With {.codEsito = "9999", .esito = "annoMese non valido", .tipoErrore = "E"}}
            Return ReplyTo(body, ToXml(res, "ReportErogatoMensileRicevuta", "http://reporterogatomensilericevuta.xsd.dem.sanita.finanze.it"))
        End If
        Dim mese = r.annoMese.Substring(0, 4) & "-" & r.annoMese.Substring(4, 2)
        Dim csv As New StringBuilder("nre;cfAssistito;codProdPrest;quantitaErogata;dataSpedizione" & vbCrLf)
        For Each e In Erogati.Values.Where(Function(v) If(v.dataSpedizione, "").StartsWith(mese))
            For Each d In e.ElencoDettagliPrescrInviiErogato
                csv.Append(String.Join(";", e.nre, e.cfAssistito, d.codProdPrest, d.quantitaErogata, e.dataSpedizione) & vbCrLf)
            Next
        Next
        res.codEsito = "0000"
        res.fileCSV = Zip("erogato_" & r.annoMese & ".csv", csv.ToString())
        Dim x = ToXml(res, "ReportErogatoMensileRicevuta", "http://reporterogatomensilericevuta.xsd.dem.sanita.finanze.it")
        ' The control looks the file up by its prefixed name.
        x.Add(New XAttribute(XNamespace.Xmlns + "SANITA", x.Name.NamespaceName))
        Return ReplyTo(body, x)
    End Function

    Public Function Zip(name As String, content As String) As Byte()
        Using ms As New MemoryStream
            Using z As New System.IO.Compression.ZipArchive(ms, System.IO.Compression.ZipArchiveMode.Create, True)
                Using w As New StreamWriter(z.CreateEntry(name).Open())
                    w.Write(content)
                End Using
            End Using
            Return ms.ToArray()
        End Using
    End Function

    Private Function Sierologico(req As Request) As Response
        If Not Authorized(req) Then Return Unauthorized()
        Dim body = BodyOf(req)
        SyncLock Lock
            Select Case body.Name.LocalName
                Case "InserimentoTestSierologicoRichiesta"
                    Dim r = FromXml(Of SR_COV19_STS_Inserimento.InserimentoTestSierologicoRichiesta)(body)
                    Dim res As New SR_COV19_STS_Inserimento.InserimentoTestSierologicoRicevuta With {.timestamp = Now.ToString("yyyy-MM-ddTHH:mm:ss")}
                    If r.cfAssistito = "" OrElse r.dataEsecuzioneTestSierologico = "" Then
                        res.esito = "1"
                        res.descrizioneEsito = "Campi obbligatori mancanti: cfAssistito, dataEsecuzioneTestSierologico"
                    Else
                        res.protocolloTransazione = "PRT" & (Tests.Count + 1).ToString("000000")
                        Tests(res.protocolloTransazione) = r
                        res.esito = "0"
                        res.descrizioneEsito = "Test registrato per " & r.cfAssistito
                    End If
                    Dim x = ToXml(res, "InserimentoTestSierologicoRicevuta", "http://inserimentotestsierologicoricevuta.xsd.sanita.finanze.it")
                    For Each o In If(r.OpzioniRequest, {})
                        x.Add(New XElement(x.Name.Namespace + "OpzioniResponse", New XElement(x.Name.Namespace + "chiave", o.chiave), New XElement(x.Name.Namespace + "valore", o.valore)))
                    Next
                    Return ReplyTo(body, x)
                Case "CancellazioneTestSierologicoRichiesta"
                    Dim r = FromXml(Of SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRichiesta)(body)
                    Dim res As New SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRicevuta With {.protocolloTransazione = r.protocolloTransazione, .timestamp = Now.ToString("yyyy-MM-ddTHH:mm:ss")}
                    If r.protocolloTransazione Is Nothing OrElse Not Tests.ContainsKey(r.protocolloTransazione) OrElse Tests(r.protocolloTransazione) Is Nothing Then
                        res.esito = "1"
                        res.descrizioneEsito = "Protocollo non trovato o già cancellato"
                    Else
                        Tests(r.protocolloTransazione) = Nothing
                        res.esito = "0"
                        res.descrizioneEsito = "Test cancellato"
                    End If
                    Return ReplyTo(body, ToXml(res, "CancellazioneTestSierologicoRicevuta", "http://cancellazionetestsierologicoricevuta.xsd.sanita.finanze.it"))
            End Select
        End SyncLock
        Return Fault("Client", "Operazione sconosciuta: " & body.Name.LocalName)
    End Function
End Module
