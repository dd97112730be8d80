' Defines the receipt type returned by a file upload call and the WCF client that sends the
' upload. Callers either build an inviaFileMtomRequest themselves or pass the seven upload values
' to a convenience overload. That overload fills the request, sends it through the client's
' channel, and unwraps the ricevutaInvio from the response. ricevutaInvio is filled by
' XmlSerializer from the reply and notifies listeners through PropertyChanged whenever any of its
' seven string properties is assigned. The client keeps no state of its own beyond the channel
' that ClientBase manages.
Imports System.ServiceModel
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization


Namespace SR_InvioFile730
    
    ''' <summary>
    ''' Receipt of one upload as read from the reply. Every value is kept as a string, so dates,
    ''' sizes and codes arrive exactly as they appear in the XML, and any parsing is left to the
    ''' caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ejb.invioTelematicoSS730p.sanita.finanze.it/")>  _
    Public Class ricevutaInvio
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The backing fields are assigned only inside the property setters below, so every change
        ''' made through this class passes through RaisePropertyChanged.
        ''' </summary>
        Private codiceEsitoField As String
        
        Private dataAccoglienzaField As String
        
        Private descrizioneEsitoField As String
        
        Private dimensioneFileAllegatoField As String
        
        Private nomeFileAllegatoField As String
        
        Private protocolloField As String
        
        Private idErroreField As String
        
        ''' <summary>
        ''' Order values 0 to 6 fix the element sequence that XmlSerializer reads and writes, so
        ''' renumbering or inserting a property changes what it expects. Unqualified form means the
        ''' child elements carry no namespace of their own, even though the type has one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property codiceEsito() As String
            Get
                Return Me.codiceEsitoField
            End Get
            Set
                ' No comparison with the old value is made, so assigning the same string still
                ' raises PropertyChanged. Assignments XmlSerializer makes while reading a reply
                ' also go through this path.
                Me.codiceEsitoField = value
                Me.RaisePropertyChanged("codiceEsito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataAccoglienza() As String
            Get
                Return Me.dataAccoglienzaField
            End Get
            Set
                Me.dataAccoglienzaField = value
                Me.RaisePropertyChanged("dataAccoglienza")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property descrizioneEsito() As String
            Get
                Return Me.descrizioneEsitoField
            End Get
            Set
                Me.descrizioneEsitoField = value
                Me.RaisePropertyChanged("descrizioneEsito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property dimensioneFileAllegato() As String
            Get
                Return Me.dimensioneFileAllegatoField
            End Get
            Set
                Me.dimensioneFileAllegatoField = value
                Me.RaisePropertyChanged("dimensioneFileAllegato")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property nomeFileAllegato() As String
            Get
                Return Me.nomeFileAllegatoField
            End Get
            Set
                Me.nomeFileAllegatoField = value
                Me.RaisePropertyChanged("nomeFileAllegato")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property protocollo() As String
            Get
                Return Me.protocolloField
            End Get
            Set
                Me.protocolloField = value
                Me.RaisePropertyChanged("protocollo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property idErrore() As String
            Get
                Return Me.idErroreField
            End Get
            Set
                Me.idErroreField = value
                Me.RaisePropertyChanged("idErrore")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a subclass can raise the event for its own properties. VB's RaiseEvent does
        ''' nothing when no handler is attached, so the setters work without subscribers. The name
        ''' passed is a literal string and must be updated by hand if a property is renamed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' WCF client for the upload contract. ClientBase creates the channel from the endpoint chosen
    ''' by the constructor, and each operation here delegates to that channel.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class InvioTelematicoSS730pMtomClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.SR_InvioFile730.InvioTelematicoSS730pMtom)
        Implements ZennoVo.SR_InvioFile730.InvioTelematicoSS730pMtom
        
        ''' <summary>
        ''' Uses the endpoint for this contract from the application configuration. The constructors
        ''' differ only in how the endpoint is found, and none of them opens a connection.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The remoteAddress overloads take binding settings from the named configuration entry but
        ''' send to the given address instead of the configured one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code, so no configuration entry is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Core operation: forwards the prebuilt request to the channel and returns the full
        ''' response. It is hidden from IntelliSense in favour of the overload below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function inviaFileMtom(ByVal request As ZennoVo.SR_InvioFile730.inviaFileMtomRequest) As ZennoVo.SR_InvioFile730.inviaFileMtomResponse Implements ZennoVo.SR_InvioFile730.InvioTelematicoSS730pMtom.inviaFileMtom
            Return MyBase.Channel.inviaFileMtom(request)
        End Function
        
        ''' <summary>
        ''' Convenience form: copies the seven arguments unchanged into a new request, sends it, and
        ''' returns only the receipt carried in the response's return member. documento carries the
        ''' file content as bytes.
        ''' </summary>
        Public Function inviaFileMtom(ByVal nomeFileAllegato As String, ByVal pincodeInvianteCifrato As String, ByVal datiProprietario As ZennoVo.SR_InvioFile730.proprietario, ByVal opzionale1 As String, ByVal opzionale2 As String, ByVal opzionale3 As String, ByVal documento() As Byte) As ZennoVo.SR_InvioFile730.ricevutaInvio
            Dim inValue As ZennoVo.SR_InvioFile730.inviaFileMtomRequest = New ZennoVo.SR_InvioFile730.inviaFileMtomRequest()
            inValue.nomeFileAllegato = nomeFileAllegato
            inValue.pincodeInvianteCifrato = pincodeInvianteCifrato
            inValue.datiProprietario = datiProprietario
            inValue.opzionale1 = opzionale1
            inValue.opzionale2 = opzionale2
            inValue.opzionale3 = opzionale3
            inValue.documento = documento
            ' Calling through the interface cast dispatches to the request-based overload above
            ' rather than back into this one, since only that overload implements the contract
            ' member.
            Dim retVal As ZennoVo.SR_InvioFile730.inviaFileMtomResponse = CType(Me,ZennoVo.SR_InvioFile730.InvioTelematicoSS730pMtom).inviaFileMtom(inValue)
            ' [return] is bracketed because Return is a Visual Basic keyword.
            Return retVal.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function inviaFileMtomAsync(ByVal request As ZennoVo.SR_InvioFile730.inviaFileMtomRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_InvioFile730.inviaFileMtomResponse) Implements ZennoVo.SR_InvioFile730.InvioTelematicoSS730pMtom.inviaFileMtomAsync
            Return MyBase.Channel.inviaFileMtomAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous overload, this returns the task of the whole response. After
        ''' awaiting it, the caller must read .return to get the ricevutaInvio.
        ''' </summary>
        Public Function inviaFileMtomAsync(ByVal nomeFileAllegato As String, ByVal pincodeInvianteCifrato As String, ByVal datiProprietario As ZennoVo.SR_InvioFile730.proprietario, ByVal opzionale1 As String, ByVal opzionale2 As String, ByVal opzionale3 As String, ByVal documento() As Byte) As System.Threading.Tasks.Task(Of ZennoVo.SR_InvioFile730.inviaFileMtomResponse)
            Dim inValue As ZennoVo.SR_InvioFile730.inviaFileMtomRequest = New ZennoVo.SR_InvioFile730.inviaFileMtomRequest()
            inValue.nomeFileAllegato = nomeFileAllegato
            inValue.pincodeInvianteCifrato = pincodeInvianteCifrato
            inValue.datiProprietario = datiProprietario
            inValue.opzionale1 = opzionale1
            inValue.opzionale2 = opzionale2
            inValue.opzionale3 = opzionale3
            inValue.documento = documento
            Return CType(Me,ZennoVo.SR_InvioFile730.InvioTelematicoSS730pMtom).inviaFileMtomAsync(inValue)
        End Function
    End Class
    
End Namespace
