' Declares data-contract classes that DataContractSerializer maps to and from XML elements in one
' shared namespace, with change notification for bound consumers. Each class holds optional
' members, and each data-member setter stores the new reference and then raises PropertyChanged
' through that class's own RaisePropertyChanged. registraErogazioneFarmResponse nests an
' elencoDettagliTicket, which is a list of dettaglioTicket items, so deserializing one response
' fills the whole tree. Element order on the wire comes from the Order values plus alphabetical
' sorting of unordered members. ExtensionData keeps unknown elements so they survive a
' read-then-write round trip.
Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace SR_SAR_Puglia
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="prestazioneDiff", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class prestazioneDiff
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for ExtensionData. NonSerialized leaves it out of field-based
        ''' [Serializable] serialization, so only data-contract serialization fills it, with
        ''' elements the contract does not declare.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets field-based deserialization accept a stream where this field is
        ''' absent, leaving it Nothing. Each field marked this way below behaves the same.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codGruppoEquivalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codMotivazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codProdPrestField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrGruppoEquivalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrProdPrestField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrTestoLiberoNoteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private motivazNoteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nonSostField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaProdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prescrizione1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prescrizione2Field As String
        
        ''' <summary>
        ''' Held as String like the other members, so no numeric parsing or range check happens
        ''' here; the received text is stored and returned unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quantitaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codCatalogoPrescrField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoAccessoField As String
        
        ''' <summary>
        ''' Implements IExtensibleDataObject. During deserialization, unknown elements are parked
        ''' here and written back on serialization, so a message that is read and re-sent keeps
        ''' them. Unlike the data-member setters, this one raises no PropertyChanged.
        ''' Browsable(False) hides it from property grids.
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
        ''' EmitDefaultValue false means a Nothing value produces no element at all, rather than an
        ''' empty or nil element. Members without Order are written before ordered ones, in
        ''' alphabetical order of their names, so this one comes first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codGruppoEquival() As String
            Get
                Return Me.codGruppoEquivalField
            End Get
            Set
                ' Compares references, not text. Assigning Nothing over Nothing, or the same
                ' String instance, is skipped. A distinct String with equal content is still
                ' stored and still raises PropertyChanged. Every data-member setter below follows
                ' this pattern.
                If (Object.ReferenceEquals(Me.codGruppoEquivalField, value) = false) Then
                    Me.codGruppoEquivalField = value
                    ' The literal must match the property name for bound listeners to refresh the
                    ' right value; renaming the property means changing this string too.
                    Me.RaisePropertyChanged("codGruppoEquival")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codMotivazione() As String
            Get
                Return Me.codMotivazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codMotivazioneField, value) = false) Then
                    Me.codMotivazioneField = value
                    Me.RaisePropertyChanged("codMotivazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codProdPrest() As String
            Get
                Return Me.codProdPrestField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codProdPrestField, value) = false) Then
                    Me.codProdPrestField = value
                    Me.RaisePropertyChanged("codProdPrest")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descrGruppoEquival() As String
            Get
                Return Me.descrGruppoEquivalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descrGruppoEquivalField, value) = false) Then
                    Me.descrGruppoEquivalField = value
                    Me.RaisePropertyChanged("descrGruppoEquival")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descrProdPrest() As String
            Get
                Return Me.descrProdPrestField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descrProdPrestField, value) = false) Then
                    Me.descrProdPrestField = value
                    Me.RaisePropertyChanged("descrProdPrest")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descrTestoLiberoNote() As String
            Get
                Return Me.descrTestoLiberoNoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descrTestoLiberoNoteField, value) = false) Then
                    Me.descrTestoLiberoNoteField = value
                    Me.RaisePropertyChanged("descrTestoLiberoNote")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property motivazNote() As String
            Get
                Return Me.motivazNoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.motivazNoteField, value) = false) Then
                    Me.motivazNoteField = value
                    Me.RaisePropertyChanged("motivazNote")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property nonSost() As String
            Get
                Return Me.nonSostField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nonSostField, value) = false) Then
                    Me.nonSostField = value
                    Me.RaisePropertyChanged("nonSost")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property notaProd() As String
            Get
                Return Me.notaProdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.notaProdField, value) = false) Then
                    Me.notaProdField = value
                    Me.RaisePropertyChanged("notaProd")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property prescrizione1() As String
            Get
                Return Me.prescrizione1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.prescrizione1Field, value) = false) Then
                    Me.prescrizione1Field = value
                    Me.RaisePropertyChanged("prescrizione1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property prescrizione2() As String
            Get
                Return Me.prescrizione2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.prescrizione2Field, value) = false) Then
                    Me.prescrizione2Field = value
                    Me.RaisePropertyChanged("prescrizione2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property quantita() As String
            Get
                Return Me.quantitaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.quantitaField, value) = false) Then
                    Me.quantitaField = value
                    Me.RaisePropertyChanged("quantita")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order places this member after the twelve unordered members above, which are written
        ''' alphabetically from codGruppoEquival to quantita. Without Order, codCatalogoPrescr would
        ''' sort first, because C precedes G in ordinal comparison, and the element sequence a
        ''' schema-checking reader expects would shift.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Property codCatalogoPrescr() As String
            Get
                Return Me.codCatalogoPrescrField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codCatalogoPrescrField, value) = false) Then
                    Me.codCatalogoPrescrField = value
                    Me.RaisePropertyChanged("codCatalogoPrescr")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 13 puts tipoAccesso last, after codCatalogoPrescr. If two members shared one Order
        ''' value, they would fall back to alphabetical order between themselves.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public Property tipoAccesso() As String
            Get
                Return Me.tipoAccessoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoAccessoField, value) = false) Then
                    Me.tipoAccessoField = value
                    Me.RaisePropertyChanged("tipoAccesso")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Implements INotifyPropertyChanged; handlers receive the sender and the name of the
        ''' changed property, not the old or new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters can call this without
        ''' checking for subscribers. Because it is Protected, other parts of this Partial class and
        ''' subclasses can raise notifications, but it plays no role in serialization.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="registraErogazioneSpecResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class registraErogazioneSpecResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Holds a nested elencoAnomalie value whose members are defined elsewhere; it is read and
        ''' written as a child element of this response.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoAnomalieField As elencoAnomalie
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private esitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IUPField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private idRicettaField As String
        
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
        ''' With no Order, elencoAnomalie and esito are written first and alphabetically, so
        ''' elencoAnomalie precedes esito here. registraErogazioneFarmResponse uses the reverse
        ''' sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property elencoAnomalie() As elencoAnomalie
            Get
                Return Me.elencoAnomalieField
            End Get
            Set
                ' On an object type the reference check only notices a replaced instance. Changes
                ' made inside the same elencoAnomalie instance raise nothing on this class.
                If (Object.ReferenceEquals(Me.elencoAnomalieField, value) = false) Then
                    Me.elencoAnomalieField = value
                    Me.RaisePropertyChanged("elencoAnomalie")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.esitoField, value) = false) Then
                    Me.esitoField = value
                    Me.RaisePropertyChanged("esito")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order keeps IUP after the unordered members. Ordinal sorting alone would put the
        ''' upper-case name IUP before elencoAnomalie and esito. The resulting sequence is
        ''' elencoAnomalie, esito, IUP, idRicetta.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property IUP() As String
            Get
                Return Me.IUPField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IUPField, value) = false) Then
                    Me.IUPField = value
                    Me.RaisePropertyChanged("IUP")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 puts idRicetta after IUP. The Order values only need to rank the members
        ''' relative to each other; they do not have to start at zero or be contiguous.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property idRicetta() As String
            Get
                Return Me.idRicettaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.idRicettaField, value) = false) Then
                    Me.idRicettaField = value
                    Me.RaisePropertyChanged("idRicetta")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="registraErogazioneFarmResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class registraErogazioneFarmResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private esitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoAnomalieField As elencoAnomalie
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private idRicettaField As String
        
        ''' <summary>
        ''' calcoloEffettuato is kept as raw text. Nothing in this class checks or interprets its
        ''' value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private calcoloEffettuatoField As String
        
        ''' <summary>
        ''' Totals travel as String. Any arithmetic or formatting on them happens outside this
        ''' class, and malformed numeric text is not rejected during deserialization.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ticketTotaleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoDettagliTicketField As elencoDettagliTicket
        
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
        ''' esito is the only member without Order in this class, so it is written first. The rest
        ''' follow by Order 1 to 5, giving esito, elencoAnomalie, idRicetta, calcoloEffettuato,
        ''' ticketTotale, elencoDettagliTicket.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.esitoField, value) = false) Then
                    Me.esitoField = value
                    Me.RaisePropertyChanged("esito")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places elencoAnomalie after esito. The Spec response leaves both members
        ''' unordered and so writes them the other way round. The two classes therefore produce
        ''' different element sequences even for their shared members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property elencoAnomalie() As elencoAnomalie
            Get
                Return Me.elencoAnomalieField
            End Get
            Set
                If (Object.ReferenceEquals(Me.elencoAnomalieField, value) = false) Then
                    Me.elencoAnomalieField = value
                    Me.RaisePropertyChanged("elencoAnomalie")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property idRicetta() As String
            Get
                Return Me.idRicettaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.idRicettaField, value) = false) Then
                    Me.idRicettaField = value
                    Me.RaisePropertyChanged("idRicetta")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property calcoloEffettuato() As String
            Get
                Return Me.calcoloEffettuatoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.calcoloEffettuatoField, value) = false) Then
                    Me.calcoloEffettuatoField = value
                    Me.RaisePropertyChanged("calcoloEffettuato")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public Property ticketTotale() As String
            Get
                Return Me.ticketTotaleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ticketTotaleField, value) = false) Then
                    Me.ticketTotaleField = value
                    Me.RaisePropertyChanged("ticketTotale")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' If this is Nothing, the element is omitted entirely. An empty elencoDettagliTicket
        ''' instance is written as an element with no dettaglioTicket children, so a reader can tell
        ''' the two cases apart.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property elencoDettagliTicket() As elencoDettagliTicket
            Get
                Return Me.elencoDettagliTicketField
            End Get
            Set
                ' Replacing the list raises PropertyChanged, but adding or removing
                ' dettaglioTicket items in the existing list does not. elencoDettagliTicket is a
                ' plain List and raises no collection events.
                If (Object.ReferenceEquals(Me.elencoDettagliTicketField, value) = false) Then
                    Me.elencoDettagliTicketField = value
                    Me.RaisePropertyChanged("elencoDettagliTicket")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="elencoDettagliTicket", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="dettaglioTicket"),  _
     System.SerializableAttribute()>  _
    Partial Public Class elencoDettagliTicket
        Inherits System.Collections.Generic.List(Of dettaglioTicket)
        
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="dettaglioTicket", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class dettaglioTicket
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same role as in the classes above: it holds unknown child elements of one
        ''' dettaglioTicket item so they are re-emitted when that item is serialized again.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codProdPrestErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private progrPrescField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ticketConfezioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private diffGenericoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prezzoField As String
        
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
        ''' codProdPrestErog, progrPresc and ticketConfezione have no Order, so they are written
        ''' first in that alphabetical sequence; diffGenerico and prezzo follow by Order 3 and 4.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codProdPrestErog() As String
            Get
                Return Me.codProdPrestErogField
            End Get
            Set
                ' Each dettaglioTicket raises its own PropertyChanged. A listener on the enclosing
                ' response is not told when an item's members change.
                If (Object.ReferenceEquals(Me.codProdPrestErogField, value) = false) Then
                    Me.codProdPrestErogField = value
                    Me.RaisePropertyChanged("codProdPrestErog")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property progrPresc() As String
            Get
                Return Me.progrPrescField
            End Get
            Set
                If (Object.ReferenceEquals(Me.progrPrescField, value) = false) Then
                    Me.progrPrescField = value
                    Me.RaisePropertyChanged("progrPresc")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ticketConfezione() As String
            Get
                Return Me.ticketConfezioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ticketConfezioneField, value) = false) Then
                    Me.ticketConfezioneField = value
                    Me.RaisePropertyChanged("ticketConfezione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Without Order, diffGenerico would sort between codProdPrestErog and progrPresc. Order 3
        ''' moves it after ticketConfezione instead.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property diffGenerico() As String
            Get
                Return Me.diffGenericoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.diffGenericoField, value) = false) Then
                    Me.diffGenericoField = value
                    Me.RaisePropertyChanged("diffGenerico")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Written last in each dettaglioTicket element. Because the value is a String, its decimal
        ''' separator and precision are whatever the sender supplied.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public Property prezzo() As String
            Get
                Return Me.prezzoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.prezzoField, value) = false) Then
                    Me.prezzoField = value
                    Me.RaisePropertyChanged("prezzo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event, so subscriptions are per instance and never shared
        ''' between items of the same list.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed here comes from the calling setter's literal. An empty string or Nothing
        ''' would be delivered to handlers unchanged, since nothing here validates it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
