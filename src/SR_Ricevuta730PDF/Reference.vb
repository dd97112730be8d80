' Data classes for a second service operation, which takes a pinCode, a protocollo and three
' optional strings and returns an outcome, a positive result carrying PDF bytes and a list of
' code/description error details. A caller puts datiInput in a RicevutaPdfRequest for sending, and
' the reply is read into a RicevutaPdfResponse. Its datiOutput holds esitoChiamata, an
' esitiPositivi wrapping one dettaglioEsitoPositivo, and an array of dettaglioEsitoNegativo. Every
' class raises PropertyChanged from each setter. These types sit in their own namespace and XML
' namespace, so they are distinct from same-named classes in SR_Ricevuta730CSV and cannot be
' assigned across.
Option Strict On
Option Explicit On


Namespace SR_Ricevuta730PDF
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutapdf.p730.sanita.sogei.it/")>  _
    Public Class datiInput
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each field is written only by its setter; the five strings map to the elements pinCode,
        ''' protocollo, opzionale1, opzionale2 and opzionale3, in that order.
        ''' </summary>
        Private pinCodeField As String
        
        Private protocolloField As String
        
        Private opzionale1Field As String
        
        Private opzionale2Field As String
        
        Private opzionale3Field As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property pinCode() As String
            Get
                ' Order:=0 makes pinCode the first element; every serialized member here carries
                ' an Order, which XmlSerializer then requires of any member added later.
                Return Me.pinCodeField
            End Get
            Set
                Me.pinCodeField = value
                ' The setter notifies unconditionally, so the same string assigned twice raises
                ' two events.
                Me.RaisePropertyChanged("pinCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property protocollo() As String
            Get
                Return Me.protocolloField
            End Get
            Set
                ' The value is stored as given; no trimming or validation happens in this class.
                Me.protocolloField = value
                Me.RaisePropertyChanged("protocollo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property opzionale1() As String
            Get
                Return Me.opzionale1Field
            End Get
            Set
                ' The three opzionale values are independent; a Nothing value leaves its element
                ' out of the request because the element is not marked nullable.
                Me.opzionale1Field = value
                Me.RaisePropertyChanged("opzionale1")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property opzionale2() As String
            Get
                Return Me.opzionale2Field
            End Get
            Set
                Me.opzionale2Field = value
                Me.RaisePropertyChanged("opzionale2")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property opzionale3() As String
            Get
                Return Me.opzionale3Field
            End Get
            Set
                Me.opzionale3Field = value
                Me.RaisePropertyChanged("opzionale3")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event and RaisePropertyChanged rather than sharing a base
        ''' class, so a change to notification must be repeated in every type.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing without a handler, so objects filled by the deserializer
            ' with no listeners trigger no callbacks.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutapdf.p730.sanita.sogei.it/")>  _
    Public Class dettaglioEsitoNegativo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds one negative detail: a codice paired with its descrizione, both plain strings read
        ''' from the reply.
        ''' </summary>
        Private codiceField As String
        
        Private descrizioneField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                Me.codiceField = value
                ' The name string must equal the property name exactly, because listeners filter
                ' on it.
                Me.RaisePropertyChanged("codice")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                ' Either field stays Nothing when its element is absent from the reply, so readers
                ' should not assume that each codice comes with a descrizione.
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutapdf.p730.sanita.sogei.it/")>  _
    Public Class dettaglioEsitoPositivo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Raw bytes of the PDF; they travel as base64 text in the XML, and XmlSerializer decodes
        ''' them into this array when the reply is read.
        ''' </summary>
        Private pdfField() As Byte
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="base64Binary", Order:=0)>  _
        Public Property pdf() As Byte()
            Get
                ' Returns the stored array itself, not a copy, so a caller's edits change this
                ' object's contents without raising PropertyChanged.
                Return Me.pdfField
            End Get
            Set
                Me.pdfField = value
                ' Notification fires only when the whole array is replaced; writing individual
                ' bytes does not raise it.
                Me.RaisePropertyChanged("pdf")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutapdf.p730.sanita.sogei.it/")>  _
    Public Class esitiPositivi
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A single detail rather than an array, unlike the negative outcomes in datiOutput, so at
        ''' most one PDF reaches this object per reply.
        ''' </summary>
        Private dettagliEsitoField As dettaglioEsitoPositivo
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property dettagliEsito() As dettaglioEsitoPositivo
            Get
                ' Nothing when the reply has no dettagliEsito element, so check it before reading
                ' pdf.
                Return Me.dettagliEsitoField
            End Get
            Set
                Me.dettagliEsitoField = value
                Me.RaisePropertyChanged("dettagliEsito")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutapdf.p730.sanita.sogei.it/")>  _
    Public Class datiOutput
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same element names and order as the datiOutput in SR_Ricevuta730CSV, but bound to this
        ''' XML namespace and to this namespace's esitiPositivi.
        ''' </summary>
        Private esitoChiamataField As String
        
        Private esitiPositiviField As esitiPositivi
        
        ''' <summary>
        ''' Stays Nothing when the reply omits the esitiNegativi wrapper and becomes an empty array
        ''' when the wrapper is present but empty, so guard before looping.
        ''' </summary>
        Private esitiNegativiField() As dettaglioEsitoNegativo
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property esitoChiamata() As String
            Get
                Return Me.esitoChiamataField
            End Get
            Set
                Me.esitoChiamataField = value
                ' The outcome string is written first (Order:=0); nothing in these classes
                ' interprets its value.
                Me.RaisePropertyChanged("esitoChiamata")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property esitiPositivi() As esitiPositivi
            Get
                Return Me.esitiPositiviField
            End Get
            Set
                Me.esitiPositiviField = value
                Me.RaisePropertyChanged("esitiPositivi")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property esitiNegativi() As dettaglioEsitoNegativo()
            Get
                ' Items are declared non-nullable, so each dettaglioEsitoNegativo appears as a
                ' child element inside the esitiNegativi wrapper.
                Return Me.esitiNegativiField
            End Get
            Set
                Me.esitiNegativiField = value
                Me.RaisePropertyChanged("esitiNegativi")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' As in the other classes, the name passed here must match the declared property name
            ' for listeners that filter on it.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="RicevutaPdf", WrapperNamespace:="http://ricevutapdf.p730.sanita.sogei.it/", IsWrapped:=true),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class RicevutaPdfRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://ricevutapdf.p730.sanita.sogei.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public DatiInputRichiesta As datiInput
        
        '''<remarks/>
        Public Sub New()
            ' Allows creating an empty request and assigning DatiInputRichiesta later.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal DatiInputRichiesta As datiInput)
            MyBase.New
            ' The wrapped MessageContract makes the body a RicevutaPdf element that contains
            ' DatiInputRichiesta.
            Me.DatiInputRichiesta = DatiInputRichiesta
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="RicevutaPdfResponse", WrapperNamespace:="http://ricevutapdf.p730.sanita.sogei.it/", IsWrapped:=true),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class RicevutaPdfResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://ricevutapdf.p730.sanita.sogei.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public DatiOutputRichiesta As datiOutput
        
        '''<remarks/>
        Public Sub New()
            ' The reply body is a RicevutaPdfResponse element whose single member is read into
            ' DatiOutputRichiesta.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal DatiOutputRichiesta As datiOutput)
            MyBase.New
            ' Stores the reference as passed, so the caller and the response share the same
            ' datiOutput instance.
            Me.DatiOutputRichiesta = DatiOutputRichiesta
        End Sub
    End Class
    
End Namespace
