' Lets a host program fill and read request fields one name at a time through the indexed
' InputField property, with GruppoWS choosing where each value lives. For three service groups the
' name is resolved by late binding against the Richiesta object, or, when it contains a dot,
' routed by ServiceName into helper objects such as Identificativo, PatientID, Prescription and
' the option arrays. For every other group the name is matched without regard to case against a
' fixed set of private fields of this control. Some names allocate a list or an array that later
' calls fill, so counts and option keys have to be set before the items that depend on them. In
' the late-bound branch a failed read returns an empty string and a failed write shows a message
' box; neither raises an error to the host.
Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

#Region "PROPERTIES"

    ''' <summary>
    ''' Entry point for the host: each set stores one request field by name, each get reads one
    ''' back. Services in groups 1, 2 and 6 keep them in the Richiesta object. Every other group
    ''' keeps them in private fields of this control.
    ''' </summary>
    Public Property InputField(FieldName As String) As String
        Get
            'Proprieta' di lettura (get)
            'verifico se è un servizio TS o TSFSE o Notificatore INR
            If Not GruppoWS = GRUPPOWS_RIDEMA_SAC And Not GruppoWS = GRUPPOWS_730 And Not GruppoWS = GRUPPOWS_BRABELOR Then
                ' UCase makes the match case-insensitive, so "nre", "Nre" and "NRE" all return
                ' m_nre. Only five names can be read back in this branch, even though the setter
                ' accepts many more.
                Select Case UCase(FieldName)
                    Case "JSONTEXT"
                        Return m_JsonText
                    Case "CERTFILEPATH"
                        Return m_CertFilePath
                    Case "CERTPASSWORD"
                        Return m_CertPassword
                    Case "CFASSISTITO"
                        Return m_cfAssistito
                    Case "NRE"
                        Return m_nre
                    Case Else
                        ' Any unmatched name warns the user and returns an empty string, so the
                        ' caller cannot tell an unknown name from a field that is really empty.
                        MsgBox("Proprietà " & FieldName & " in lettura non gestita su servizio SAR")
                        Return ""
                End Select
            Else
                Try
                    ' CallByName reads the property named FieldName on Richiesta at run time, so
                    ' any public property of that object can be read without a case here for it.
                    Return CallByName(Richiesta, FieldName, CallType.Get)
                Catch ex As Exception
                    ' Every error is swallowed here, including a missing property or an unset
                    ' Richiesta, and the host just gets an empty string.
                    Return ""
                End Try
            End If
        End Get
        Set(value As String)
            ' This is the same group test as in the getter, written with <> instead of Not =, so
            ' reads and writes always pick the same storage.
            If GruppoWS <> GRUPPOWS_RIDEMA_SAC And GruppoWS <> GRUPPOWS_730 And GruppoWS <> GRUPPOWS_BRABELOR Then
                ' Each name is upper-cased before matching, so the host may send it in any case;
                ' values are stored exactly as given.
                Select Case UCase(FieldName)
                    Case "SUBCODSTAB"
                        m_subCodStab = value
                    Case "ANNOUID"
                        m_annoUID = value
                    Case "CODUNOP"
                        m_codUnOp = value
                    Case "AMBITOSCREENING"
                        m_ambitoScreening = value
                    Case "DESCRIZIONEPRESTAZIONE"
                        m_descrizionePrestazione = value
                    Case "CODICEPRESTAZIONE"
                        m_codicePrestazione = value
                    Case "DOCUMENTOID"
                        m_documentoID = value
                    Case "RIFERIMENTOINTERNO"
                        m_riferimentoInterno = value
                    Case "TIPOPRESCRITTORE"
                        m_tipoPrescrittore = value
                    Case "CODICEAPPLICATIVO"
                        m_codiceApplicativo = value
                    Case "CODSTRUTTURA"
                        m_codStruttura = value
                    ' This name shares m_codStruttura with CODSTRUTTURA, so whichever of the two
                    ' is set last wins. It is also copied into datiOperatore when that object
                    ' exists; CODSTRUTTURA alone does not do this.
                    Case "CODICESSAEROGATORE"
                        m_codStruttura = value
                        If Not datiOperatore Is Nothing Then
                            datiOperatore.codstruttura = m_codStruttura
                        End If
                    Case "CODICESTRUTTURAEROGATRICE"
                        m_codStrutturaErogatrice = value
                    Case "CODICECUP"
                        m_CodiceCup = value
                    Case "CODPRESIDIO"
                        m_codPresidio = value
                    Case "LABCF"
                        m_labCf = value
                    Case "LABNOME"
                        m_labNome = value
                    Case "LABCOGNOME"
                        m_labCognome = value
                    Case "CODBRANCA"
                        m_codBranca = value
                    Case "ANNOMESE"
                        m_annoMese = value
                    Case "RUOLOISTITUZIONALE"
                        ' Written straight into datiOperatore, when that object exists.
                        If Not datiOperatore Is Nothing Then
                            datiOperatore.ruoloIstituzionale = value
                        End If
                    Case "DATARIFERIMENTO"
                        m_dataRif = value
                    Case "CODSTATOPRESCRIZIONE"
                        m_CodStatoPresc = value
                    Case "DESCLAB"
                        m_descLab = value
                    Case "LABID"
                        m_labId = value
                    Case "LABNOME"
                        m_labNome = value
                    Case "LUOGOESAME"
                        m_luogoEsame = value
                    Case "LUOGOTAMPONE"
                        m_luogoTampone = value
                    Case "IDCP"
                        m_idCp = value
                    Case "DESCRIZIONECP"
                        m_descCp = value
                    Case "LUOGOPRELIEVO"
                        m_luogoPrelievo = value
                    Case "RICHIESTATAMPONE"
                        m_tampRichiesta = value
                    Case "DATAEMISSIONE"
                        m_dataEmissione = value
                    Case "DATAPRELIEVO"
                        m_dataPrelievo = value
                    Case "DATAREFERTO"
                        m_dataReferto = value
                    Case "DATAEROGAZIONE"
                        m_dataErogazione = value
                    Case "DATAVALIDAZIONE"
                        m_dataValidazione = value
                    Case "DATACANCELLAZIONE"
                        m_dataCancellazione = value
                    Case "TIPOLOGIATEST"
                        m_tipologiaTest = value
                    Case "ESITO"
                        m_esito = value
                    Case "ESITOIGG"
                        m_esitoIgG = value
                    Case "ESITOIGM"
                        m_esitoIgM = value
                    Case "ESITOIGA"
                        m_esitoIgA = value
                    Case "DATAESECUZIONETAMPONE"
                        m_tampDataEsecuzione = value
                    ' This name and DATAREFERTOTAMPONE are aliases that both write
                    ' m_tampDataReferto.
                    Case "DATAESECUZIONEREFERTO"
                        m_tampDataReferto = value
                    Case "DATAREFERTOTAMPONE"
                        m_tampDataReferto = value
                    Case "ESITOTAMPONE"
                        m_tampEsito = value
                    Case "DATAESITOTAMPONE"
                        m_tampDataEsito = value
                    Case "ISOLAMENTO"
                        m_isolamento = value
                    Case "PDFFILEPATH"
                        m_pdfFilePath = value
                    Case "CERTFILEPATH"
                        m_CertFilePath = value
                    Case "CERTPASSWORD"
                        m_CertPassword = value
                    Case "JSONTEXT"
                        m_JsonText = value
                    Case "CFASSISTITO"
                        m_cfAssistito = value
                    Case "ASSNOME"
                        m_AssNome = value
                    Case "ASSCOGNOME"
                        m_AssCognome = value
                    Case "ASSGENERE"
                        m_AssGenere = value
                    Case "ASSDATANASCITA"
                        m_AssDataNascita = value
                    Case "ASSCITTANASCITA"
                        m_AssCittaNascita = value
                    Case "ASSINDIRIZZO"
                        m_AssIndirizzo = value
                    Case "ASSCITTA"
                        m_AssCitta = value
                    Case "ASSNUMEROTELEFONO"
                        m_AssNumeroTelefono = value
                    Case "NRE"
                        m_nre = value
                    Case "CFOPERATORE"
                        m_CFOperatore = value

                    ' OSCURATO and SALVANELFASCICOLO take the Italian words VERO and FALSO in any
                    ' case. For example, "vero" becomes True.
                    Case "OSCURATO"
                        Select Case UCase(value)
                            Case "VERO"
                                m_oscurato = True
                            Case "FALSO"
                                m_oscurato = False
                            Case Else
                                ' Any other text, such as "True" or "1", is assigned as it is and
                                ' left to Visual Basic's implicit conversion for the field.
                                m_oscurato = value
                        End Select
                    Case "SALVANELFASCICOLO"
                        Select Case UCase(value)
                            Case "VERO"
                                m_salvaNelFascicolo = True
                            Case "FALSO"
                                m_salvaNelFascicolo = False
                            Case Else
                                m_salvaNelFascicolo = value
                        End Select
                    Case "MAGGIORTUTELA"
                        m_Maggiortutela = value
                    Case "DATASPEDIZIONE"
                        m_dataSpedizione = value
                    Case "ELENCODETTAGLIPRESCRVISUALEROGATO"
                        ' The value here is a count, not data. For example, "3" builds a fresh
                        ' list of three blank Prestazione placeholders, and "0" leaves it empty
                        ' because the loop from 1 to 0 never runs.
                        m_PrestazioniCount = value
                        ' Any list built by an earlier call is replaced, so previously filled
                        ' entries are lost when this name is set again.
                        m_ElencoPrestazioni = New List(Of Prestazione)
                        For count As Integer = 1 To m_PrestazioniCount
                            m_ElencoPrestazioni.Add(New Prestazione("", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", 0, 0, "", "", "", ""))
                        Next
                    Case "CODANNULLAMENT"
                        m_codAnnullamento = value
                    Case "STATOESTERO"
                        m_statoEstero = value
                    Case "ISTITUZCOMPETENTE"
                        m_istituzCompetente = value
                    Case "NUMIDENTPERS"
                        m_numIdentPers = value
                    Case "NUMIDENTTESS"
                        m_numIdentTess = value
                    Case "DATANASCITAESTERO"
                        m_dataNascitaEstero = value
                    Case "SPECVERSION"
                        m_SpecVersion = value
                    Case "TOTTICKET"
                        m_totTicket = value
                    Case "FRANCHIGIA"
                        m_franchigia = value
                    Case "QUOTAFISSA"
                        m_quotaFissa = value
                    Case "TIPOOPERAZIONE"
                        m_tipoOperazione = value
                    Case "IDTICKET"
                        m_idTicket = value
                    ' Both names are accepted for the same field, m_medicoCf.
                    Case "CFMEDICO1", "MEDICOCF"
                        m_medicoCf = value
                    Case "MEDICOCOGNOME"
                        m_MedicoCognome = value
                    Case "MEDICONOME"
                        m_MedicoNome = value
                    Case "CODESENZIONE"
                        m_codEsenzione = value
                    Case "DATACOMPILAZIONE"
                        m_dataCompilazione = value
                    Case "DATASCADTESSERA"
                        m_dataScadTessera = value
                    Case Else
                        ' This branch has no Try block. Unknown names only produce a warning, and
                        ' the call returns normally without storing anything.
                        MsgBox("Proprietà: " & FieldName & " non gestita su servizio SAR")
                End Select
            Else
                Dim FieldInfo As System.Reflection.PropertyInfo
                Try
                    ' Every step from here to the end of the Try is guarded, so a missing
                    ' Richiesta or a bad property access becomes a message box instead of an
                    ' exception for the host.
                    FieldInfo = Richiesta.GetType.GetProperty(FieldName)
                    ' This comparison is case-sensitive, unlike most of the other name tests, so
                    ' the host must use this exact spelling to get the array set up.
                    If FieldName = "ElencoDettagliPrescrInviiErogato" Then
                        m_IsArray = True
                        ' The value is the number of items. VB arrays are declared by upper bound,
                        ' hence m_Count - 1: for example "2" gives indices 0 and 1, and "0" gives
                        ' an empty array.
                        m_Count = value
                        'Create Array
                        Richiesta.ElencoDettagliPrescrInviiErogato = New InvioErogato.dettaglioPrescrizioneInvioErogatoType(m_Count - 1) {}
                        ' Each slot gets a new object, so later writes to the item fields do not
                        ' find Nothing.
                        For i As Integer = 0 To m_Count - 1
                            Richiesta.ElencoDettagliPrescrInviiErogato(i) = New InvioErogato.dettaglioPrescrizioneInvioErogatoType()
                        Next i
                        ' FieldArray points at the same array object as Richiesta, so writes made
                        ' through FieldArray land in the request itself.
                        FieldArray = Richiesta.ElencoDettagliPrescrInviiErogato
                    Else
                        ' The session id is stored on the control, not on Richiesta.
                        If UCase(FieldName) = "IDSESSION" Then
                            IdSession = value
                        Else
                            m_IsArray = False

                            If Not FieldName.Contains(".") Then
                                ' A name without a dot is treated as a property of Richiesta and
                                ' set by late binding, so a new request property needs no new case
                                ' here.
                                CallByName(Richiesta, FieldName, vbSet, value)
                            Else
                                ' A dotted name is routed by ServiceName, and for each service
                                ' only the listed names are handled. Any other service or name is
                                ' ignored silently, with no message and nothing stored.
                                Select Case UCase(ServiceName)
                                    Case "DEMRICIDSESSION", "DEMVERIDSESSION"
                                        Select Case UCase(FieldName)
                                            Case "IDENTIFICATIVO.TIPO"
                                                Identificativo.tipo = value
                                            Case "IDENTIFICATIVO.VALORE"
                                                Identificativo.valore = value
                                        End Select
                                    Case "NOTIFYINREVENT", "UPLOADINRRESULT"
                                        ' These names fill the PatientID and Prescription objects
                                        ' rather than Richiesta.
                                        Select Case UCase(FieldName)
                                            Case "PATIENTID.NAME"
                                                PatientID.Name = value
                                            Case "PATIENTID.SURNAME"
                                                PatientID.Surname = value
                                            Case "PATIENTID.NSS"
                                                PatientID.NSS = value
                                            Case "PATIENTID.BIRTHDATE"
                                                PatientID.BirthDate = value
                                            Case "PATIENTID.NSS"
                                                PatientID.NSS = value
                                            Case "PATIENTID.MPI"
                                                PatientID.MPI = value
                                            Case "PRESCRIPTION.ID"
                                                Prescription.ID = value
                                            Case "PRESCRIPTION.ISSUEDATE"
                                                Prescription.IssueDate = value
                                            Case "PRESCRIPTION.DIGITAL"
                                                Prescription.Digital = value
                                            Case "PRESCRIPTION.INRITEMSCOUNT"
                                                Prescription.INRItemsCount = value
                                            Case "PRESCRIPTION.INRITEMSUSED"
                                                Prescription.INRItemsUsed = value
                                        End Select
                                    Case "INSERIMENTOTAMPONE"
                                        ' This match is case-sensitive, so the host must send
                                        ' "opzioniRequest.chiave" and "opzioniRequest.valore" with
                                        ' exactly this spelling.
                                        Select Case FieldName
                                            Case "opzioniRequest.chiave"
                                                ' Each key opens a new option: the shared index
                                                ' moves forward and ReDim Preserve grows the array
                                                ' by one slot while keeping the earlier options.
                                                OpzioniRequestIndex += 1
                                                ReDim Preserve OpzioniRequestI(OpzioniRequestIndex)
                                                OpzioniRequestI(OpzioniRequestIndex) = New SR_COV19_STS_Inserimento.opzioniType
                                                OpzioniRequestI(OpzioniRequestIndex).chiave = value
                                            Case "opzioniRequest.valore"
                                                ' The value goes into the option opened by the most
                                                ' recent key, so the host must send each key before
                                                ' its value, one pair after another.
                                                OpzioniRequestI(OpzioniRequestIndex).valore = value
                                        End Select
                                    Case "CANCELLAZIONETAMPONE"
                                        Select Case FieldName
                                            Case "opzioniRequest.chiave"
                                                ' The cancellation options use the same
                                                ' OpzioniRequestIndex counter as the insertion
                                                ' options, so one counter tracks the current slot
                                                ' for both services.
                                                OpzioniRequestIndex += 1
                                                ReDim Preserve OpzioniRequestC(OpzioniRequestIndex)
                                                OpzioniRequestC(OpzioniRequestIndex) = New SR_COV19_STS_Cancellazione.opzioniType
                                                OpzioniRequestC(OpzioniRequestIndex).chiave = value
                                            Case "opzioniRequest.valore"
                                                OpzioniRequestC(OpzioniRequestIndex).valore = value
                                        End Select
                                End Select
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' Every failure in the late-bound write path ends here. The user sees the
                    ' exception text, and the property set returns normally to the host.
                    MsgBox("Errore: " & ex.Message)
                End Try
            End If
        End Set
    End Property

#End Region

End Class
