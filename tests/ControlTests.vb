''' <summary>
''' The licence and the routing rules every job rests on.
''' </summary>
Public Class ControlTests
    ''' <summary>
    ''' Send checks the licence before it builds anything. With no valid key it shows exactly one
    ''' message and leaves XmlRequest null and SendError false, so a refused send is not reported as
    ''' a failed call.
    ''' </summary>
    <Fact>
    Public Sub SendRefusesWithoutValidKeyOrAfterExpiry()
        Dim ctl = NewControl("DEMRICIDSESSION")
        ' Port 1 on loopback has nothing listening. If the licence check let the call through,
        ' XmlRequest or SendError would change and the assertions below would catch it.
        ctl.Endpoint = "https://127.0.0.1:1/nessuno"
        Dim texts = WithMsgBoxes(Sub() ctl.Send())
        Assert.Equal({"Licenza d'uso non abilitata!"}, texts)
        Assert.Null(ctl.XmlRequest)
        Assert.False(ctl.SendError)
        ' An expiry of yesterday must also stop Send before a request exists. Only the number of
        ' messages is checked here, not their text.
        ctl.appDataScadenza = Date.Today.AddDays(-1)
        texts = WithMsgBoxes(Sub() ctl.Send())
        Assert.Single(texts)
        Assert.Null(ctl.XmlRequest)
    End Sub

    <Fact>
    Public Sub GroupWithoutItsOptionIsRefused()
        Dim ctl = NewControl("DEMRICIDSESSION")
        ' With only "730" enabled, the session service's group is refused. The second half swaps
        ' this round: a 730 service is refused when only "SAR" is enabled.
        ctl.appOptions = "730"
        ctl.Endpoint = "https://127.0.0.1:1/nessuno"
        Assert.Equal({"Servizio non abilitato su Licenza d'uso!"}, SendRequest(ctl))
        Assert.Null(ctl.XmlRequest)
        ctl.ServiceName = "RICEVUTA730TXT"
        ctl.appOptions = "SAR"
        Assert.Equal({"Servizio non abilitato su Licenza d'uso!"}, SendRequest(ctl))
    End Sub

    <Fact>
    Public Sub ServiceNamePicksGroupAndWhereFieldsAreKept()
        Dim ctl = NewControl("demVisualizzaErogato")
        Assert.IsType(Of ZennoVo.VisualizzaErogato.VisualizzaErogatoRichiesta)(Field(ctl, "Richiesta"))
        Assert.IsType(Of ZennoVo.VisualizzaErogato.VisualizzaErogatoRicevuta)(Field(ctl, "Ricevuta"))
        ctl.InputField("nre") = "1600A4000000001"
        Assert.Equal("1600A4000000001", Field(ctl, "Richiesta").nre)
        Assert.Equal("1600A4000000001", ctl.InputField("nre"))

        ' An unknown name keeps the group but drops the request.
        ctl.ServiceName = "SCONOSCIUTO"
        ' Field reads a member of the control by name. GruppoWS stays at 1 from the previous
        ' service, while the request object is dropped and the input field reads back as an empty
        ' string.
        Assert.Equal(1, Field(ctl, "GruppoWS"))
        Assert.Null(Field(ctl, "Richiesta"))
        Assert.Equal("", ctl.InputField("nre"))

        ' A SAR field set on another group, before any SAR service, is not kept.
        ctl.ServiceName = "INVIOCOVID-19"
        ' A role set while a group 4 service is selected does not create datiOperatore.
        ctl.InputField("RUOLOISTITUZIONALE") = "LAB"
        Assert.Null(Field(ctl, "datiOperatore"))

        ' Group 3 keeps its fields on the control, where Send reads them.
        ctl.ServiceName = "GETPRESCRIZIONEIDENTIFICATA"
        ctl.InputField("nre") = "1600A4000000002"
        ' For group 3, InputField stores the value on the control itself (m_nre). Reading it back
        ' with "NRE" shows that field names are matched without regard to case.
        Assert.Equal("1600A4000000002", Field(ctl, "m_nre"))
        Assert.Equal("1600A4000000002", ctl.InputField("NRE"))
        Assert.IsType(Of ZennoVo.SR_SAR_Puglia.getPrescrizioneIdentificataRequestBody)(Field(ctl, "bodyRequest"))
    End Sub

    <Fact>
    Public Sub ArrayEntriesMadeByInputFieldAreFilledThroughOutputArray()
        Dim ctl = NewControl("SETREGISTRAEROGAZIONESPEC")
        ' Setting the list field to "2" creates two empty entries, which OutputArray then fills by
        ' index. Entry 0, left alone, reads back as "".
        ctl.InputField("ELENCODETTAGLIPRESCRVISUALEROGATO") = "2"
        ctl.OutputArray("CODPRODPREST", 1) = "90.62.2"
        ctl.OutputArray("QUANTITA", 1) = "3"
        Assert.Equal("90.62.2", ctl.OutputArray("CODPRODPREST", 1))
        Assert.Equal("3", ctl.OutputArray("QUANTITA", 1))
        Assert.Equal("", ctl.OutputArray("CODPRODPREST", 0))
        ' The same pattern works under a group 1 service with a mixed-case field name. The write
        ' at index 0 lands in the request object's own list.
        ctl.ServiceName = "DEMINVIOEROGATO"
        ctl.InputField("ElencoDettagliPrescrInviiErogato") = "1"
        ctl.OutputArray("codProdPrest", 0) = "90.27.1"
        Assert.Equal("90.27.1", Field(ctl, "Richiesta").ElencoDettagliPrescrInviiErogato(0).codProdPrest)
        ' An unknown array field raises no exception. It shows a message naming the field and the
        ' index.
        Assert.Equal({"Errore in scrittura campo Array: assente(0)"}, WithMsgBoxes(Sub() ctl.OutputArray("assente", 0) = "x"))
    End Sub
End Class
