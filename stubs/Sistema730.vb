' Answers the four 730 routes that Register installs, and each handler first checks Basic
' authorization and then reads the SOAP body. InviaFile takes the document from the MTOM part an
' Include element points to, or else from inline base64. It rejects a wrong pincode or an empty
' file. Otherwise it checks each non-empty line for four fields, a 16-character first field and an
' invariant-culture amount in the third. It stores the 1-based numbers of failing lines under a
' new protocol, "24" plus a ten-digit running count. Esito, Csv and Pdf each check their own
' pincode and find that protocol through Trova. They then report counts, a "riga;errore" CSV of
' the stored errors, or a one-page PDF built by PdfDocument, from a dictionary kept in memory
' under one lock.
Imports ZennoVo

''' <summary>
''' Stand-in for the Sistema TS 730 services of group 2: the sending of an expenses file
''' (inviaFileMtom, on /730/invio) and its three outcome services, EsitoInvii (/730/esito),
''' DettaglioErrori (/730/csv) and RicevutaPdf (/730/pdf). Every call needs the HTTP Basic
''' credentials the server was started with; the sending and its outcomes need the pincode of
''' data.xml. The file travels inline or, as MTOM, in a MIME part of its own. A record of the file
''' is one line "cfCittadino;dataPagamento;importo;tipoSpesa".
''' </summary>
Public Module Sistema730
    Private Class Invio
        Public Protocollo, NomeFile, Proprietario, Data As String
        Public Inviati As Integer
        Public Errori As New List(Of String)
    End Class
    Private ReadOnly Lock As New Object
    Private ReadOnly Invii As New Dictionary(Of String, Invio)

    Public Sub Register()
        Server.Route("/730/invio", AddressOf InviaFile)
        Server.Route("/730/esito", AddressOf Esito)
        Server.Route("/730/csv", AddressOf Csv)
        Server.Route("/730/pdf", AddressOf Pdf)
    End Sub

    Private Function Node(body As XElement, name As String) As XElement
        Return body.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = name)
    End Function

    Private Function InviaFile(req As Request) As Response
        If Not Authorized(req) Then Return Unauthorized()
        Dim body = BodyOf(req)
        Dim res As New SR_InvioFile730.ricevutaInvio With {.nomeFileAllegato = Node(body, "nomeFileAllegato")?.Value, .dataAccoglienza = Now.ToString("yyyy-MM-dd HH:mm:ss")}
        Dim include = Node(body, "Include")
        Dim documento = If(include IsNot Nothing, Attachment(req, include.@href), Convert.FromBase64String(If(Node(body, "documento")?.Value, "")))
        res.dimensioneFileAllegato = documento.Length.ToString()
        If Node(body, "pincodeInvianteCifrato")?.Value <> Server.Data.Root.Element("sistema730").@pincode Then
            res.codiceEsito = "E01"
            res.descrizioneEsito = "Pincode inviante non valido"
        ElseIf documento.Length = 0 Then
            res.codiceEsito = "E02"
            res.descrizioneEsito = "File allegato vuoto"
        Else
            Dim inv As New Invio With {.NomeFile = res.nomeFileAllegato, .Proprietario = Node(body, "cfProprietario")?.Value, .Data = res.dataAccoglienza}
            Dim righe = Encoding.UTF8.GetString(documento).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            For i = 0 To righe.Length - 1
                Dim f = righe(i).Split(";"c)
                Dim importo As Decimal
                If f.Length <> 4 Then
                    inv.Errori.Add((i + 1) & ";Numero di campi errato")
                ElseIf f(0).Length <> 16 Then
                    inv.Errori.Add((i + 1) & ";Codice fiscale cittadino non valido")
                ElseIf Not Decimal.TryParse(f(2), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, importo) Then
                    inv.Errori.Add((i + 1) & ";Importo non numerico")
                End If
            Next
            inv.Inviati = righe.Length
            SyncLock Lock
                inv.Protocollo = "24" & (Invii.Count + 1).ToString("0000000000")
                Invii(inv.Protocollo) = inv
            End SyncLock
            res.protocollo = inv.Protocollo
            res.codiceEsito = "000"
            res.descrizioneEsito = "File accolto"
        End If
        Dim x = ToXml(res, "return", "")
        Return MtomReply(body, New XElement(XName.Get("inviaFileMtomResponse", "http://ejb.invioTelematicoSS730p.sanita.finanze.it/"), x))
    End Function

    ''' <summary>The sending a datiInput names, after its pincode is checked; else Nothing and the negative outcome.</summary>
    Private Function Trova(body As XElement, ByRef errore As String()) As Invio
        errore = {"E01", "Pincode non valido"}
        If Node(body, "pinCode")?.Value <> Server.Data.Root.Element("sistema730").@pincode Then Return Nothing
        Dim prot = Node(body, "protocollo")?.Value
        SyncLock Lock
            If prot IsNot Nothing AndAlso Invii.ContainsKey(prot) Then Return Invii(prot)
        End SyncLock
        errore = {"E10", "Protocollo non trovato"}
        Return Nothing
    End Function

    Private Function Esito(req As Request) As Response
        If Not Authorized(req) Then Return Unauthorized()
        Dim body = BodyOf(req)
        Dim errore As String() = Nothing
        Dim inv = Trova(body, errore)
        Dim res As New SR_Ricevuta730TXT.datiOutput
        If inv Is Nothing Then
            res.esitoChiamata = "1"
            res.esitiNegativi = {New SR_Ricevuta730TXT.dettaglioEsitoNegativo With {.codice = errore(0), .descrizione = errore(1)}}
        Else
            res.esitoChiamata = "0"
            res.esitiPositivi = {New SR_Ricevuta730TXT.dettaglioEsitoPositivo With {.protocollo = inv.Protocollo, .dataInvio = inv.Data, .stato = 2, .descrizione = "Elaborato",
                                 .nInviati = inv.Inviati, .nAccolti = inv.Inviati - inv.Errori.Count, .nWarnings = 0, .nErrori = inv.Errori.Count}}
        End If
        Return Wrapped(body, "EsitoInviiResponse", res)
    End Function

    Private Function Csv(req As Request) As Response
        If Not Authorized(req) Then Return Unauthorized()
        Dim body = BodyOf(req)
        Dim errore As String() = Nothing
        Dim inv = Trova(body, errore)
        Dim res As New SR_Ricevuta730CSV.datiOutput
        If inv Is Nothing Then
            res.esitoChiamata = "1"
            res.esitiNegativi = {New SR_Ricevuta730CSV.dettaglioEsitoNegativo With {.codice = errore(0), .descrizione = errore(1)}}
        Else
            res.esitoChiamata = "0"
            Dim text = "riga;errore" & vbCrLf & String.Join("", inv.Errori.Select(Function(e) e & vbCrLf))
            res.esitiPositivi = New SR_Ricevuta730CSV.esitiPositivi With {.dettagliEsito = New SR_Ricevuta730CSV.dettaglioEsitoPositivo With {.csv = Encoding.UTF8.GetBytes(text)}}
        End If
        Return Wrapped(body, "DettaglioErroriResponse", res)
    End Function

    Private Function Pdf(req As Request) As Response
        If Not Authorized(req) Then Return Unauthorized()
        Dim body = BodyOf(req)
        Dim errore As String() = Nothing
        Dim inv = Trova(body, errore)
        Dim res As New SR_Ricevuta730PDF.datiOutput
        If inv Is Nothing Then
            res.esitoChiamata = "1"
            res.esitiNegativi = {New SR_Ricevuta730PDF.dettaglioEsitoNegativo With {.codice = errore(0), .descrizione = errore(1)}}
        Else
            res.esitoChiamata = "0"
            res.esitiPositivi = New SR_Ricevuta730PDF.esitiPositivi With {.dettagliEsito = New SR_Ricevuta730PDF.dettaglioEsitoPositivo With {
                .pdf = PdfDocument("Ricevuta invio 730 protocollo " & inv.Protocollo & " file " & inv.NomeFile & " proprietario " & inv.Proprietario & " record " & inv.Inviati & " errori " & inv.Errori.Count)}}
        End If
        Return Wrapped(body, "RicevutaPdfResponse", res)
    End Function

    ''' <summary>The reply wrapper of a wrapped call, in the request wrapper's namespace.</summary>
    Private Function Wrapped(Of T)(body As XElement, name As String, res As T) As Response
        Dim x = ToXml(res, "DatiOutputRichiesta", "")
        Return Reply(New XElement(body.Name.Namespace + name, x))
    End Function

    ''' <summary>A one-page PDF that shows text.</summary>
    Public Function PdfDocument(text As String) As Byte()
        Dim content = "BT /F1 11 Tf 40 800 Td (" & text.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") Tj ET"
        Dim objs = {"<< /Type /Catalog /Pages 2 0 R >>",
                    "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                    "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
                    "<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream",
                    "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
        Dim sb As New StringBuilder("%PDF-1.4" & vbLf)
        Dim offsets As New List(Of Integer)
        For i = 0 To objs.Length - 1
            offsets.Add(sb.Length)
            sb.Append((i + 1) & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref = sb.Length
        sb.Append("xref" & vbLf & "0 " & (objs.Length + 1) & vbLf & "0000000000 65535 f " & vbLf)
        For Each o In offsets
            sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
        Next
        sb.Append("trailer" & vbLf & "<< /Size " & (objs.Length + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        Return Encoding.ASCII.GetBytes(sb.ToString())
    End Function
End Module
