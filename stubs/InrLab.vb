''' <summary>
''' Stand-in for the INR lab service of group 6 (ILabService: NotifyINREvent, UploadINRResult) on
''' /inr, over HTTPS and over plain HTTP. It knows the patients and prescriptions of data.xml,
''' keeps the events and results of the run, and counts the INR items each result uses against
''' the prescription's.
''' </summary>
Public Module InrLab
    Private ReadOnly Lock As New Object
    Private ReadOnly Eventi As New List(Of String)
    ''' <summary>prescription id -> INR items used by the results received</summary>
    Private ReadOnly Usati As New Dictionary(Of String, Integer)
    Private ReadOnly Tempuri As XNamespace = "http://tempuri.org/"
    Private ReadOnly Models As XNamespace = "http://schemas.datacontract.org/2004/07/InteropService.Models"

    Public Sub Register()
        Server.Route("/inr", AddressOf Lab)
    End Sub

    Private Function Campo(el As XElement, ParamArray path As String()) As String
        For Each p In path
            If el Is Nothing Then Return Nothing
            el = el.Elements().FirstOrDefault(Function(e) e.Name.LocalName = p)
        Next
        Return el?.Value
    End Function

    ''' <summary>The patient of data.xml the PatientID names (by the NSS or MPI it gives, with the surname).</summary>
    Private Function Paziente(par As XElement) As XElement
        Dim nss = Campo(par, "PatientID", "NSS"), mpi = Campo(par, "PatientID", "MPI"), cognome = Campo(par, "PatientID", "Surname")
        Return Server.Data.Root.Element("inr").Elements("paziente").FirstOrDefault(
            Function(p) ((nss <> "" AndAlso p.@nss = nss) OrElse (mpi <> "" AndAlso p.@mpi = mpi)) AndAlso String.Equals(p.@cognome, cognome, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function Lab(req As Request) As Response
        Dim body = BodyOf(req)
        Dim par = body.Elements().First()
        Dim errore As String = Nothing
        Dim paz = Paziente(par)
        SyncLock Lock
            If paz Is Nothing Then
                errore = "Paziente sconosciuto"
            ElseIf body.Name.LocalName = "NotifyINREvent" Then
                Eventi.Add(paz.@nss)
            ElseIf body.Name.LocalName = "UploadINRResult" Then
                Dim id = Campo(par, "Prescription", "ID")
                Dim presc = paz.Elements("prescrizione").FirstOrDefault(Function(p) p.@id = id)
                If presc Is Nothing Then
                    errore = "Prescrizione " & id & " non trovata per il paziente"
                ElseIf Campo(par, "Prescription", "INRItemsCount") <> presc.@items Then
                    errore = "Numero di controlli INR non corrispondente alla prescrizione"
                ElseIf If(Usati.ContainsKey(id), Usati(id), 0) >= CInt(presc.@items) Then
                    errore = "Prescrizione " & id & " esaurita"
                Else
                    Usati(id) = If(Usati.ContainsKey(id), Usati(id), 0) + 1
                End If
            Else
                Return Fault("Client", "Operazione sconosciuta: " & body.Name.LocalName)
            End If
        End SyncLock
        Return Reply(New XElement(Tempuri + (body.Name.LocalName & "Response"),
                        New XElement(Tempuri + (body.Name.LocalName & "Result"), New XAttribute(XNamespace.Xmlns + "a", Models),
                            New XElement(Models + "ErrorMessage", errore),
                            New XElement(Models + "Success", If(errore Is Nothing, "true", "false")))))
    End Function
End Module
