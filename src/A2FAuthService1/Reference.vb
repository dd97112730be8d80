' Defines the XML data classes and message wrappers for three remote operations, create, revoke
' and check token, each with a request and a response. The data classes (requests, responses and
' the key/value opzione) keep each value in a private field behind a property whose setter stores
' the value and then raises PropertyChanged. XmlSerializer uses the Order and namespace attributes
' to write and read their elements in a fixed sequence. The message classes each hold one request
' or response object as the single member of an unwrapped SOAP body, so that object's element is
' the direct child of the body. CheckTokenReq and RevokeAuthReq have the same members, as do
' RevokeAuthRes and CreateAuthRes, so a change to one shape usually needs the same change in its
' twin.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ServiceModel


Namespace A2FAuthService1
    
    ''' <summary>
    ''' Request data for the token check, carried by checkTokenRequest. Its own elements go in the
    ''' type's namespace from XmlTypeAttribute, while the items of its two arrays go in a second
    ''' namespace named on those properties. The members appear on the wire in the Order sequence 0
    ''' to 7, whatever their order in the source.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class CheckTokenReq
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each backing field is changed only through its property's setter, so every assignment
        ''' made through the public API also raises PropertyChanged. Unset fields stay Nothing, and
        ''' XmlSerializer then omits the element when writing.
        ''' </summary>
        Private userIdField As String
        
        Private identificativoField As identificativo
        
        Private cfUtenteField As String
        
        Private tokenField As String
        
        Private contestoField As String
        
        Private applicazioneField As String
        
        ''' <summary>
        ''' The array fields keep the reference the caller passes in rather than a copy, so editing
        ''' the caller's array later changes this request's content without raising PropertyChanged.
        ''' </summary>
        Private opzioniField() As opzione
        
        Private infoAggiuntiveField() As info
        
        ''' <summary>
        ''' Once any member carries an explicit Order, XmlSerializer needs one on every serialized
        ''' public member of the class. A new property therefore needs its own Order value, and
        ''' changing the numbers changes the element sequence the service sees.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property userId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                ' The setter raises the event on every assignment, even when the new value equals
                ' the old one. The name is passed as a literal string, so renaming the property
                ' without this string leaves listeners watching a name that no longer fires.
                Me.RaisePropertyChanged("userId")
            End Set
        End Property
        
        ''' <summary>
        ''' Holds a single object of type identificativo, written as one nested element in second
        ''' position.
        ''' </summary>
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
        Public Property token() As String
            Get
                Return Me.tokenField
            End Get
            Set
                Me.tokenField = value
                Me.RaisePropertyChanged("token")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property contesto() As String
            Get
                Return Me.contestoField
            End Get
            Set
                Me.contestoField = value
                Me.RaisePropertyChanged("contesto")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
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
        ''' XmlArrayAttribute writes a wrapper element named opzioni that holds one child element
        ''' per array entry. IsNullable false means a Nothing entry in the array is left out instead
        ''' of being written as a nil element. A Nothing array produces no wrapper at all.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6),  _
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
        ''' The items are info objects, but each one is written and read under the element name
        ''' "opzione" given here, in the item namespace. A reader expecting elements named after the
        ''' type will find none.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=7),  _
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
        ''' This event satisfies INotifyPropertyChanged, which lets binding code or other listeners
        ''' follow changes made through the setters.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' In Visual Basic, RaiseEvent does nothing when there are no handlers, so setters can call
        ''' this without checking for subscribers. It is Protected, so a derived class can raise
        ''' notifications for its own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A key/value pair used as an entry of the opzioni arrays. Its namespace matches the item
    ''' namespace those arrays declare, so entries written inside an opzioni wrapper and this type's
    ''' own elements share a namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://datatype.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class opzione
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private chiaveField As String
        
        Private valoreField As String
        
        ''' <summary>
        ''' With Order 0 for chiave and 1 for valore, the key element is always written before the
        ''' value element.
        ''' </summary>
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
    ''' Response data for a revoke, carried by revokeResponse. It has the same four members, in the
    ''' same order, as CreateAuthRes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class RevokeAuthRes
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the outcome code as the plain text read from the response. The class does not
        ''' parse or check it.
        ''' </summary>
        Private codEsitoField As String
        
        Private erroriField() As errore
        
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
        
        ''' <summary>
        ''' The list of errore items sits in an errori wrapper element. An absent wrapper leaves
        ''' this property Nothing after reading, which differs from an empty array. Code reading it
        ''' should test for Nothing before looping.
        ''' </summary>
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
        
        ''' <summary>
        ''' A single nested info element in third position, between the error list and the
        ''' comunicazioni list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        ''' Same array pattern as errori: a wrapper element with comunicazione items in the datatype
        ''' namespace, and Nothing entries skipped on write.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3),  _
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
    ''' Request data for a revoke, carried by revokeRequest. Its members, Order values and array
    ''' item names match CheckTokenReq, so either class fills in the same way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class RevokeAuthReq
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private userIdField As String
        
        Private identificativoField As identificativo
        
        Private cfUtenteField As String
        
        Private tokenField As String
        
        Private contestoField As String
        
        Private applicazioneField As String
        
        ''' <summary>
        ''' As in CheckTokenReq, this array is stored by reference and not copied.
        ''' </summary>
        Private opzioniField() As opzione
        
        Private infoAggiuntiveField() As info
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property userId() As String
            Get
                Return Me.userIdField
            End Get
            Set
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
        Public Property token() As String
            Get
                Return Me.tokenField
            End Get
            Set
                Me.tokenField = value
                Me.RaisePropertyChanged("token")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property contesto() As String
            Get
                Return Me.contestoField
            End Get
            Set
                Me.contestoField = value
                Me.RaisePropertyChanged("contesto")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property applicazione() As String
            Get
                Return Me.applicazioneField
            End Get
            Set
                Me.applicazioneField = value
                Me.RaisePropertyChanged("applicazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6),  _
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
        ''' The info items of this array are again written under the element name "opzione", as in
        ''' CheckTokenReq.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=7),  _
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response data for a create, carried by createResponse. Its shape matches RevokeAuthRes
    ''' member for member, including the Order values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9340.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it")>  _
    Public Class CreateAuthRes
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codEsitoField As String
        
        Private erroriField() As errore
        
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
        Public Property info() As info
            Get
                Return Me.infoField
            End Get
            Set
                Me.infoField = value
                Me.RaisePropertyChanged("info")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3),  _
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
    ''' Message contract for the create call. With IsWrapped false, WCF adds no wrapper element
    ''' named after the operation, so the body holds only the CreateAuthReq element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class createRequest
        
        ''' <summary>
        ''' The single body member is a public field rather than a property. Its XML element uses
        ''' the field name and the namespace given here, so renaming the field changes the element
        ''' the service receives.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it", Order:=0)>  _
        Public CreateAuthReq As CreateAuthReq
        
        ''' <summary>
        ''' The parameterless constructor lets WCF create the message when reading it. The member
        ''' stays Nothing until it is set.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an existing request object without copying it, so later changes to that object
        ''' also change what this message sends.
        ''' </summary>
        Public Sub New(ByVal CreateAuthReq As CreateAuthReq)
            MyBase.New
            Me.CreateAuthReq = CreateAuthReq
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the create reply. Reading an incoming body fills CreateAuthRes from the
    ''' single unwrapped body element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class createResponse
        
        ''' <summary>
        ''' If the reply body lacks this element, the field stays Nothing, so callers should check
        ''' it before reading codEsito or errori.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it", Order:=0)>  _
        Public CreateAuthRes As CreateAuthRes
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CreateAuthRes As CreateAuthRes)
            MyBase.New
            Me.CreateAuthRes = CreateAuthRes
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the revoke call, built the same way as createRequest with one unwrapped
    ''' body member.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class revokeRequest
        
        ''' <summary>
        ''' The element name comes from the field name RevokeAuthReq, in the authservice namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it", Order:=0)>  _
        Public RevokeAuthReq As RevokeAuthReq
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps a reference to the given request, as the create wrapper does.
        ''' </summary>
        Public Sub New(ByVal RevokeAuthReq As RevokeAuthReq)
            MyBase.New
            Me.RevokeAuthReq = RevokeAuthReq
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the revoke reply. Its single body member receives the RevokeAuthRes
    ''' element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class revokeResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it", Order:=0)>  _
        Public RevokeAuthRes As RevokeAuthRes
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given response object itself, without copying it.
        ''' </summary>
        Public Sub New(ByVal RevokeAuthRes As RevokeAuthRes)
            MyBase.New
            Me.RevokeAuthRes = RevokeAuthRes
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the token check call. It wraps one CheckTokenReq as the unwrapped body
    ''' element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class checkTokenRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it", Order:=0)>  _
        Public CheckTokenReq As CheckTokenReq
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The passed request is stored by reference, so it should be fully filled in before the
        ''' message is sent.
        ''' </summary>
        Public Sub New(ByVal CheckTokenReq As CheckTokenReq)
            MyBase.New
            Me.CheckTokenReq = CheckTokenReq
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the token check reply. Its body member has the type CheckTokenRes.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class checkTokenResponse
        
        ''' <summary>
        ''' As with the other replies, a missing body element leaves this field Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://authservice.xsd.wsdl.auth.a2f.sts.sanita.finanze.it", Order:=0)>  _
        Public CheckTokenRes As CheckTokenRes
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CheckTokenRes As CheckTokenRes)
            MyBase.New
            ' Keeps the given reference. A Nothing argument is stored as is, and nothing here
            ' checks it.
            Me.CheckTokenRes = CheckTokenRes
        End Sub
    End Class
    
End Namespace
