' Declares data-contract classes that the DataContractSerializer maps to and from XML elements in
' one shared XML namespace: two response messages, annullaErogazioneFarmResponse and
' prescrizioneIdentificataResponse, plus the records and lists they carry.
' prescrizioneIdentificataResponse nests a datiAssistitoInChiaro record and an
' elencoFarmaciErogati list of farmErogato items, next to members typed prescrizione and
' elencoAnomalie. annullaErogazioneFarmResponse pairs an esito string with an elencoAnomalie, and
' elencoPrestazioniErog lists prestazioneErog items. Each record class keeps unrecognised XML in
' ExtensionData and raises PropertyChanged from its setters. Properties may be set in any order,
' because element order on the wire comes from the Order attributes, not from assignment order.
Option Strict On
Option Explicit On


Namespace SR_SAR_Puglia
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these accessors. DataContract binds the
    ''' class to an XML element name and namespace, so renaming the class does not change the wire
    ''' name, but editing Name or Namespace breaks compatibility with existing messages.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="prescrizioneIdentificataResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class prescrizioneIdentificataResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized only affects Serializable-style formatters, so binary serialization drops
        ''' unknown data while the data contract path still fills and writes it through
        ''' ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets Serializable-style deserialization accept streams that lack this
        ''' field, leaving it Nothing instead of failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cdaInstanceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prescrizioneField As prescrizione
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private datiAssistitoInChiaroField As datiAssistitoInChiaro
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private statoRicettaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoFarmaciErogatiField As elencoFarmaciErogati
        
        ''' <summary>
        ''' A plain Boolean, so it can never be Nothing and starts as False until a setter or the
        ''' deserializer changes it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private oscuratoField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoAnomalieField As elencoAnomalie
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private testata2Field As String
        
        ''' <summary>
        ''' The serializer stores elements it does not recognise here on read and writes them back
        ''' on write, so a newer sender's extra data survives a read-modify-write round trip.
        ''' Browsable False hides it from property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' No change check and no PropertyChanged here, unlike the data members.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Members without an Order come before all ordered ones and are sorted alphabetically
        ''' among themselves, so cdaInstance is written first and prescrizione second, followed by
        ''' Order 2 through 7. With EmitDefaultValue False, a Nothing value leaves the element out
        ''' entirely.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property cdaInstance() As String
            Get
                Return Me.cdaInstanceField
            End Get
            Set
                ' ReferenceEquals compares string identity, not text. Assigning "A" twice from the
                ' same literal raises nothing, but assigning an equal string built at run time
                ' counts as a change and raises the event.
                If (Object.ReferenceEquals(Me.cdaInstanceField, value) <> true) Then
                    Me.cdaInstanceField = value
                    ' Called only after the field is updated, so handlers that read the property
                    ' see the new value.
                    Me.RaisePropertyChanged("cdaInstance")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property prescrizione() As prescrizione
            Get
                Return Me.prescrizioneField
            End Get
            Set
                ' The comparison is by reference, so mutating the existing prescrizione object in
                ' place raises nothing here. Only replacing the instance does.
                If (Object.ReferenceEquals(Me.prescrizioneField, value) <> true) Then
                    Me.prescrizioneField = value
                    Me.RaisePropertyChanged("prescrizione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 places this element after the two unordered members. Gaps are allowed because
        ''' only the relative order matters.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property datiAssistitoInChiaro() As datiAssistitoInChiaro
            Get
                Return Me.datiAssistitoInChiaroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.datiAssistitoInChiaroField, value) <> true) Then
                    Me.datiAssistitoInChiaroField = value
                    Me.RaisePropertyChanged("datiAssistitoInChiaro")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a raw string, so the class imposes no format or range on the value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property statoRicetta() As String
            Get
                Return Me.statoRicettaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.statoRicettaField, value) <> true) Then
                    Me.statoRicettaField = value
                    Me.RaisePropertyChanged("statoRicetta")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Holds the whole list object. Adding or removing items changes that object in place and
        ''' raises no PropertyChanged here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public Property elencoFarmaciErogati() As elencoFarmaciErogati
            Get
                Return Me.elencoFarmaciErogatiField
            End Get
            Set
                If (Object.ReferenceEquals(Me.elencoFarmaciErogatiField, value) <> true) Then
                    Me.elencoFarmaciErogatiField = value
                    Me.RaisePropertyChanged("elencoFarmaciErogati")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue is left at its default, so this element is always written, even when
        ''' the value is False, unlike the other members, which are skipped when Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property oscurato() As Boolean
            Get
                Return Me.oscuratoField
            End Get
            Set
                ' Boolean Equals compares values, so assigning the current value again raises no
                ' event, for example setting False when it is already False.
                If (Me.oscuratoField.Equals(value) <> true) Then
                    Me.oscuratoField = value
                    Me.RaisePropertyChanged("oscurato")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 6 puts this after oscurato and before testata2. A Nothing value omits the element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property elencoAnomalie() As elencoAnomalie
            Get
                Return Me.elencoAnomalieField
            End Get
            Set
                If (Object.ReferenceEquals(Me.elencoAnomalieField, value) <> true) Then
                    Me.elencoAnomalieField = value
                    Me.RaisePropertyChanged("elencoAnomalie")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Highest Order in the class, so it is always the last element written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property testata2() As String
            Get
                Return Me.testata2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.testata2Field, value) <> true) Then
                    Me.testata2Field = value
                    Me.RaisePropertyChanged("testata2")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Standard change notification for data binding. Handlers receive the sender and the
        ''' property name passed to RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so subclasses can raise notifications too. RaiseEvent does nothing when no
        ''' handler is attached, so no null check is needed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A nested record used by prescrizioneIdentificataResponse.datiAssistitoInChiaro. Both members
    ''' are unordered, so they serialize alphabetically.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="datiAssistitoInChiaro", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class datiAssistitoInChiaro
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Kept as a single string. The class does no splitting or validation.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cognNomeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private indirizzoField As String
        
        ''' <summary>
        ''' Round-trips unknown child elements of this record the same way as the response class
        ''' does.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Alphabetically before indirizzo, so written first. Omitted when Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property cognNome() As String
            Get
                Return Me.cognNomeField
            End Get
            Set
                ' A reference check, so an equal but distinct string instance still raises
                ' PropertyChanged.
                If (Object.ReferenceEquals(Me.cognNomeField, value) <> true) Then
                    Me.cognNomeField = value
                    Me.RaisePropertyChanged("cognNome")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property indirizzo() As String
            Get
                Return Me.indirizzoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.indirizzoField, value) <> true) Then
                    Me.indirizzoField = value
                    Me.RaisePropertyChanged("indirizzo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each record class has its own event and raiser, so subscribing to the parent response
        ''' does not report changes inside this nested object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' CollectionDataContract makes the list itself the XML element, with each item written as a
    ''' farmErogato child in list order. An empty list yields an element with no children.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="elencoFarmaciErogati", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="farmErogato"),  _
     System.SerializableAttribute()>  _
    Public Class elencoFarmaciErogati
        Inherits System.Collections.Generic.List(Of farmErogato)
        
    End Class
    
    ''' <summary>
    ''' One entry of elencoFarmaciErogati. The three unordered members come first, sorted
    ''' alphabetically as codProdPrestErog, gruppoEquivalenza and targa, then quantita at Order 3.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="farmErogato", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class farmErogato
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codProdPrestErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private gruppoEquivalenzaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private targaField As String
        
        ''' <summary>
        ''' The quantity is carried as text, so callers must parse and check it themselves, and no
        ''' numeric range is enforced.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quantitaField As String
        
        ''' <summary>
        ''' Lets unknown elements inside one list item survive a round trip. The collection class
        ''' has no such slot of its own.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Omitted from the XML when Nothing, like the other reference members in this class.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codProdPrestErog() As String
            Get
                Return Me.codProdPrestErogField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codProdPrestErogField, value) <> true) Then
                    Me.codProdPrestErogField = value
                    Me.RaisePropertyChanged("codProdPrestErog")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property gruppoEquivalenza() As String
            Get
                Return Me.gruppoEquivalenzaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.gruppoEquivalenzaField, value) <> true) Then
                    Me.gruppoEquivalenzaField = value
                    Me.RaisePropertyChanged("gruppoEquivalenza")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property targa() As String
            Get
                Return Me.targaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.targaField, value) <> true) Then
                    Me.targaField = value
                    Me.RaisePropertyChanged("targa")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 puts this element last, after the alphabetically sorted unordered members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property quantita() As String
            Get
                Return Me.quantitaField
            End Get
            Set
                ' Equal text in a different string instance still raises the event.
                If (Object.ReferenceEquals(Me.quantitaField, value) <> true) Then
                    Me.quantitaField = value
                    Me.RaisePropertyChanged("quantita")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response made of an unordered esito, written first, followed by elencoAnomalie at Order 1.
    ''' Either one is left out of the XML when Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="annullaErogazioneFarmResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class annullaErogazioneFarmResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Kept as a string, with no check on what it holds.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private esitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoAnomalieField As elencoAnomalie
        
        ''' <summary>
        ''' Preserves unrecognised elements of this response for round trips.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Omitted when Nothing, so a reader must handle a missing esito.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.esitoField, value) <> true) Then
                    Me.esitoField = value
                    Me.RaisePropertyChanged("esito")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places this after esito. The same elencoAnomalie type is also used by
        ''' prescrizioneIdentificataResponse.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property elencoAnomalie() As elencoAnomalie
            Get
                Return Me.elencoAnomalieField
            End Get
            Set
                If (Object.ReferenceEquals(Me.elencoAnomalieField, value) <> true) Then
                    Me.elencoAnomalieField = value
                    Me.RaisePropertyChanged("elencoAnomalie")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Fires synchronously on the thread that runs the setter.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The list element writes each item as a prestazioneErog child, in the order the items appear
    ''' in the list.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="elencoPrestazioniErog", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="prestazioneErog"),  _
     System.SerializableAttribute()>  _
    Public Class elencoPrestazioniErog
        Inherits System.Collections.Generic.List(Of prestazioneErog)
        
    End Class
    
    ''' <summary>
    ''' One entry of elencoPrestazioniErog. Both members are unordered, so they serialize
    ''' alphabetically, codPrestazioneErog first.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="prestazioneErog", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class prestazioneErog
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codPrestazioneErogField As String
        
        ''' <summary>
        ''' The quantity is carried as text, and the class does no numeric parsing or range check.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quantitaErogField As String
        
        ''' <summary>
        ''' Keeps unknown child elements of this item so they are written back unchanged.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Omitted from the XML when Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codPrestazioneErog() As String
            Get
                Return Me.codPrestazioneErogField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codPrestazioneErogField, value) <> true) Then
                    Me.codPrestazioneErogField = value
                    Me.RaisePropertyChanged("codPrestazioneErog")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property quantitaErog() As String
            Get
                Return Me.quantitaErogField
            End Get
            Set
                ' A reference comparison, so only a new string instance or a change of identity
                ' raises the event.
                If (Object.ReferenceEquals(Me.quantitaErogField, value) <> true) Then
                    Me.quantitaErogField = value
                    Me.RaisePropertyChanged("quantitaErog")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name string is passed through unchecked, so it must match the property name for
        ''' bound handlers to react.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
