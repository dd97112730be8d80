' Four data contracts, assistito, datiFarm, datiRico and datiSpec, are declared here, and
' DataContractSerializer maps each one to and from an XML element of the same name in one shared
' contract namespace. Every value is carried as a string, except the nested farmaci and
' prestazioni objects. Each class keeps its state in private backing fields. It exposes that state
' through properties whose setters store a new reference and then announce it through
' PropertyChanged. Elements that arrive but match no member are held in ExtensionData, so they
' survive a read-then-write round trip. None of the classes validates, trims or converts its
' values, so formats are left entirely to whoever fills or reads them.
Option Strict On
Option Explicit On

Namespace SR_SAR_Puglia

    ''' <summary>
    ''' On the wire, the twelve members without an Order come first, sorted alphabetically by
    ''' DataContractSerializer (codFiscale through siglaUslResid, which are also declared in that
    ''' order). The eight members with Order 12 to 19 follow in ascending order, so numTessSasn is
    ''' the thirteenth element. DebuggerStepThrough makes the debugger step over these accessors
    ''' unless a breakpoint is placed inside them. Serializable additionally lets field-based
    ''' formatters work directly on the private fields below.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="assistito", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class assistito
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' DataContractSerializer fills this with any element it reads but cannot map to a member,
        ''' and writes it back out on serialization. NonSerialized keeps it out of the field-based
        ''' formatter path, which therefore carries only the named fields.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' OptionalField on this and every later backing field lets a field-based formatter read a
        ''' stream that lacks the field, leaving it Nothing instead of failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codFiscaleField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codIdCittadinoField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codSanitarioField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codUslResidField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cognomeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataNascitaField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descComuneResidField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private flagInAnagrafeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private indirizzoField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nomeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private sessoField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private siglaUslResidField As String

        ''' <summary>
        ''' This is the first of the eight fields whose properties carry an explicit Order. Moving
        ''' field declarations has no effect on element order, which comes only from the DataMember
        ''' attributes.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numTessSasnField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private socNavigazField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataNascitaEsteroField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataScadTesseraField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private istituzCompetenteField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numIdentPersField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numIdentTessField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private statoEsteroField As String

        ''' <summary>
        ''' The serializer assigns this while reading and reads it while writing. Unlike the data
        ''' properties, it compares nothing and raises no PropertyChanged, and Browsable(false)
        ''' keeps it out of designer property grids. Assigning Nothing discards the unknown
        ''' elements, so they are not re-emitted.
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
        ''' EmitDefaultValue false means a Nothing value produces no element at all, so a receiver
        ''' sees the member as absent rather than as an explicit nil.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codFiscale() As String
            Get
                Return Me.codFiscaleField
            End Get
            Set
                ' ReferenceEquals compares references, not text. Assigning Nothing over Nothing,
                ' or the same string instance again, raises no event. A distinct instance with
                ' equal characters still replaces the field and raises PropertyChanged. For
                ' example, if the field holds "AB" built at run time by concatenation, assigning
                ' the literal "AB" raises the event although the text is unchanged.
                If (Object.ReferenceEquals(Me.codFiscaleField, value) <> true) Then
                    ' The field is assigned before the event fires, so a handler that reads the
                    ' property back sees the new value.
                    Me.codFiscaleField = value
                    ' The string must match the property name exactly, because listeners such as
                    ' data bindings look the property up by it. Renaming the property without
                    ' updating this literal means listeners filtering by name no longer recognise
                    ' the change.
                    Me.RaisePropertyChanged("codFiscale")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This follows the same pattern as codFiscale: the getter returns the stored reference
        ''' untouched, and the setter notifies only when a different reference arrives.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codIdCittadino() As String
            Get
                Return Me.codIdCittadinoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codIdCittadinoField, value) <> true) Then
                    Me.codIdCittadinoField = value
                    Me.RaisePropertyChanged("codIdCittadino")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codSanitario() As String
            Get
                Return Me.codSanitarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codSanitarioField, value) <> true) Then
                    Me.codSanitarioField = value
                    Me.RaisePropertyChanged("codSanitario")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codUslResid() As String
            Get
                Return Me.codUslResidField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codUslResidField, value) <> true) Then
                    Me.codUslResidField = value
                    Me.RaisePropertyChanged("codUslResid")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cognomeField, value) <> true) Then
                    Me.cognomeField = value
                    Me.RaisePropertyChanged("cognome")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This is held as a string, not a Date, so the serializer neither parses nor checks its
        ''' layout. Whatever text arrives is passed through, and any conversion is left to callers.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property dataNascita() As String
            Get
                Return Me.dataNascitaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataNascitaField, value) <> true) Then
                    Me.dataNascitaField = value
                    Me.RaisePropertyChanged("dataNascita")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descComuneResid() As String
            Get
                Return Me.descComuneResidField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descComuneResidField, value) <> true) Then
                    Me.descComuneResidField = value
                    Me.RaisePropertyChanged("descComuneResid")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This is a plain string rather than a Boolean, so any text is accepted on reading, and
        ''' callers must interpret its value themselves.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property flagInAnagrafe() As String
            Get
                Return Me.flagInAnagrafeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.flagInAnagrafeField, value) <> true) Then
                    Me.flagInAnagrafeField = value
                    Me.RaisePropertyChanged("flagInAnagrafe")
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

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property sesso() As String
            Get
                Return Me.sessoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.sessoField, value) <> true) Then
                    Me.sessoField = value
                    Me.RaisePropertyChanged("sesso")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property siglaUslResid() As String
            Get
                Return Me.siglaUslResidField
            End Get
            Set
                If (Object.ReferenceEquals(Me.siglaUslResidField, value) <> true) Then
                    Me.siglaUslResidField = value
                    Me.RaisePropertyChanged("siglaUslResid")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Order 12 places this element right after the twelve unordered members. If an incoming
        ''' document puts it at another position, DataContractSerializer does not bind it to this
        ''' member, and it ends up in ExtensionData instead.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Property numTessSasn() As String
            Get
                Return Me.numTessSasnField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numTessSasnField, value) <> true) Then
                    Me.numTessSasnField = value
                    Me.RaisePropertyChanged("numTessSasn")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Order 13 makes this element follow numTessSasn directly. Swapping the two Order values
        ''' would swap their positions in every document written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public Property socNavigaz() As String
            Get
                Return Me.socNavigazField
            End Get
            Set
                If (Object.ReferenceEquals(Me.socNavigazField, value) <> true) Then
                    Me.socNavigazField = value
                    Me.RaisePropertyChanged("socNavigaz")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This is independent of dataNascita: setting one never touches the other, and either,
        ''' both or neither may appear in the same document.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
        Public Property dataNascitaEstero() As String
            Get
                Return Me.dataNascitaEsteroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataNascitaEsteroField, value) <> true) Then
                    Me.dataNascitaEsteroField = value
                    Me.RaisePropertyChanged("dataNascitaEstero")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This is another date kept as raw text. Nothing here compares it with the current date or
        ''' checks that it is well formed.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
        Public Property dataScadTessera() As String
            Get
                Return Me.dataScadTesseraField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataScadTesseraField, value) <> true) Then
                    Me.dataScadTesseraField = value
                    Me.RaisePropertyChanged("dataScadTessera")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
        Public Property istituzCompetente() As String
            Get
                Return Me.istituzCompetenteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.istituzCompetenteField, value) <> true) Then
                    Me.istituzCompetenteField = value
                    Me.RaisePropertyChanged("istituzCompetente")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public Property numIdentPers() As String
            Get
                Return Me.numIdentPersField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numIdentPersField, value) <> true) Then
                    Me.numIdentPersField = value
                    Me.RaisePropertyChanged("numIdentPers")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
        Public Property numIdentTess() As String
            Get
                Return Me.numIdentTessField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numIdentTessField, value) <> true) Then
                    Me.numIdentTessField = value
                    Me.RaisePropertyChanged("numIdentTess")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Order 19 makes this the last of the twenty assistito elements. The full sequence is the
        ''' twelve alphabetical members, then numTessSasn, socNavigaz, dataNascitaEstero,
        ''' dataScadTessera, istituzCompetente, numIdentPers, numIdentTess and statoEstero.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
        Public Property statoEstero() As String
            Get
                Return Me.statoEsteroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.statoEsteroField, value) <> true) Then
                    Me.statoEsteroField = value
                    Me.RaisePropertyChanged("statoEstero")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Handlers run synchronously on the thread that calls a setter. An exception thrown by a
        ''' handler propagates out of that setter after the field has already been updated, so the
        ''' new value stays stored.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' This is Protected so derived classes can notify for their own members. RaiseEvent does
        ''' nothing when no handler is attached, so setting properties before anyone subscribes
        ''' simply stores the values. The event arguments carry only the name, not the old or new
        ''' value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Two strings and one nested farmaci object make up this contract. With no explicit Order,
    ''' they are written alphabetically as codEsenzione, descEsenzione, farmaci, which matches their
    ''' declaration order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="datiFarm", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class datiFarm
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' This is a separate store from the one in assistito. Each instance keeps only the unknown
        ''' elements found inside its own datiFarm element.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codEsenzioneField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descEsenzioneField As String

        ''' <summary>
        ''' This stays Nothing until a caller or the serializer assigns it. With EmitDefaultValue
        ''' false on its property, a Nothing value means no farmaci element is written.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private farmaciField As farmaci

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
        ''' assistito and datiSpec are not linked to this class, and datiSpec also declares
        ''' codEsenzione, but each class keeps its own field and nothing synchronizes the two.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codEsenzione() As String
            Get
                Return Me.codEsenzioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codEsenzioneField, value) <> true) Then
                    Me.codEsenzioneField = value
                    Me.RaisePropertyChanged("codEsenzione")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descEsenzione() As String
            Get
                Return Me.descEsenzioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descEsenzioneField, value) <> true) Then
                    Me.descEsenzioneField = value
                    Me.RaisePropertyChanged("descEsenzione")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Only assignment through this setter is observed here. Changes made inside the object
        ''' this property returns raise no event from datiFarm, so listeners that need those changes
        ''' must watch the nested object.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property farmaci() As farmaci
            Get
                Return Me.farmaciField
            End Get
            Set
                ' For the nested object the check is also by reference. Assigning the instance
                ' already held does nothing, while assigning any other instance, even one with
                ' identical contents, raises the event.
                If (Object.ReferenceEquals(Me.farmaciField, value) <> true) Then
                    Me.farmaciField = value
                    Me.RaisePropertyChanged("farmaci")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Each of the four classes declares its own event. Subscribing to a datiFarm does not
        ''' report changes made to a datiSpec or to the nested farmaci.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Three text members are serialized alphabetically as quesitoDiagnostico, relazioneRicovero,
    ''' richiestaRicovero, which again matches their declaration order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="datiRico", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class datiRico
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' When a datiRico is created in code rather than read, this stays Nothing, and no extra
        ''' elements are written.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quesitoDiagnosticoField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private relazioneRicoveroField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private richiestaRicoveroField As String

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
        ''' With EmitDefaultValue false on all three members, a datiRico whose properties are all
        ''' Nothing serializes as an empty datiRico element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property quesitoDiagnostico() As String
            Get
                Return Me.quesitoDiagnosticoField
            End Get
            Set
                ' As elsewhere, equal text in a new string instance counts as a change and raises
                ' the event. Only reassigning the identical reference, or Nothing over Nothing, is
                ' skipped.
                If (Object.ReferenceEquals(Me.quesitoDiagnosticoField, value) <> true) Then
                    Me.quesitoDiagnosticoField = value
                    Me.RaisePropertyChanged("quesitoDiagnostico")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property relazioneRicovero() As String
            Get
                Return Me.relazioneRicoveroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.relazioneRicoveroField, value) <> true) Then
                    Me.relazioneRicoveroField = value
                    Me.RaisePropertyChanged("relazioneRicovero")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property richiestaRicovero() As String
            Get
                Return Me.richiestaRicoveroField
            End Get
            Set
                ' This setter changes only richiestaRicovero. relazioneRicovero and
                ' quesitoDiagnostico are never cleared or derived from it.
                If (Object.ReferenceEquals(Me.richiestaRicoveroField, value) <> true) Then
                    Me.richiestaRicoveroField = value
                    Me.RaisePropertyChanged("richiestaRicovero")
                End If
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' This is the same helper as in the other classes, with its own copy per class. A new
        ''' PropertyChangedEventArgs is allocated for every notification.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Eight members, none with an Order, are written alphabetically: codBranca, codEsenzione,
    ''' codPrioritaPrestazione, descBranca, descEsenzione, flagCiclica, prestazioni,
    ''' quesitoDiagnostico. This happens to be the declaration order as well, so renaming a property
    ''' can move its element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="datiSpec", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class datiSpec
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codBrancaField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codEsenzioneField As String

        ''' <summary>
        ''' All eight backing fields here are optional. A stream that carries only some of them
        ''' leaves the rest Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codPrioritaPrestazioneField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descBrancaField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descEsenzioneField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private flagCiclicaField As String

        ''' <summary>
        ''' This stays Nothing until assigned. Unlike the other members, its content is defined by
        ''' the prestazioni type rather than being a single string.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prestazioniField As prestazioni

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quesitoDiagnosticoField As String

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
        ''' codBranca and descBranca are set separately. Nothing here keeps the code and its
        ''' description consistent with each other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codBranca() As String
            Get
                Return Me.codBrancaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codBrancaField, value) <> true) Then
                    Me.codBrancaField = value
                    Me.RaisePropertyChanged("codBranca")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codEsenzione() As String
            Get
                Return Me.codEsenzioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codEsenzioneField, value) <> true) Then
                    Me.codEsenzioneField = value
                    Me.RaisePropertyChanged("codEsenzione")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codPrioritaPrestazione() As String
            Get
                Return Me.codPrioritaPrestazioneField
            End Get
            Set
                ' The value is stored exactly as given. No list of allowed values is checked, so
                ' any string, including Nothing, is accepted.
                If (Object.ReferenceEquals(Me.codPrioritaPrestazioneField, value) <> true) Then
                    Me.codPrioritaPrestazioneField = value
                    Me.RaisePropertyChanged("codPrioritaPrestazione")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descBranca() As String
            Get
                Return Me.descBrancaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descBrancaField, value) <> true) Then
                    Me.descBrancaField = value
                    Me.RaisePropertyChanged("descBranca")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descEsenzione() As String
            Get
                Return Me.descEsenzioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descEsenzioneField, value) <> true) Then
                    Me.descEsenzioneField = value
                    Me.RaisePropertyChanged("descEsenzione")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This is a string, not a Boolean, so its meaning depends on how callers compare the text.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property flagCiclica() As String
            Get
                Return Me.flagCiclicaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.flagCiclicaField, value) <> true) Then
                    Me.flagCiclicaField = value
                    Me.RaisePropertyChanged("flagCiclica")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Replacing the nested object raises PropertyChanged for prestazioni. Adding to or editing
        ''' the object already held does not, because the reference in the field stays the same.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property prestazioni() As prestazioni
            Get
                Return Me.prestazioniField
            End Get
            Set
                If (Object.ReferenceEquals(Me.prestazioniField, value) <> true) Then
                    Me.prestazioniField = value
                    Me.RaisePropertyChanged("prestazioni")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This is separate from datiRico.quesitoDiagnostico. The contract treats each as a member
        ''' of its own type, and setting one leaves the other untouched.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property quesitoDiagnostico() As String
            Get
                Return Me.quesitoDiagnosticoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.quesitoDiagnosticoField, value) <> true) Then
                    Me.quesitoDiagnosticoField = value
                    Me.RaisePropertyChanged("quesitoDiagnostico")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Listeners attached here hear only the eight datiSpec members. ExtensionData never raises
        ''' this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' The name passed in is forwarded unchecked. A misspelled string still raises the event,
        ''' but listeners cannot match it to any property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
