Option Strict On
Option Explicit On


Namespace VisualizzaErogato
    
    ''' <summary>
    ''' AnonymousType marks this class as a type the schema declares inline inside an element rather
    ''' than by name. Every property below is written as a child element in the namespace set here.
    ''' DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://visualizzaerogatorichiesta.xsd.dem.sanita.finanze.it")>  _
    Public Class VisualizzaErogatoRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' No member sets IsNullable, so a Nothing string is left out of the XML rather than
        ''' written as nil. An empty string is written as an empty element.
        ''' </summary>
        Private pinCodeField As String
        
        ''' <summary>
        ''' XmlSerializer reads and writes the public properties, not these private fields. So each
        ''' field is filled or read only through its property, and each setter also raises
        ''' PropertyChanged.
        ''' </summary>
        Private codiceRegioneErogatoreField As String
        
        Private codiceAslErogatoreField As String
        
        Private codiceSsaErogatoreField As String
        
        ''' <summary>
        ''' pwd is serialized at Order 4 like any other string member. It sits between the erogatore
        ''' codes and nre, and its value goes into the XML exactly as assigned.
        ''' </summary>
        Private pwdField As String
        
        Private nreField As String
        
        Private cfAssistitoField As String
        
        Private tipoOperazioneField As String
        
        ''' <summary>
        ''' XmlSerializer writes the elements in Order sequence, from 0 to 7, and the receiving
        ''' schema expects that order. Once any member carries an Order, every member must, or the
        ''' serializer throws when it builds the type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property pinCode() As String
            Get
                ' Getters return the stored field with no default, trimming or check. A property
                ' that was never set reads as Nothing and is therefore left out of the XML.
                Return Me.pinCodeField
            End Get
            Set
                ' Unlike the SCATEL types, these setters raise PropertyChanged on every
                ' assignment, even when the value is unchanged.
                Me.pinCodeField = value
                ' The property name is passed as a literal string. If the property is renamed
                ' without updating this text, listeners keep receiving the old name and bindings
                ' on the new name stop refreshing.
                Me.RaisePropertyChanged("pinCode")
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer places elements by their Order values relative to each other. A new
        ''' member needs an Order that puts it where the schema expects it, for example between 1
        ''' and 2 after renumbering the rest.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codiceRegioneErogatore() As String
            Get
                Return Me.codiceRegioneErogatoreField
            End Get
            Set
                Me.codiceRegioneErogatoreField = value
                ' As in pinCode, the value is stored first and the event is raised afterwards. A
                ' handler that reads codiceRegioneErogatore therefore already sees the new value.
                Me.RaisePropertyChanged("codiceRegioneErogatore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codiceAslErogatore() As String
            Get
                Return Me.codiceAslErogatoreField
            End Get
            Set
                Me.codiceAslErogatoreField = value
                Me.RaisePropertyChanged("codiceAslErogatore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codiceSsaErogatore() As String
            Get
                Return Me.codiceSsaErogatoreField
            End Get
            Set
                Me.codiceSsaErogatoreField = value
                Me.RaisePropertyChanged("codiceSsaErogatore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property pwd() As String
            Get
                ' An empty string and Nothing look alike to a caller checking for "no password",
                ' but they serialize differently: an empty element versus no element.
                Return Me.pwdField
            End Get
            Set
                Me.pwdField = value
                Me.RaisePropertyChanged("pwd")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property nre() As String
            Get
                Return Me.nreField
            End Get
            Set
                ' nre and cfAssistito are taken as given, with no format or length check. Any
                ' validation has to happen before assignment or on the receiving side.
                Me.nreField = value
                Me.RaisePropertyChanged("nre")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property cfAssistito() As String
            Get
                Return Me.cfAssistitoField
            End Get
            Set
                Me.cfAssistitoField = value
                Me.RaisePropertyChanged("cfAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property tipoOperazione() As String
            Get
                Return Me.tipoOperazioneField
            End Get
            Set
                ' tipoOperazione is the last element, at Order 7. Moving it would change the
                ' element sequence the receiving schema checks.
                Me.tipoOperazioneField = value
                Me.RaisePropertyChanged("tipoOperazione")
            End Set
        End Property
        
        ''' <summary>
        ''' The event field implements INotifyPropertyChanged directly. Data-binding clients attach
        ''' here, and every setter of this class raises it with its own property name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raising the event with no subscribers does nothing. Handlers run synchronously inside
        ''' the setter.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is allocated on every setter call, even when nothing
            ' subscribes. If a handler throws, the exception leaves the setter after the field has
            ' already been changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' comunicazioneType is a named type in the shared data-types namespace, not the request
    ''' namespace. Its child elements are qualified with that namespace wherever it is used.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class comunicazioneType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceField As String
        
        Private messaggioField As String
        
        ''' <summary>
        ''' codice and messaggio are read as plain strings. No code list or length limit is enforced
        ''' here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codice() As String
            Get
                ' Returns the field as deserialized. A response without a codice element leaves it
                ' Nothing.
                Return Me.codiceField
            End Get
            Set
                ' There is no equality check here either, so deserializing a response raises
                ' PropertyChanged once per element read.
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
        
        ''' <summary>
        ''' Each class keeps its own copy of this helper and event; no shared base class is
        ''' involved. Protected lets a derived class raise the event for extra properties it adds.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' erroreRicettaType shares the data-types namespace with comunicazioneType and carries four
    ''' elements in Order 0 to 3. An element missing from the XML leaves its property Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class erroreRicettaType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codEsitoField As String
        
        Private esitoField As String
        
        Private progPrescField As String
        
        Private tipoErroreField As String
        
        ''' <summary>
        ''' Outcome codes and progPresc are kept as strings, so leading zeros and non-numeric values
        ''' pass through unchanged. Convert them only where a number is really needed.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property esito() As String
            Get
                ' esito is kept separate from codEsito. Code that reads one should not assume the
                ' other is present, since either can be absent independently.
                Return Me.esitoField
            End Get
            Set
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property progPresc() As String
            Get
                Return Me.progPrescField
            End Get
            Set
                ' progPresc is stored exactly as received. For example, "01" stays "01" rather
                ' than becoming 1, so compare it as text unless a conversion is made deliberately.
                Me.progPrescField = value
                Me.RaisePropertyChanged("progPresc")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property tipoErrore() As String
            Get
                Return Me.tipoErroreField
            End Get
            Set
                ' tipoErrore is assigned and announced like the other members, with no check
                ' against a set of allowed values.
                Me.tipoErroreField = value
                Me.RaisePropertyChanged("tipoErrore")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' This is the same raise pattern as in the other two classes. Handlers run on
            ' whichever thread assigns the property, including the thread doing deserialization.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
