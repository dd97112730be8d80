' Holds the settings of one web service call and chooses which service that call targets. Setting
' ServiceName sends the upper-cased name to a Select Case. That sets GruppoWS and creates the
' request and receipt objects from the generated service types. Some cases also create body and
' operator objects, reset patient or prescription data, or call InitMember. The other properties
' only store connection settings, credentials, file locations and fault results in their backing
' fields. Set ServiceName before filling the request, because setting it again replaces Richiesta
' and Ricevuta and discards any values already written into them.
Imports System.Web
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Security.Cryptography.X509Certificates
Imports System.Runtime.InteropServices

Partial Public Class InteropUserControl
    Inherits UserControl

    '0=non definito
    '1=gruppo sar
    '2=gruppo fse
    '3=gruppo SAR_Puglia
    '4=gruppo Assistenza H24 - Intesa - Lombardia Regione
    '5=gruppo ER
    '6=gruppo GestionePaziente UL Piemonte
    ''' <summary>
    ''' These are typed Object so that one field can hold the generated type of whichever
    ''' service is chosen. Their members are reached only by late binding, as in InputField.
    ''' </summary>
    Private Richiesta As Object
    ''' <summary>
    ''' Created only by the SETREGISTRAEROGAZIONESPEC case.
    ''' </summary>
    Private prescrizioneDiff As Object
    Private Ricevuta As Object
    ''' <summary>
    ''' Created by every SR_SAR_Puglia case except GETRUOLISTRUTTUREOPERATORE. Unlike Richiesta and
    ''' Ricevuta, it is not set to Nothing when ServiceName changes, so it keeps its last value
    ''' until a case that creates it runs.
    ''' </summary>
    Private bodyRequest As Object
    ''' <summary>
    ''' Created only by GETPRESCRIZIONEIDENTIFICATA.
    ''' </summary>
    Private bodyResponse As Object
    ''' <summary>
    ''' This field and datiApplicativo are created together by the SAR cases for suspend, cancel,
    ''' monthly report, state change and identified prescription. SETREGISTRAEROGAZIONESPEC and
    ''' GETRUOLISTRUTTUREOPERATORE do not create them.
    ''' </summary>
    Private datiOperatore As Object
    Private datiApplicativo As Object


    ''' <summary>
    ''' The setter does more than store the name: it chooses the service group and builds fresh
    ''' request and receipt objects for the chosen operation.
    ''' </summary>
    Public Property ServiceName() As String
        Get
            Return m_ServiceName
        End Get
        Set(ByVal value As String)
            ' The name is stored as given, so the getter returns the caller's casing even when no
            ' case below matches it.
            m_ServiceName = value

            'cancello le variabili per la distruzione di eventuali oggetti
            If Not IsNothing(Richiesta) Then Richiesta = Nothing
            If Not IsNothing(Ricevuta) Then Ricevuta = Nothing

            ' UCase makes the match case-insensitive. For example, "setRegistraErogazioneSpec"
            ' becomes "SETREGISTRAEROGAZIONESPEC" and selects the SAR Puglia case. A name that
            ' matches no case leaves GruppoWS and every other field as they were, apart from
            ' Richiesta and Ricevuta, which were just cleared.
            Select Case UCase(m_ServiceName)

                ' Both BrabeLor cases blank the patient identity so that data from an earlier call
                ' does not carry into the new request. This case resets only the patient.
                ' UPLOADINRRESULT also resets the prescription ID, date, digital flag and item
                ' counters.
                Case "NOTIFYINREVENT"
                    GruppoWS = GRUPPOWS_BRABELOR
                    PatientID.Name = ""
                    PatientID.Surname = ""
                    PatientID.NSS = ""
                    PatientID.BirthDate = Nothing
                    PatientID.NSS = ""
                    PatientID.MPI = ""
                    Richiesta = New BrabeLor.INREvent
                    Ricevuta = New BrabeLor.Ack
                Case "UPLOADINRRESULT"
                    GruppoWS = GRUPPOWS_BRABELOR
                    PatientID.Name = ""
                    PatientID.Surname = ""
                    PatientID.NSS = ""
                    PatientID.BirthDate = Nothing
                    PatientID.NSS = ""
                    PatientID.MPI = ""
                    Prescription.ID = ""
                    Prescription.IssueDate = Nothing
                    Prescription.Digital = False
                    Prescription.INRItemsCount = 0
                    Prescription.INRItemsUsed = 0
                    Richiesta = New BrabeLor.INRResut
                    Ricevuta = New BrabeLor.Ack
                Case "INSERIMENTOTAMPONE"
                    GruppoWS = GRUPPOWS_RIDEMA_SAC
                    Richiesta = New SR_COV19_STS_Inserimento.InserimentoTestSierologicoRichiesta
                    Ricevuta = New SR_COV19_STS_Inserimento.InserimentoTestSierologicoRicevuta
                    ' Only the two tampone cases reset OpzioniRequestIndex to -1. Every other case
                    ' leaves it unchanged.
                    OpzioniRequestIndex = -1
                Case "CANCELLAZIONETAMPONE"
                    GruppoWS = GRUPPOWS_RIDEMA_SAC
                    Richiesta = New SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRichiesta
                    Ricevuta = New SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRicevuta
                    OpzioniRequestIndex = -1
                ' Only shows a message box. Richiesta and Ricevuta stay Nothing after the clearing
                ' above, and GruppoWS keeps its previous value.
                Case "TEST-VELNOVAN"
                    MsgBox("Test OK")
                ' The Emilia-Romagna and Lombardia cases choose only the group. No request or
                ' receipt object is created, so both stay Nothing after this setter.
                Case "INVIOCOVID-19_ER", "INVIOCOVID-19T_ER", "ER_FSE_+", "ER_FSE_-"
                    GruppoWS = GRUPPOWS_EMILIAROMAGNA
                Case "CANCELLACOVID-19_ER", "CANCELLACOVID-19T_ER"
                    GruppoWS = GRUPPOWS_EMILIAROMAGNA
                Case "INVIOCOVID-19"
                    GruppoWS = GRUPPOWS_LOMBARDIA

                ' In each SAR Puglia case, InitMember is called last, after every object for that
                ' case has been assigned.
                Case "SETREGISTRAEROGAZIONESPEC"
                    GruppoWS = GRUPPOWS_RIDEMA_SAR
                    Richiesta = New SR_SAR_Puglia.setRegistraErogazioneSpecRequest
                    bodyRequest = New SR_SAR_Puglia.setRegistraErogazioneSpecRequestBody
                    Ricevuta = New SR_SAR_Puglia.setRegistraErogazioneSpecResponse
                    prescrizioneDiff = New SR_SAR_Puglia.prescrizioneDiff
                    InitMember()

                Case "SETSOSPENDIEROGAZIONERILASCIAPRESCRIZIONE"
                    GruppoWS = GRUPPOWS_RIDEMA_SAR
                    Richiesta = New SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneRequest
                    bodyRequest = New SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneRequestBody
                    Ricevuta = New SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneResponse
                    datiOperatore = New SR_SAR_Puglia.datiOperatore
                    datiApplicativo = New SR_SAR_Puglia.datiApplicativo
                    InitMember()

                Case "SETANNULLAEROGAZIONESPEC"
                    GruppoWS = GRUPPOWS_RIDEMA_SAR
                    Richiesta = New SR_SAR_Puglia.setAnnullaErogazioneSpecRequest
                    bodyRequest = New SR_SAR_Puglia.setAnnullaErogazioneSpecRequestBody
                    Ricevuta = New SR_SAR_Puglia.setAnnullaErogazioneSpecResponse
                    datiOperatore = New SR_SAR_Puglia.datiOperatore
                    datiApplicativo = New SR_SAR_Puglia.datiApplicativo
                    InitMember()

                Case "GETREPORTEROGATOMENSILE"
                    GruppoWS = GRUPPOWS_RIDEMA_SAR
                    Richiesta = New SR_SAR_Puglia.getReportErogatoMensileRequest
                    bodyRequest = New SR_SAR_Puglia.getReportErogatoMensileRequestBody
                    Ricevuta = New SR_SAR_Puglia.getReportErogatoMensileResponse
                    datiOperatore = New SR_SAR_Puglia.datiOperatore
                    datiApplicativo = New SR_SAR_Puglia.datiApplicativo
                    InitMember()

                Case "SETCAMBIOSTATOPRESCRIZIONE"
                    GruppoWS = GRUPPOWS_RIDEMA_SAR
                    Richiesta = New SR_SAR_Puglia.setCambioStatoPrescrizioneRequest
                    bodyRequest = New SR_SAR_Puglia.setCambioStatoPrescrizioneRequestBody
                    Ricevuta = New SR_SAR_Puglia.setCambioStatoPrescrizioneResponse
                    datiOperatore = New SR_SAR_Puglia.datiOperatore
                    datiApplicativo = New SR_SAR_Puglia.datiApplicativo
                    InitMember()

                ' Only a receipt is created, and it comes from the SR_SAR_PugliaServiceAAA
                ' namespace. Richiesta stays Nothing for this service.
                Case "GETRUOLISTRUTTUREOPERATORE"
                    GruppoWS = GRUPPOWS_RIDEMA_SAR
                    Ricevuta = New SR_SAR_PugliaServiceAAA.ruoliStruttureOperatoreResponse
                    InitMember()

                Case "GETPRESCRIZIONEIDENTIFICATA"
                    GruppoWS = GRUPPOWS_RIDEMA_SAR
                    Richiesta = New SR_SAR_Puglia.getPrescrizioneIdentificataRequest
                    Ricevuta = New SR_SAR_Puglia.prescrizioneIdentificataResponse
                    bodyRequest = New SR_SAR_Puglia.getPrescrizioneIdentificataRequestBody
                    bodyResponse = New SR_SAR_Puglia.getPrescrizioneIdentificataResponseBody
                    datiOperatore = New SR_SAR_Puglia.datiOperatore
                    datiApplicativo = New SR_SAR_Puglia.datiApplicativo
                    InitMember()

                ' The three Ricevuta730 cases each pair a datiInput with a datiOutput from their
                ' own namespace. INVIOFILE730 pairs proprietario with ricevutaInvio.
                Case "RICEVUTA730TXT"
                    GruppoWS = GRUPPOWS_730
                    Richiesta = New SR_Ricevuta730TXT.datiInput
                    Ricevuta = New SR_Ricevuta730TXT.datiOutput

                Case "RICEVUTA730CSV"
                    GruppoWS = GRUPPOWS_730
                    Richiesta = New SR_Ricevuta730CSV.datiInput
                    Ricevuta = New SR_Ricevuta730CSV.datiOutput

                Case "RICEVUTA730PDF"
                    GruppoWS = GRUPPOWS_730
                    Richiesta = New SR_Ricevuta730PDF.datiInput
                    Ricevuta = New SR_Ricevuta730PDF.datiOutput

                Case "INVIOFILE730"
                    GruppoWS = GRUPPOWS_730
                    Richiesta = New SR_InvioFile730.proprietario
                    Ricevuta = New SR_InvioFile730.ricevutaInvio

                ' Each DEM case takes its request and receipt types from one namespace and selects
                ' the RIDEMA SAC group.
                Case "DEMVISUALIZZAEROGATO"
                    GruppoWS = GRUPPOWS_RIDEMA_SAC
                    Richiesta = New VisualizzaErogato.VisualizzaErogatoRichiesta
                    Ricevuta = New VisualizzaErogato.VisualizzaErogatoRicevuta

                Case "DEMINVIOEROGATO"
                    GruppoWS = GRUPPOWS_RIDEMA_SAC
                    Richiesta = New InvioErogato.InvioErogatoRichiesta
                    Ricevuta = New InvioErogato.InvioErogatoRicevuta

                Case "DEMANNULLAEROGATO"
                    GruppoWS = GRUPPOWS_RIDEMA_SAC
                    Richiesta = New AnnullaErogato.AnnullaErogatoRichiesta
                    Ricevuta = New AnnullaErogato.AnnullaErogatoRicevuta

                Case "DEMSOSPENDIEROGATO"
                    GruppoWS = GRUPPOWS_RIDEMA_SAC
                    Richiesta = New SospendiErogato.SospendiErogatoRichiesta
                    Ricevuta = New SospendiErogato.SospendiErogatoRicevuta

                Case "DEMREPORTEROGATOMENSILE"
                    GruppoWS = GRUPPOWS_RIDEMA_SAC
                    Richiesta = New ReportErogatoMensile.ReportErogatoMensileRichiesta
                    Ricevuta = New ReportErogatoMensile.ReportErogatoMensileRicevuta

                ' The two session cases share the A2FAuthService1 namespace: one creates the
                ' session and the other checks the token.
                Case "DEMRICIDSESSION"
                    GruppoWS = GRUPPOWS_RIDEMA_SAC
                    Richiesta = New A2FAuthService1.CreateAuthReq
                    Ricevuta = New A2FAuthService1.CreateAuthRes

                Case "DEMVERIDSESSION"
                    GruppoWS = GRUPPOWS_RIDEMA_SAC
                    Richiesta = New A2FAuthService1.CheckTokenReq
                    Ricevuta = New A2FAuthService1.CheckTokenRes

            End Select

        End Set
    End Property

    ''' <summary>
    ''' Stored verbatim, with no format or reachability check.
    ''' </summary>
    Public Property Endpoint() As String
        Get
            Return m_Endpoint
        End Get
        Set(ByVal value As String)
            m_Endpoint = value
        End Set
    End Property


    ''' <summary>
    ''' Passed through unchanged. No encryption or decryption happens in this property.
    ''' </summary>
    Public Property PinCodeCifrato() As String
        Get
            Return m_PincodeCifrato
        End Get
        Set(ByVal value As String)
            m_PincodeCifrato = value
        End Set
    End Property

    ''' <summary>
    ''' The three optional values are plain pass-throughs with no meaning fixed here.
    ''' </summary>
    Public Property opzionale1() As String
        Get
            Return m_opzionale1
        End Get
        Set(ByVal value As String)
            m_opzionale1 = value
        End Set
    End Property

    Public Property opzionale2() As String
        Get
            Return m_opzionale2
        End Get
        Set(ByVal value As String)
            m_opzionale2 = value
        End Set
    End Property

    Public Property opzionale3() As String
        Get
            Return m_opzionale3
        End Get
        Set(ByVal value As String)
            m_opzionale3 = value
        End Set
    End Property

    Public Property Username() As String
        Get
            Return m_Username
        End Get
        Set(ByVal value As String)
            m_Username = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as given in a String field, with no transformation.
    ''' </summary>
    Public Property Password() As String
        Get
            Return m_Password
        End Get
        Set(ByVal value As String)
            m_Password = value
        End Set
    End Property

    ''' <summary>
    ''' The file name and the path are stored separately, and nothing in this code combines them.
    ''' </summary>
    Public Property WsFileName() As String
        Get
            Return m_WSFileName
        End Get
        Set(ByVal value As String)
            m_WSFileName = value
        End Set
    End Property

    Public Property WSFilePath() As String
        Get
            Return m_WSFilePath
        End Get
        Set(ByVal value As String)
            m_WSFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' Only records the flag. No certificate is loaded or checked in this property.
    ''' </summary>
    Public Property CertificateEnabled() As Boolean
        Get
            Return m_CertificateEnabled
        End Get
        Set(ByVal value As Boolean)
            m_CertificateEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' FaultResponse, FaultCode and FaultString have public setters and are not reset when
    ''' ServiceName changes, so they keep the last values written until something sets them again.
    ''' </summary>
    Public Property FaultResponse() As Boolean
        Get
            Return m_FaultResponse
        End Get
        Set(ByVal value As Boolean)
            m_FaultResponse = value
        End Set
    End Property

    Public Property FaultCode() As String
        Get
            Return m_faultCode
        End Get
        Set(ByVal value As String)
            m_faultCode = value
        End Set
    End Property

    Public Property FaultString() As String
        Get
            Return m_faultString
        End Get
        Set(ByVal value As String)
            m_faultString = value
        End Set
    End Property

End Class
