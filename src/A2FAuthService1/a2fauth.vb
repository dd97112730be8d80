' Defines the XML data contracts for a request/response exchange with an authentication service.
' CreateAuthReq is the outgoing request and CheckTokenRes an incoming result; identificativo,
' infoToken, errore, info and comunicazione objects nest inside them, along with arrays of
' opzione. Each class is a plain holder: every setter stores the value and then raises
' PropertyChanged, so bound views refresh after each assignment. XmlSerializer attributes fix the
' element namespaces and the sequence of elements through the Order numbers. No member validates
' its input, so any string, including Nothing, is accepted.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace A2FAuthService1
    
    ''' <summary>
    ''' Request body, with elements written in Order sequence: userId, identificativo, cfUtente,
    ''' codRegione, codAslAo, codSsa, codiceStruttura, contesto, applicazione, opzioni,
    ''' infoAggiuntive. Its own elements use the authservice namespace, while the array items switch
    ''' to the datatype namespace. String fields left as Nothing are omitted from the XML.
    ''' DebuggerStepThrough makes the debugger step over these accessors, so breakpoints inside them
    ''' are needed to stop there.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class CreateAuthReq
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private userIdField As String
        
        ''' <summary>
        ''' Holds a nested object rather than a copy of its values. When Nothing, the identificativo
        ''' element is left out. Otherwise its tipo and valore are written as child elements in that
        ''' order.
        ''' </summary>
        Private identificativoField As identificativo
        
        Private cfUtenteField As String
        
        Private codRegioneField As String
        
        Private codAslAoField As String
        
        Private codSsaField As String
        
        Private codiceStrutturaField As String
        
        Private contestoField As String
        
        Private applicazioneField As String
        
        ''' <summary>
        ''' The getter hands back the same array it stores. Editing elements in place therefore
        ''' changes the request without raising PropertyChanged; only assigning a new array through
        ''' the setter raises it.
        ''' </summary>
        Private opzioniField() As opzione
        
        Private infoAggiuntiveField() As info
        
        ''' <summary>
        ''' Once any member of a type carries an Order, XmlSerializer requires every serialized
        ''' member of that type to carry one. A new property added without an Order makes building
        ''' the serializer for this type fail.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property userId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads userId
                ' sees the new value. The setter makes no equality check, so assigning the current
                ' value again still raises the event.
                Me.userIdField = value
                Me.RaisePropertyChanged("userId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property identificativo() As identificativo
            Get
                Return Me.identificativoField
            End Get
            Set
                Me.identificativoField = value
                Me.RaisePropertyChanged("identificativo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property cfUtente() As String
            Get
                Return Me.cfUtenteField
            End Get
            Set
                Me.cfUtenteField = value
                Me.RaisePropertyChanged("cfUtente")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codRegione() As String
            Get
                Return Me.codRegioneField
            End Get
            Set
                Me.codRegioneField = value
                Me.RaisePropertyChanged("codRegione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property codAslAo() As String
            Get
                Return Me.codAslAoField
            End Get
            Set
                Me.codAslAoField = value
                Me.RaisePropertyChanged("codAslAo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property codSsa() As String
            Get
                Return Me.codSsaField
            End Get
            Set
                Me.codSsaField = value
                Me.RaisePropertyChanged("codSsa")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property codiceStruttura() As String
            Get
                Return Me.codiceStrutturaField
            End Get
            Set
                Me.codiceStrutturaField = value
                Me.RaisePropertyChanged("codiceStruttura")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property contesto() As String
            Get
                Return Me.contestoField
            End Get
            Set
                Me.contestoField = value
                Me.RaisePropertyChanged("contesto")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property applicazione() As String
            Get
                Return Me.applicazioneField
            End Get
            Set
                Me.applicazioneField = value
                Me.RaisePropertyChanged("applicazione")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray wraps the items in an opzioni element. A Nothing array omits the wrapper, while
        ''' an empty array writes an empty wrapper. Because IsNullable is false, Nothing entries are
        ''' not written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=9),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://datatype.xsd.wsdl.auth.a2f.sts.sanita.finanze.it", IsNullable:=false)>  _
        Public Property opzioni() As opzione()
            Get
                Return Me.opzioniField
            End Get
            Set
                Me.opzioniField = value
                Me.RaisePropertyChanged("opzioni")
            End Set
        End Property
        
        ''' <summary>
        ''' Each info item is written and read under the element name "opzione" in the datatype
        ''' namespace, not "info". For example, two entries give an infoAggiuntive wrapper
        ''' containing two opzione elements, each holding chiave then valore. Reading expects the
        ''' same element names.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=10),  _
         System.Xml.Serialization.XmlArrayItemAttribute("opzione", [Namespace]:="http://datatype.xsd.wsdl.auth.a2f.sts.sanita.finanze.it", IsNullable:=false)>  _
        Public Property infoAggiuntive() As info()
            Get
                Return Me.infoAggiuntiveField
            End Get
            Set
                Me.infoAggiuntiveField = value
                Me.RaisePropertyChanged("infoAggiuntive")
            End Set
        End Property
        
        ''' <summary>
        ''' A VB RaiseEvent does nothing when no handler is attached. That is why
        ''' RaisePropertyChanged needs no null check before raising.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed in must match the property name exactly. Listeners that filter by name,
        ''' such as data bindings, ignore a mismatched string and miss the change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Pair of tipo followed by valore, serialized in the datatype namespace. It is carried by
    ''' CreateAuthReq.identificativo, and both values are free strings with no format check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class identificativo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private tipoField As String
        
        Private valoreField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
                Me.RaisePropertyChanged("tipo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property valore() As String
            Get
                Return Me.valoreField
            End Get
            Set
                Me.valoreField = value
                Me.RaisePropertyChanged("valore")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' stato is an Integer and both dates are Date, so unlike the strings they are never Nothing.
    ''' An unset instance serializes stato as 0 and both dates as Date.MinValue. When deserializing,
    ''' a missing element leaves those defaults in place. Dates are written as xs:dateTime text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class infoToken
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private statoField As Integer
        
        Private descrizioneField As String
        
        ''' <summary>
        ''' Start and end of validity are set independently. Nothing here checks that
        ''' dataInizioValidita precedes dataFineValidita.
        ''' </summary>
        Private dataInizioValiditaField As Date
        
        Private dataFineValiditaField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property stato() As Integer
            Get
                ' Returns the stored Integer as is. No range is enforced, so any value read from
                ' the XML, including negative ones, comes through.
                Return Me.statoField
            End Get
            Set
                Me.statoField = value
                Me.RaisePropertyChanged("stato")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property dataInizioValidita() As Date
            Get
                Return Me.dataInizioValiditaField
            End Get
            Set
                Me.dataInizioValiditaField = value
                Me.RaisePropertyChanged("dataInizioValidita")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property dataFineValidita() As Date
            Get
                Return Me.dataFineValiditaField
            End Get
            Set
                Me.dataFineValiditaField = value
                Me.RaisePropertyChanged("dataFineValidita")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Result body, read in Order sequence: codEsito, errori, infoToken, info, comunicazioni. Each
    ''' reference-typed part is Nothing after deserialization when its element is absent, so callers
    ''' must test for Nothing before reading nested values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class CheckTokenRes
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codEsitoField As String
        
        ''' <summary>
        ''' Stays Nothing when the response has no errori element, and becomes an empty array when
        ''' the wrapper is present but holds no errore items. Callers that loop over it need to
        ''' handle both cases.
        ''' </summary>
        Private erroriField() As errore
        
        Private infoTokenField As infoToken
        
        ''' <summary>
        ''' A single key/value pair, unlike the info arrays in the request. Its element is named
        ''' info directly instead of being wrapped in an array container.
        ''' </summary>
        Private infoField As info
        
        Private comunicazioniField() As comunicazione
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsito() As String
            Get
                Return Me.codEsitoField
            End Get
            Set
                Me.codEsitoField = value
                Me.RaisePropertyChanged("codEsito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://datatype.xsd.wsdl.auth.a2f.sts.sanita.finanze.it", IsNullable:=false)>  _
        Public Property errori() As errore()
            Get
                Return Me.erroriField
            End Get
            Set
                Me.erroriField = value
                Me.RaisePropertyChanged("errori")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property infoToken() As infoToken
            Get
                Return Me.infoTokenField
            End Get
            Set
                Me.infoTokenField = value
                Me.RaisePropertyChanged("infoToken")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property info() As info
            Get
                Return Me.infoField
            End Get
            Set
                Me.infoField = value
                Me.RaisePropertyChanged("info")
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same wrapper rules as the other arrays: Nothing when absent, empty when the
        ''' wrapper holds no items. Each comunicazione item carries codice then messaggio.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4),  _
         System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://datatype.xsd.wsdl.auth.a2f.sts.sanita.finanze.it", IsNullable:=false)>  _
        Public Property comunicazioni() As comunicazione()
            Get
                Return Me.comunicazioniField
            End Get
            Set
                Me.comunicazioniField = value
                Me.RaisePropertyChanged("comunicazioni")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One entry of CheckTokenRes.errori, with tipoErrore, codEsito and descrEsito in that order.
    ''' Its codEsito is a separate field from the response-level codEsito, so the two can differ
    ''' within one response.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class errore
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private tipoErroreField As String
        
        Private codEsitoField As String
        
        Private descrEsitoField As String
        
        ''' <summary>
        ''' Stored as a free string. No set of allowed error types is enforced here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property tipoErrore() As String
            Get
                Return Me.tipoErroreField
            End Get
            Set
                Me.tipoErroreField = value
                Me.RaisePropertyChanged("tipoErrore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codEsito() As String
            Get
                Return Me.codEsitoField
            End Get
            Set
                Me.codEsitoField = value
                Me.RaisePropertyChanged("codEsito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property descrEsito() As String
            Get
                Return Me.descrEsitoField
            End Get
            Set
                Me.descrEsitoField = value
                Me.RaisePropertyChanged("descrEsito")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Generic chiave/valore pair used both in the request array and as the single info element of
    ''' the response. Duplicate keys are not rejected, and array order is kept as written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class info
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private chiaveField As String
        
        Private valoreField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property chiave() As String
            Get
                Return Me.chiaveField
            End Get
            Set
                Me.chiaveField = value
                Me.RaisePropertyChanged("chiave")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property valore() As String
            Get
                Return Me.valoreField
            End Get
            Set
                Me.valoreField = value
                Me.RaisePropertyChanged("valore")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message entry with codice first and messaggio second, serialized in the datatype namespace.
    ''' It appears only inside CheckTokenRes.comunicazioni.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class comunicazione
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceField As String
        
        Private messaggioField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                Me.codiceField = value
                Me.RaisePropertyChanged("codice")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property messaggio() As String
            Get
                Return Me.messaggioField
            End Get
            Set
                Me.messaggioField = value
                Me.RaisePropertyChanged("messaggio")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each of the seven classes declares its own PropertyChanged event and raise method,
            ' with no shared base class. A change to the notification pattern must therefore be
            ' repeated in every class.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
