' A Windows Forms user control is exposed to COM clients and holds the state for calls to
' healthcare web services. COM registration and re-raised events make it usable from a host such
' as VB6. Properties store application identity, request and response XML, and a client
' certificate subject. The certificate subject setter looks up the certificate and warns about its
' expiry. CDA read access goes through m_XmlCDA, which the properties here only read and never
' load.
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.XPath
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports System.ServiceModel.Channels


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<ComClass(InteropUserControl.ClassId, InteropUserControl.InterfaceId, InteropUserControl.EventsId)>
Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container may be Nothing when the designer added no components, so it is
        ' checked before being disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is always disposed, whether or not this control owned components, so its
        ' handle and resources are released.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'ZennoVo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "ZennoVo"
        Me.Size = New System.Drawing.Size(48, 44)
        Me.ResumeLayout(False)

    End Sub

#Region "  Attributi privati  "

    ''' <summary>
    ''' User-facing Italian messages about license state (not enabled, service not enabled,
    ''' expired); they are kept in one place so callers show consistent text.
    ''' </summary>
    Private Const NOT_ENABLED As String = "Licenza d'uso non abilitata!"
    Private Const NOT_WSENABLED As String = "Servizio non abilitato su Licenza d'uso!"
    Private Const NOT_DATAENABLED As String = "Licenza d'uso scaduta!"

    ''' <summary>
    ''' Integer codes 1 to 6, one per service group, matching the Integer field GruppoWS; their
    ''' values must stay distinct so a single comparison picks one group.
    ''' </summary>
    Private Const GRUPPOWS_RIDEMA_SAC As Integer = 1
    Private Const GRUPPOWS_730 As Integer = 2
    Private Const GRUPPOWS_RIDEMA_SAR As Integer = 3
    Private Const GRUPPOWS_LOMBARDIA As Integer = 4
    Private Const GRUPPOWS_EMILIAROMAGNA As Integer = 5
    Private Const GRUPPOWS_BRABELOR As Integer = 6

    ''' <summary>
    ''' The enabled key is held apart from m_appEnabledKey; nothing shown here copies one into the
    ''' other.
    ''' </summary>
    Private enabledKey As String

    Private m_CertFilePath As String
    Private m_CertPassword As String
    Private m_JsonText As String
    Private m_PinCNS As String
    Private nlElencoIncarichi As XmlNode
    Private nlIncarico As XmlNode

    Private m_appName As String
    Private m_appCompany As String
    Private m_appVer As String
    Private m_appNonce As String
    Private m_appOptions As String
    Private m_appDataScadenza As Date
    Private m_appEnabledKey As String


    Private m_anomalieCount As Integer
    Private m_descrizionePrestazione As String
    Private m_codicePrestazione As String
    Private m_documentoID As String
    Private m_riferimentoInterno As String
    Private m_tipoPrescrittore As String
    Private m_descLab As String
    Private m_luogoEsame As String
    Private m_luogoTampone As String
    Private m_labId As String
    Private m_idCp As String
    Private m_descCp As String
    ''' <summary>
    ''' Declared without a type, so it is an Object and takes any value without conversion.
    ''' </summary>
    Private m_luogoPrelievo
    Private m_tampRichiesta As String
    Private m_dataPrelievo As String
    Private m_dataReferto As String
    Private m_tipologiaTest As String
    Private m_esito As String
    Private m_esitoIgG As String
    Private m_esitoIgM As String
    Private m_esitoIgA As String
    Private m_tampDataEsecuzione As String
    Private m_tampDataReferto As String
    Private m_tampDataEsito As String
    Private m_tampEsito As String
    Private m_isolamento As String
    Private m_pdfFilePath As String

    ''' <summary>
    ''' The message and XML text fields are kept as strings rather than parsed documents.
    ''' </summary>
    Private m_xmlDoc As String
    Private m_xmlMsg As String
    Private m_xmlText As String
    'Sicilia
    Private m_uniqueID As String
    Private m_codiceApplicativo As String
    Private m_codStrutturaErogatrice As String
    Private m_codStruttura As String
    Private m_labCf As String
    Private m_codPresidio As String
    Private m_labNome As String
    Private m_labCognome As String
    Private m_codBranca As String
    Private m_CodStatoPresc As String
    Private m_dataEmissione As String
    Private m_dataSpedizione As String
    Private m_dataValidazione As String
    Private m_dataErogazione As String
    Private m_dataCancellazione As String
    Private m_medico As String
    Private m_medicoCod As String
    Private m_medicoAsl As String
    Private m_medicoSpec As String
    Private m_statoPrescrizione As String
    Private m_ticketPrescrizione As String
    Private m_codRegione As String
    Private m_statoRicetta As String
    Private m_CDAErogazione As String
    Private m_tipoOperazione As String
    Private m_idTicket As String
    ''' <summary>
    ''' Both flags are Booleans and start as False until set.
    ''' </summary>
    Private m_oscurato As Boolean
    Private m_salvaNelFascicolo As Boolean
    Private m_Maggiortutela As String
    Private m_quotaFissa As String
    Private m_franchigia As String
    Private m_totTicket As String
    Private m_cfAssistito As String
    Private m_nre As String
    Private m_dataRif As String
    'End Sicilia
    Private m_SpecVersion As String
    Private m_CertCN As String
    Private m_CertScad As String


    Private m_CDA As String
    Private m_FaultResponse As Boolean
    Private m_faultCode As String
    Private m_faultString As String
    Private m_TipoErrore As String
    Private m_XmlRequest As String
    Private m_XmlResponse As String
    ''' <summary>
    ''' Raw bytes of a file to send; it stays Nothing until assigned.
    ''' </summary>
    Private ByteSendFile() As Byte
    Private zipFileName As String

    Private m_PincodeCifrato As String
    Private m_opzionale1 As String
    Private m_opzionale2 As String
    Private m_opzionale3 As String
    Private m_WSFileName As String
    Private m_WSFilePath As String

    Private m_CertificateEnabled As Boolean
    Private GruppoWS As Integer

    ''' <summary>
    ''' Untyped fields, so both are Object; any member access on them is resolved only at run time.
    ''' </summary>
    Private BasAuth
    Private SecurityInterceptor


    Private OpzioniRequestIndex As Integer


    Private m_subCodStab As String
    Private m_annoUID As String
    Private m_codUnOp As String
    Private m_ambitoScreening As String
    Private m_ElencoRuoliCount As Integer
    Private m_CFOperatore As String
    Private m_PrestazioniCount As Integer
    Private m_AssNome As String
    Private m_AssCognome As String
    Private m_AssIndirizzo As String
    Private m_AssCitta As String
    Private m_AssGenere As String
    Private m_AssDataNascita As String
    Private m_AssCittaNascita As String
    Private m_AssNumeroTelefono As String
    Private m_CodiceCup As String
    Private m_medicoCf As String
    Private m_medicoCR As String
    Private m_MedicoCognome As String
    Private m_MedicoNome As String
    Private m_MedicoCN As String
    Private m_codEsenzione As String
    Private m_codEsenzioneReg As String
    Private m_Esenzione As String
    Private m_codPriority As String
    Private m_IndicPrescr As String
    Private m_TipoRic As String
    Private m_dataCompilazione As String
    Private m_nreRic As String
    Private m_annoMese As String
    Private m_codAnnullamento As String
    Private m_statoEstero As String
    Private m_istituzCompetente As String
    Private m_numIdentPers As String
    Private m_numIdentTess As String
    Private m_dataNascitaEstero As String
    Private m_dataScadTessera As String

#Region " dichiarazioni per Arry in VB6"
    ''' <summary>
    ''' Scalar fields declared for VB6 hosts, which handle plain values more easily than .NET arrays
    ''' across COM.
    ''' </summary>
    Private m_ReferenceType As Integer
    Private m_Endpoint As String
    Private m_Username As String
    Private m_Password As String
    Private m_ServiceName As String
    Private m_IsArray As Boolean
    Private m_Count As Integer
    Private m_SendError As Boolean
    Private m_SendErrorMessage As String
    Private m_SendMessage As String
    Private m_OutputBuffer As String
#End Region

    Private IdSession As String
    Private dataInizioValiditaIdSession As String
    Private dataFineValiditaIdSession As String
    Private CertificatoCN As String


    ''' <summary>
    ''' Shared, so one WebClient serves every instance of the control in the process; ReadOnly keeps
    ''' the reference fixed, not the client's settings.
    ''' </summary>
    Private Shared ReadOnly httpClient As WebClient = New WebClient()
#End Region

#Region " COM Registration "

    ''' <summary>
    ''' These GUIDs identify the class, interface and events in the registry; changing any of them
    ''' breaks the binding for already-registered COM clients.
    ''' </summary>
    Public Const ClassId As String = "0092c526-9021-4197-aab9-e18a1c8fff29"
    Public Const InterfaceId As String = "338f6ba0-d2ef-4df8-8531-1db86ec46e7e"
    Public Const EventsId As String = "935d5846-538b-4de5-b72b-c33b8ef5d981"

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    <ComRegisterFunction()> _
    Private Shared Sub Register(ByVal t As Type)
        ' Runs when the assembly is registered for COM and passes the type to
        ' ComRegistration.RegisterControl.
        ComRegistration.RegisterControl(t)
    End Sub

    <ComUnregisterFunction()> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Shared Sub Unregister(ByVal t As Type)
        ' The counterpart of Register; it runs when the assembly is unregistered.
        ComRegistration.UnregisterControl(t)
    End Sub

#End Region

#Region " eventi UserControl "

    ' Now to expose this control's /click/ event, define a new event with the same
    ' signature as the default (as in the designer for this control, you'll see
    ' in the Method dropdown that Click is the default event.)
    Public Shadows Event Click As ClickEventHandler
    ''' <summary>
    ''' Events with no arguments are easier for COM hosts to consume than the .NET sender and
    ''' EventArgs pair.
    ''' </summary>
    Public Event DblClick As DblClickEventHandler
    Public Event WSError As WSErrorEventHandler

    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' The base Click handler re-raises the shadowed parameterless Click, so COM hosts get the
        ' click through this control's own event.
        RaiseEvent Click()
    End Sub

    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        RaiseEvent DblClick()
    End Sub

    Private Sub InteropUserControl_WSError(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Raises WSError with no arguments whenever this handler is invoked.
        RaiseEvent WSError()
    End Sub
#End Region

#Region "Property"

    Public Property PinCNS() As String
        Get
            Return m_PinCNS
        End Get
        Set
            m_PinCNS = Value
        End Set
    End Property

    ''' <summary>
    ''' The application identity properties store whatever the caller assigns, with no checks or
    ''' trimming.
    ''' </summary>
    Public Property appName() As String
        Get
            Return m_appName
        End Get
        Set(ByVal value As String)
            m_appName = value
        End Set
    End Property

    Public Property appCompany() As String
        Get
            Return m_appCompany
        End Get
        Set(ByVal value As String)
            m_appCompany = value
        End Set
    End Property

    Public Property appVer() As String
        Get
            Return m_appVer
        End Get
        Set(ByVal value As String)
            m_appVer = value
        End Set

    End Property

    Public Property appNonce() As String
        Get
            Return m_appNonce
        End Get
        Set(ByVal value As String)
            m_appNonce = value
        End Set
    End Property

    Public Property appOptions() As String
        Get
            Return m_appOptions
        End Get
        Set(ByVal value As String)
            m_appOptions = value
        End Set
    End Property

    ''' <summary>
    ''' Until assigned, this Date holds the default Date value (Nothing in VB).
    ''' </summary>
    Public Property appDataScadenza() As Date
        Get
            Return m_appDataScadenza
        End Get
        Set(ByVal value As Date)
            m_appDataScadenza = value
        End Set
    End Property

    Public Property appEnabledKey() As String
        Get
            Return m_appEnabledKey
        End Get
        Set(ByVal value As String)
            m_appEnabledKey = value
        End Set
    End Property

    ''' <summary> ottiene CDAPrescrizione </summary>
    ''' <returns> string </returns>
    Public Property CDAPrescrizione() As String
        Get
            ' Any exception is caught, including m_XmlCDA being Nothing, so a COM caller gets
            ' placeholder text instead of an error.
            Try
                ' Assigning to the property name inside Get sets the value returned when the Get
                ' ends.
                CDAPrescrizione = m_XmlCDA.OuterXml
            Catch ex As Exception
                CDAPrescrizione = "CDA di prescrizione ASSENTE"
            End Try
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary> ottiene o imposta CDAErogazione </summary>
    ''' <returns> string </returns>
    Public Property CDAErogazione() As String
        Get
            Return m_CDAErogazione
        End Get
        Set(ByVal value As String)
            m_CDAErogazione = value

        End Set
    End Property


    ''' <summary> ottiene CDAGetTag (in sola lettura) </summary>
    ''' <param name="xPath">   percorso xpath relativo a tag dell'xml CDA </param>
    ''' <param name="AttrName"> attributo senza valore -> valore del tag</param>
    ''' <returns> value string </returns>
    ''' <remarks>   tag senza attributo->query dell'attributo senza valore (valore del tag)
    ''' tag con attributo -> query per il valore dell'attributo ad AttrName </remarks>
    Public Property CDAGetTag(ByVal xPath As String, ByVal AttrName As String) As String
        Get
            ' With no CDA loaded, the Get returns an empty string rather than failing.
            If Not m_XmlCDA Is Nothing Then
                ' An empty AttrName returns the node's text; a name such as "code" returns that
                ' attribute's value on the same node. xPath always goes through xmlPath before
                ' selection.
                If AttrName = "" Then
                    Return m_XmlCDA.SelectSingleNode(xmlPath(xPath)).InnerText
                Else
                    Return m_XmlCDA.SelectSingleNode(xmlPath(xPath)).Attributes(AttrName).Value
                End If
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As String)
            ' Assigning to this property only shows a message box and stores nothing.
            MsgBox("Proprità CDAPath solo lettura")
        End Set
    End Property

    Public Property XmlRequest() As String
        Get
            Return m_XmlRequest
        End Get
        Set(ByVal value As String)
            m_XmlRequest = value
        End Set
    End Property

    Public Property XmlResponse() As String
        Get
            Return m_XmlResponse
        End Get
        Set(ByVal value As String)
            m_XmlResponse = value
        End Set
    End Property

#End Region

#Region "Property Certificato per chiamare WS (certificato client)"


    Public Property CertCN() As String
        Get
            Return m_CertCN
        End Get
        Set(ByVal value As String)
            m_CertCN = value

            ' An empty subject skips the lookup, so clearing CertCN never shows a warning.
            If m_CertCN <> "" Then
                Dim objCert As X509Certificate2 = New X509Certificate2()
                objCert = SoapSecurityHeader.FindCertificateBySubject(m_CertCN)
                ' When no certificate matches the subject, the setter leaves early; m_CertCN is
                ' already stored but no expiry check runs.
                If objCert Is Nothing Then Exit Property
                ' GetExpirationDateString gives the local-time expiry as text; the first 10
                ' characters are taken as the date part for comparison and parsing.
                Dim expirationDate = objCert.GetExpirationDateString(). _
                             Substring(0, 10)
                ' m_CertScad remembers the last expiry date warned about, so setting the same
                ' subject again in this instance does not repeat the same warning.
                If expirationDate <> m_CertScad Then
                    Dim strDate = CDate(expirationDate)
                    ' Today is midnight and the parsed date-only string is midnight as well, so
                    ' TotalDays is a whole number of days.
                    Dim span = strDate.Subtract(Today)
                    ' If the expiry is 2 days past, span is -2 and the expired message shows.
                    If span.TotalDays < 0 Then
                        MsgBox("Attenzione!! Il certificato SSL Client è scaduto  (" & expirationDate & ")")
                        m_CertScad = expirationDate
                    ElseIf span.TotalDays < 31 Then
                        MsgBox("Attenzione!! Il certificato SSL Client scade tra " & span.TotalDays.ToString() & " giorni (" & expirationDate & ")")
                        m_CertScad = expirationDate
                    End If
                End If
            End If
        End Set
    End Property
#End Region

End Class
