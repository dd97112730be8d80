' Holds three data contracts exchanged with a remote service under one fixed XML namespace:
' operator details, calling-application details, and a response carrying a cdaInstance string and
' a nested prescrizione object. Each class keeps its values in private backing fields and exposes
' them through properties that DataContractSerializer reads and writes. A setter raises
' PropertyChanged only when the new value is a different reference from the stored one. Unknown
' XML elements met while reading are parked in ExtensionData and written back on the next
' serialization, so a round trip keeps data these contracts do not declare. The classes share no
' state and need no call order.
Namespace SR_SAR_Puglia
    
    ''' <summary>
    ''' Name and Namespace fix the XML element name and namespace on the wire and must match what
    ''' the remote party expects, so renaming the class in code is harmless but changing these
    ''' strings breaks the exchange; DebuggerStepThrough makes the debugger step over these members,
    ''' and Serializable lets the older formatters handle the type too.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="datiOperatore", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class datiOperatore
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept out of formatter serialization; DataContractSerializer reaches the unknown-member
        ''' data through the ExtensionData property, not through this field.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatter deserialization accept a stream in which this field is
        ''' absent, leaving it Nothing instead of failing; the same holds for each field marked this
        ''' way below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codStrutturaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codiceFiscaleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ruoloIstituzionaleField As String
        
        '''<summary>
        '''Campo per conservare dati di overflow aggiuntivi provenienti da un round trip di serializzazione.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns what the serializer stored while reading; Nothing when the incoming XML
                ' had no unknown elements or the object was built in code.
                Return Me.extensionDataField
            End Get
            Set
                ' Unlike the data properties, assigning this does no change check and raises no
                ' PropertyChanged event.
                Me.extensionDataField = value
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà codStruttura.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codStruttura() As String
            Get
                ' Because the member is marked EmitDefaultValue false, a Nothing value here is
                ' left out of the written XML entirely instead of being sent as a nil element.
                Return Me.codStrutturaField
            End Get
            Set
                ' ReferenceEquals compares references, not text: assigning the very same string
                ' instance, or Nothing when the field already holds Nothing, skips the event,
                ' while a different instance with identical characters, such as New String("X"c,
                ' 1) over an existing "X", still replaces the field and raises it.
                If (Object.ReferenceEquals(Me.codStrutturaField, value) <> true) Then
                    Me.codStrutturaField = value
                    ' The field is updated before the event, so a handler that reads codStruttura
                    ' back sees the new value.
                    Me.RaisePropertyChanged("codStruttura")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà codiceFiscale.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codiceFiscale() As String
            Get
                Return Me.codiceFiscaleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codiceFiscaleField, value) <> true) Then
                    Me.codiceFiscaleField = value
                    ' The name is a literal that listeners match against, so renaming the property
                    ' means updating this string by hand or handlers will be told about a member
                    ' that no longer exists.
                    Me.RaisePropertyChanged("codiceFiscale")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà ruoloIstituzionale.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ruoloIstituzionale() As String
            Get
                Return Me.ruoloIstituzionaleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ruoloIstituzionaleField, value) <> true) Then
                    Me.ruoloIstituzionaleField = value
                    Me.RaisePropertyChanged("ruoloIstituzionale")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers are held by this instance, so a listener attached to a long-lived object
        ''' stays reachable for as long as that object does.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called here only by the property setters, after the field has changed; Protected so a
        ''' derived class can raise the same notification for its own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the hidden delegate field VB creates for the event; copying
            ' it to a local first means a handler removed on another thread between the test and
            ' the call cannot leave a Nothing reference to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Invokes each handler in the delegate's list in turn with this object as sender;
                ' an exception from a handler propagates out of the setter after the field has
                ' already been changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Uses the same contract namespace as datiOperatore; all six members are strings, so any
    ''' timestamp, number or digest travels as text and this class neither parses nor checks it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="datiApplicativo", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class datiApplicativo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private applDigestField As String
        
        ''' <summary>
        ''' Stored as a String, so no date format is enforced here; whatever text the caller sets is
        ''' sent unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private createdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nomeField As String
        
        ''' <summary>
        ''' Plain text like the other members; this class neither produces nor validates the value,
        ''' it only carries it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nonceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private produttoreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private versioneField As String
        
        '''<summary>
        '''Campo per conservare dati di overflow aggiuntivi provenienti da un round trip di serializzazione.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà applDigest.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property applDigest() As String
            Get
                Return Me.applDigestField
            End Get
            Set
                If (Object.ReferenceEquals(Me.applDigestField, value) <> true) Then
                    Me.applDigestField = value
                    Me.RaisePropertyChanged("applDigest")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà created.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property created() As String
            Get
                Return Me.createdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.createdField, value) <> true) Then
                    Me.createdField = value
                    Me.RaisePropertyChanged("created")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà nome.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nomeField, value) <> true) Then
                    Me.nomeField = value
                    Me.RaisePropertyChanged("nome")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà nonce.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property nonce() As String
            Get
                Return Me.nonceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nonceField, value) <> true) Then
                    Me.nonceField = value
                    Me.RaisePropertyChanged("nonce")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà produttore.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property produttore() As String
            Get
                Return Me.produttoreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.produttoreField, value) <> true) Then
                    Me.produttoreField = value
                    Me.RaisePropertyChanged("produttore")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà versione.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property versione() As String
            Get
                Return Me.versioneField
            End Get
            Set
                ' Setting versione to Nothing makes it vanish from the next written XML, since
                ' Nothing members are not emitted.
                If (Object.ReferenceEquals(Me.versioneField, value) <> true) Then
                    Me.versioneField = value
                    Me.RaisePropertyChanged("versione")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs a string with a nested prescrizione object under the same XML namespace; only these
    ''' two members are declared, so any further elements in a received response end up in
    ''' ExtensionData rather than being lost.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="prescrizioneFirmataResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class prescrizioneFirmataResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cdaInstanceField As String
        
        ''' <summary>
        ''' Only reassigning the property goes through the setter below, so changes made to members
        ''' of the stored object raise no PropertyChanged on this response.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prescrizioneField As prescrizione
        
        '''<summary>
        '''Campo per conservare dati di overflow aggiuntivi provenienti da un round trip di serializzazione.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà cdaInstance.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property cdaInstance() As String
            Get
                ' Nothing after reading means the cdaInstance element was absent from the received
                ' XML.
                Return Me.cdaInstanceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cdaInstanceField, value) <> true) Then
                    Me.cdaInstanceField = value
                    Me.RaisePropertyChanged("cdaInstance")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Ottiene o imposta il valore della proprietà prescrizione.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property prescrizione() As prescrizione
            Get
                Return Me.prescrizioneField
            End Get
            Set
                ' A reference test on the nested object: assigning the same instance again raises
                ' no event, even if its contents changed in the meantime.
                If (Object.ReferenceEquals(Me.prescrizioneField, value) <> true) Then
                    Me.prescrizioneField = value
                    Me.RaisePropertyChanged("prescrizione")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as in the other two classes; each class carries its own copy because they
        ''' share no base type besides Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
