' Defines the XML data contracts that DataContractSerializer maps to and from elements in one
' shared schema namespace: a prescribed service line, three response shapes, and the anomaly and
' communication records those responses carry. The responses nest the other types:
' checkPrescrizioneResponse holds an elencoAnomalie list of anomalia items and an
' elencoComunicazioni list of comunicazione items, and reportErogatoMensileResponse reuses
' elencoAnomalie. Each of the six non-collection classes keeps unrecognised incoming elements in
' ExtensionData, so they survive a read-then-write round trip. Each of those classes also raises
' PropertyChanged from its setters. Element order on the wire comes from the DataMember Order
' values, plus alphabetical ordering of the members that have no Order. Option Strict On rules out
' implicit narrowing conversions and late binding throughout the file.
Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace SR_SAR_Puglia
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="prestazionePrescritta", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class prestazionePrescritta
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements the serializer read that match no data member. NonSerialized keeps this
        ''' field out of formatter-based serialization, so only DataContractSerializer round-trips
        ''' it, through the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The class is also Serializable, and OptionalField lets formatter-based deserialization
        ''' accept a stream where this field is absent, leaving it Nothing instead of failing. It
        ''' has no effect on the XML contract, which the DataMember attribute on the property
        ''' governs.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codGruppoEquivalenzaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codMotivoNonSostField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codPrestazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaCUFField As String
        
        ''' <summary>
        ''' The quantity is kept as text. Nothing in this class parses or range-checks it, so a
        ''' non-numeric value passes through unchanged in both directions.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quantitaPrescrittaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codCatalogoPrescrField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoAccessoField As String
        
        ''' <summary>
        ''' Browsable(false) hides this bag from property grids. The serializer fills it on read and
        ''' writes its contents back on write, so replacing it with Nothing drops any unrecognised
        ''' elements from the next outgoing message.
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
        ''' DataMember sets no Name, so the element name is the property name, and renaming the
        ''' property changes the XML. EmitDefaultValue false means a Nothing value produces no
        ''' element at all rather than a nil element, so readers see an absent element and Nothing
        ''' as the same state. An empty string is not the default and is still written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codGruppoEquivalenza() As String
            Get
                Return Me.codGruppoEquivalenzaField
            End Get
            Set
                ' The guard compares references, not text. Assigning Nothing when the field is
                ' already Nothing, or assigning the very same string instance, raises nothing.
                ' Assigning an equal string held in a different instance still stores it and
                ' raises PropertyChanged.
                If (Object.ReferenceEquals(Me.codGruppoEquivalenzaField, value) <> true) Then
                    Me.codGruppoEquivalenzaField = value
                    ' The field is assigned before the event fires, so a handler that reads
                    ' codGruppoEquivalenza sees the new value.
                    Me.RaisePropertyChanged("codGruppoEquivalenza")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codMotivoNonSost() As String
            Get
                Return Me.codMotivoNonSostField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codMotivoNonSostField, value) <> true) Then
                    Me.codMotivoNonSostField = value
                    Me.RaisePropertyChanged("codMotivoNonSost")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codPrestazione() As String
            Get
                Return Me.codPrestazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codPrestazioneField, value) <> true) Then
                    Me.codPrestazioneField = value
                    Me.RaisePropertyChanged("codPrestazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property nota() As String
            Get
                Return Me.notaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.notaField, value) <> true) Then
                    Me.notaField = value
                    Me.RaisePropertyChanged("nota")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property notaCUF() As String
            Get
                Return Me.notaCUFField
            End Get
            Set
                If (Object.ReferenceEquals(Me.notaCUFField, value) <> true) Then
                    Me.notaCUFField = value
                    Me.RaisePropertyChanged("notaCUF")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property quantitaPrescritta() As String
            Get
                Return Me.quantitaPrescrittaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.quantitaPrescrittaField, value) <> true) Then
                    Me.quantitaPrescrittaField = value
                    Me.RaisePropertyChanged("quantitaPrescritta")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Members without an Order are written first, in ordinal alphabetical order, then members
        ''' with an Order in ascending order. The sequence is codGruppoEquivalenza,
        ''' codMotivoNonSost, codPrestazione, nota, notaCUF, quantitaPrescritta, then
        ''' codCatalogoPrescr (6) and tipoAccesso (7). Renaming one of the unordered properties can
        ''' move its element within that sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property codCatalogoPrescr() As String
            Get
                Return Me.codCatalogoPrescrField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codCatalogoPrescrField, value) <> true) Then
                    Me.codCatalogoPrescrField = value
                    Me.RaisePropertyChanged("codCatalogoPrescr")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property tipoAccesso() As String
            Get
                Return Me.tipoAccessoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoAccessoField, value) <> true) Then
                    Me.tipoAccessoField = value
                    Me.RaisePropertyChanged("tipoAccesso")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers receive the instance as sender and the property name in the event args. A
        ''' single assignment through any setter raises this event at most once.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' VB RaiseEvent does nothing when no handler is attached, so setters call this
        ''' unconditionally. Each setter passes a literal name that must be kept in step with its
        ''' property, since nothing checks it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="checkPrescrizioneResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class checkPrescrizioneResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Plays the same role as in prestazionePrescritta: unknown elements of a
        ''' checkPrescrizioneResponse are kept here for rewriting and are skipped by formatter
        ''' serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' elencoAnomalie is a List(Of anomalia) whose collection contract writes each item as an
        ''' anomalia element. It raises no change events, so adding or removing items is invisible
        ''' to PropertyChanged listeners on this response.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoAnomalieField As elencoAnomalie
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IUPField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codAutenticazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoComunicazioniField As elencoComunicazioni
        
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
        ''' With EmitDefaultValue false, a Nothing list writes no element. An empty list is not the
        ''' default and still writes an empty elencoAnomalie element, so Nothing and Count = 0
        ''' produce different XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property elencoAnomalie() As elencoAnomalie
            Get
                Return Me.elencoAnomalieField
            End Get
            Set
                ' Only replacing the list instance raises the event. Adding to or removing from
                ' the current list never passes through this setter.
                If (Object.ReferenceEquals(Me.elencoAnomalieField, value) <> true) Then
                    Me.elencoAnomalieField = value
                    Me.RaisePropertyChanged("elencoAnomalie")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ordering gives elencoAnomalie first because it has no Order, then IUP (1),
        ''' codAutenticazione (2) and elencoComunicazioni (3).
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property IUP() As String
            Get
                Return Me.IUPField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IUPField, value) <> true) Then
                    Me.IUPField = value
                    Me.RaisePropertyChanged("IUP")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property codAutenticazione() As String
            Get
                Return Me.codAutenticazioneField
            End Get
            Set
                ' Same reference check as the other setters: a new but textually equal string
                ' still raises PropertyChanged("codAutenticazione").
                If (Object.ReferenceEquals(Me.codAutenticazioneField, value) <> true) Then
                    Me.codAutenticazioneField = value
                    Me.RaisePropertyChanged("codAutenticazione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' elencoComunicazioni writes each item as a comunicazione element. Like elencoAnomalie, it
        ''' is a plain list with no change notification of its own, and a Nothing value omits the
        ''' element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property elencoComunicazioni() As elencoComunicazioni
            Get
                Return Me.elencoComunicazioniField
            End Get
            Set
                If (Object.ReferenceEquals(Me.elencoComunicazioniField, value) <> true) Then
                    Me.elencoComunicazioniField = value
                    Me.RaisePropertyChanged("elencoComunicazioni")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The literal names passed here must match the four properties above, because listeners
        ''' filter on them.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="elencoAnomalie", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="anomalia"),  _
     System.SerializableAttribute()>  _
    Partial Public Class elencoAnomalie
        Inherits System.Collections.Generic.List(Of anomalia)
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="elencoComunicazioni", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="comunicazione"),  _
     System.SerializableAttribute()>  _
    Partial Public Class elencoComunicazioni
        Inherits System.Collections.Generic.List(Of comunicazione)
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="anomalia", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class anomalia
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps unknown elements of each anomalia item, so a list that is read and rewritten
        ''' preserves them item by item.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codCriticitaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codiceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrizioneField As String
        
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
        ''' None of the three anomalia members has an Order, so they are written alphabetically:
        ''' codCriticita, codice, descrizione.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codCriticita() As String
            Get
                Return Me.codCriticitaField
            End Get
            Set
                ' As in the other setters, an equal string from a different instance still raises
                ' PropertyChanged("codCriticita"), while reassigning the same instance does not.
                If (Object.ReferenceEquals(Me.codCriticitaField, value) <> true) Then
                    Me.codCriticitaField = value
                    Me.RaisePropertyChanged("codCriticita")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codiceField, value) <> true) Then
                    Me.codiceField = value
                    Me.RaisePropertyChanged("codice")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descrizioneField, value) <> true) Then
                    Me.descrizioneField = value
                    Me.RaisePropertyChanged("descrizione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners attached to an item hear only that item's changes; the containing
        ''' elencoAnomalie list does not forward them.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="comunicazione", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class comunicazione
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps unknown elements of each comunicazione item for rewriting, and is skipped by
        ''' formatter serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codiceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private messaggioField As String
        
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
        ''' This codice belongs to the comunicazione contract. It is written under the same element
        ''' name as anomalia.codice, but the two classes share no code, so a change to one is not
        ''' reflected in the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codiceField, value) <> true) Then
                    Me.codiceField = value
                    Me.RaisePropertyChanged("codice")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Neither member of this class has an Order, so messaggio is written after codice by
        ''' alphabetical order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property messaggio() As String
            Get
                Return Me.messaggioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.messaggioField, value) <> true) Then
                    Me.messaggioField = value
                    Me.RaisePropertyChanged("messaggio")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="reportErogatoMensileResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class reportErogatoMensileResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds unknown elements of a reportErogatoMensileResponse so they survive being read and
        ''' written again.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The CSV content is held as one string. This class neither splits nor parses it, and a
        ''' Nothing value emits no fileCSV element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fileCSVField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoAnomalieField As elencoAnomalie
        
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
        ''' With no Order, fileCSV is written before elencoAnomalie, which has Order 1.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property fileCSV() As String
            Get
                Return Me.fileCSVField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fileCSVField, value) <> true) Then
                    Me.fileCSVField = value
                    Me.RaisePropertyChanged("fileCSV")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Reuses the same elencoAnomalie collection contract as checkPrescrizioneResponse, so both
        ''' responses serialize anomalies identically, and a change to anomalia affects both.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property elencoAnomalie() As elencoAnomalie
            Get
                Return Me.elencoAnomalieField
            End Get
            Set
                ' Replacing the list raises PropertyChanged("elencoAnomalie"). Changing items
                ' inside the existing list does not.
                If (Object.ReferenceEquals(Me.elencoAnomalieField, value) <> true) Then
                    Me.elencoAnomalieField = value
                    Me.RaisePropertyChanged("elencoAnomalie")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="prescrizioniIdentificateResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class prescrizioniIdentificateResponse
        Inherits object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps unknown elements of this response for rewriting, and is skipped by formatter
        ''' serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The only payload of this response, typed as prescrizioniIdentificate. OptionalField lets
        ''' a formatter stream without it deserialize, leaving it Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoField As prescrizioniIdentificate
        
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
        ''' The element is named elenco after the property, not after its type
        ''' prescrizioniIdentificate. A Nothing value emits no element, so consumers reading this
        ''' response must handle elenco being Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property elenco() As prescrizioniIdentificate
            Get
                Return Me.elencoField
            End Get
            Set
                ' Reference comparison means reassigning the same instance is silent, while any
                ' other instance, including Nothing replacing a value, raises
                ' PropertyChanged("elenco").
                If (Object.ReferenceEquals(Me.elencoField, value) <> true) Then
                    Me.elencoField = value
                    Me.RaisePropertyChanged("elenco")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises the event with this instance as sender. When no handler is attached, VB
        ''' RaiseEvent makes the call a no-op.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
