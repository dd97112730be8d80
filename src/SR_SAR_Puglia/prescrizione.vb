Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace SR_SAR_Puglia
    
    ''' <summary>
    ''' The XML type name "prescrizione" and its namespace are fixed here, not taken from the class
    ''' name. Renaming the class leaves the wire name unchanged. Changing Name or Namespace makes
    ''' messages to and from the service stop matching this type. DebuggerStepThrough makes the
    ''' debugger step over every accessor in the class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="prescrizione", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class prescrizione
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Elements that DataContractSerializer reads but this type does not declare are kept here.
        ''' They are written back out when the record is serialized again, so a record read from the
        ''' service and sent back still carries those fields. NonSerialized only affects binary
        ''' serialization; the data contract serializer reaches this value through
        ''' IExtensibleDataObject instead.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream that lacks this field and
        ''' leaves it Nothing. Every field below carries the same attribute.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private annotazioneField As String
        
        ''' <summary>
        ''' The nested parts assistito, datiFarm, datiRico, datiSpec and prescrittore are held by
        ''' reference. Editing a member inside one of them raises no event on this record; only
        ''' assigning a different instance does.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private assistitoField As assistito
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codRicettaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataEmissioneField As String
        
        ''' <summary>
        ''' DataContractSerializer creates the instance without running a constructor, so every
        ''' field starts as Nothing and stays so unless its element appears in the message being
        ''' read.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataScadenzaField As String
        
        ''' <summary>
        ''' If this field is set, binary serialization of the record also needs the datiFarm type to
        ''' be serializable. A Nothing field adds nothing to the binary stream.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private datiFarmField As datiFarm
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private datiRicoField As datiRico
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private datiSpecField As datiSpec
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private flagSuggeritaField As String
        
        ''' <summary>
        ''' impPrescrizione is last of the ten unordered members in name order. In the XML it
        ''' therefore sits directly before IUP, the member with the lowest Order.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private impPrescrizioneField As String
        
        ''' <summary>
        ''' Were it not for its Order, the uppercase name IUP would sort ahead of every lowercase
        ''' name by ordinal comparison, since 'I' is 73 and 'a' is 97. With Order 10 its place is
        ''' fixed.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IUPField As String
        
        ''' <summary>
        ''' Binary deserialization writes these fields directly without passing through any setter.
        ''' Values restored that way raise no PropertyChanged event.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private naturaPrescrizioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prescrittoreField As prescrittore
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private statoPrescrizioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ticketPrescrizioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoPrescrizioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codRegioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codStrutturaField As String
        
        ''' <summary>
        ''' testata1Field and testata2Field back two independent members with consecutive Orders 18
        ''' and 19. Neither value is derived from the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private testata1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private testata2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoRicField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private oscuramDatiField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ricettaInternaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codEsenzioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nonEsenteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private redditoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codDiagnosiField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrizioneDiagnosiField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoVisitaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispRegField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private indicazionePrescrField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private altroField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private classePrioritaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private chiusuraDiffField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private chiusuraForzataField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prescrizioneFruitaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoErogazioneSpecField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoErogazioneFarmField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quotaFissaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private franchigiaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private galDirChiamAltroField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataSpedizioneField As String
        
        ''' <summary>
        ''' The three dispRic fields back members with Orders 42, 43 and 44, so their elements are
        ''' written one after another in that sequence when all three are set.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispRic1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispRic2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispRic3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codAutenticazioneMedicoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codAutenticazioneErogatoreField As String
        
        ''' <summary>
        ''' Field declaration order plays no part in the XML sequence. Only each property's Order
        ''' and name decide where its element goes.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codEseNazField As String
        
        ''' <summary>
        ''' Browsable false hides this from the Windows Forms property grid. It is not a data
        ''' member: the serializer fills and reads it through IExtensibleDataObject.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns Nothing for a record built in code and never read from a message. In
                ' that case no extra elements are added when the record is written.
                Return Me.extensionDataField
            End Get
            Set
                ' Replacing or clearing this value drops any unknown elements captured on reading,
                ' so they are not sent back.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue false leaves a Nothing value out of the XML entirely instead of writing
        ''' it as nil. The receiver therefore cannot tell a cleared value from one never set. An
        ''' empty string is not the default value, so it is still written as an empty element. No
        ''' Name is given, so the element name is the property name, and renaming the property
        ''' changes the wire contract. The ten members with no Order are written first, in name
        ''' order, ahead of everything that has an Order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property annotazione() As String
            Get
                ' Returns the stored reference. Because String is immutable, a caller cannot alter
                ' the record's text through it and can only replace the value with the setter.
                Return Me.annotazioneField
            End Get
            Set
                ' The test is reference identity, not string equality. Assigning an equal string
                ' held in a different instance still stores it and raises PropertyChanged.
                ' Assigning the same instance, or Nothing over Nothing, raises nothing. Every
                ' setter below follows the same rule.
                If (Object.ReferenceEquals(Me.annotazioneField, value) <> true) Then
                    ' The field is stored before the event is raised, so a handler that reads
                    ' annotazione during the notification already sees the new text.
                    Me.annotazioneField = value
                    ' The text passed must equal the property name exactly, because listeners such
                    ' as Windows Forms bindings match on it. A renamed property needs this literal
                    ' renamed too.
                    Me.RaisePropertyChanged("annotazione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' When this is Nothing the whole nested element is omitted from the message, not sent
        ''' empty.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property assistito() As assistito
            Get
                ' Hands out the held instance itself, not a copy. Changes made through the
                ' returned object show in this record and in its next serialized message.
                Return Me.assistitoField
            End Get
            Set
                ' Re-assigning the instance already held is silent, even if its contents were
                ' edited in place since the last assignment.
                If (Object.ReferenceEquals(Me.assistitoField, value) <> true) Then
                    ' Storing the same instance in two records makes them share it. An edit made
                    ' through either record appears in both.
                    Me.assistitoField = value
                    ' A handler learns only that assistito changed. The event arguments carry the
                    ' name, not the old or new instance, so the previous value cannot be recovered
                    ' from the event.
                    Me.RaisePropertyChanged("assistito")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' By ordinal name order this is third of the unordered members: annotazione, then
        ''' assistito ('n' before 's'), then codRicetta ('a' before 'c').
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codRicetta() As String
            Get
                Return Me.codRicettaField
            End Get
            Set
                ' When reading, the serializer assigns through this setter only for elements
                ' present in the message. An absent codRicetta element leaves the field Nothing
                ' and raises no event.
                If (Object.ReferenceEquals(Me.codRicettaField, value) <> true) Then
                    Me.codRicettaField = value
                    Me.RaisePropertyChanged("codRicetta")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Fourth in the unordered group. At the fifth character 'E' (69) sorts before 'S' (83), so
        ''' dataEmissione is written before dataScadenza.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property dataEmissione() As String
            Get
                Return Me.dataEmissioneField
            End Get
            Set
                ' Dates are kept as the text the service sends and are never parsed here. Any
                ' format passes through unchecked, and comparing two values compares text, not
                ' dates.
                If (Object.ReferenceEquals(Me.dataEmissioneField, value) <> true) Then
                    ' No trimming or normalization happens before storing, so leading or trailing
                    ' spaces reach the XML exactly as given.
                    Me.dataEmissioneField = value
                    Me.RaisePropertyChanged("dataEmissione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Fifth in the unordered group. It precedes datiFarm because the fourth characters differ
        ''' and 'a' sorts before 'i'.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property dataScadenza() As String
            Get
                Return Me.dataScadenzaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataScadenzaField, value) <> true) Then
                    Me.dataScadenzaField = value
                    ' Changing dataScadenza raises no event for dataEmissione or any other
                    ' property. Each setter reports only its own name.
                    Me.RaisePropertyChanged("dataScadenza")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' datiFarm, datiRico and datiSpec follow one another in that order, because their fifth
        ''' letters F, R and S sort in that sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property datiFarm() As datiFarm
            Get
                ' Returns the held instance. A caller that edits it through this reference changes
                ' what this record will send, without any notification.
                Return Me.datiFarmField
            End Get
            Set
                ' Replacing datiFarm with a new instance that holds identical values still raises
                ' the event, because identity decides here, not content.
                If (Object.ReferenceEquals(Me.datiFarmField, value) <> true) Then
                    Me.datiFarmField = value
                    Me.RaisePropertyChanged("datiFarm")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property datiRico() As datiRico
            Get
                Return Me.datiRicoField
            End Get
            Set
                ' Assigning Nothing over a set datiRico raises the event once and empties the
                ' field. A second Nothing assignment finds both references equal and does nothing.
                If (Object.ReferenceEquals(Me.datiRicoField, value) <> true) Then
                    Me.datiRicoField = value
                    Me.RaisePropertyChanged("datiRico")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property datiSpec() As datiSpec
            Get
                Return Me.datiSpecField
            End Get
            Set
                ' A handler that assigns datiSpec again from inside the event re-enters this
                ' setter. With the same instance it stops at this test; with a new one it raises a
                ' nested event before the outer call returns.
                If (Object.ReferenceEquals(Me.datiSpecField, value) <> true) Then
                    Me.datiSpecField = value
                    Me.RaisePropertyChanged("datiSpec")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ninth of the ten unordered members. Only impPrescrizione comes after it before the
        ''' ordered block begins.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property flagSuggerita() As String
            Get
                Return Me.flagSuggeritaField
            End Get
            Set
                ' Any text the caller or service supplies is accepted unchanged. This setter
                ' checks no list of allowed values.
                If (Object.ReferenceEquals(Me.flagSuggeritaField, value) <> true) Then
                    Me.flagSuggeritaField = value
                    Me.RaisePropertyChanged("flagSuggerita")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property impPrescrizione() As String
            Get
                Return Me.impPrescrizioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.impPrescrizioneField, value) <> true) Then
                    ' Amounts are plain strings as well, with no numeric parsing, rounding or
                    ' range check in this type.
                    Me.impPrescrizioneField = value
                    ' Because the raise sits inside the If, re-assigning the same string instance
                    ' costs only the reference comparison and notifies no one.
                    Me.RaisePropertyChanged("impPrescrizione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 10 places IUP after every member without an Order, whatever its name. Members with
        ''' an Order follow in ascending value, from 10 here up to 47 on codEseNaz. Reading is
        ''' sequence-sensitive: an element that arrives out of this position is not bound to its
        ''' property and is kept in ExtensionData instead. A new member needs an Order that matches
        ''' its position in the service's element sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public Property IUP() As String
            Get
                ' With all 48 data members set, IUP is the eleventh element written: the ten
                ' unordered members come first, then Order 10.
                Return Me.IUPField
            End Get
            Set
                ' ReferenceEquals returns a Boolean, so comparing it with true only negates it.
                ' The block runs when the stored and incoming references differ.
                If (Object.ReferenceEquals(Me.IUPField, value) <> true) Then
                    Me.IUPField = value
                    ' Each notification allocates a fresh event-args object inside
                    ' RaisePropertyChanged, even when no handler is attached.
                    Me.RaisePropertyChanged("IUP")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 11 puts naturaPrescrizione directly after IUP. With every member set it is the
        ''' twelfth element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public Property naturaPrescrizione() As String
            Get
                Return Me.naturaPrescrizioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.naturaPrescrizioneField, value) <> true) Then
                    Me.naturaPrescrizioneField = value
                    Me.RaisePropertyChanged("naturaPrescrizione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' When prescrittore is Nothing its element is skipped entirely, and statoPrescrizione at
        ''' Order 13 then follows naturaPrescrizione directly.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Property prescrittore() As prescrittore
            Get
                ' Returns the held prescrittore itself. Editing it changes what this record sends,
                ' without going through this property's setter.
                Return Me.prescrittoreField
            End Get
            Set
                ' Only a change of prescrittore instance is reported; edits inside the current
                ' instance are not.
                If (Object.ReferenceEquals(Me.prescrittoreField, value) <> true) Then
                    Me.prescrittoreField = value
                    Me.RaisePropertyChanged("prescrittore")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Counting the ten unordered members plus Orders 10 through 13, statoPrescrizione is
        ''' element fourteen when all members are set.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public Property statoPrescrizione() As String
            Get
                Return Me.statoPrescrizioneField
            End Get
            Set
                ' Any string is stored. The setter enforces no set of states and no rule about
                ' which state may follow another.
                If (Object.ReferenceEquals(Me.statoPrescrizioneField, value) <> true) Then
                    Me.statoPrescrizioneField = value
                    Me.RaisePropertyChanged("statoPrescrizione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 14 places ticketPrescrizione immediately after statoPrescrizione and before
        ''' tipoPrescrizione at 15.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
        Public Property ticketPrescrizione() As String
            Get
                Return Me.ticketPrescrizioneField
            End Get
            Set
                ' Like the amount in impPrescrizione, this value is plain text; nothing here
                ' relates it numerically to any other member.
                If (Object.ReferenceEquals(Me.ticketPrescrizioneField, value) <> true) Then
                    Me.ticketPrescrizioneField = value
                    Me.RaisePropertyChanged("ticketPrescrizione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
        Public Property tipoPrescrizione() As String
            Get
                Return Me.tipoPrescrizioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoPrescrizioneField, value) <> true) Then
                    Me.tipoPrescrizioneField = value
                    Me.RaisePropertyChanged("tipoPrescrizione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' If two members shared an Order, they would be written in ordinal name order within that
        ''' rank. Here each value from 10 through 47 is used exactly once.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
        Public Property codRegione() As String
            Get
                Return Me.codRegioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codRegioneField, value) <> true) Then
                    Me.codRegioneField = value
                    Me.RaisePropertyChanged("codRegione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' codStruttura at Order 17 follows codRegione at 16. The two are stored independently and
        ''' neither setter touches the other field.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public Property codStruttura() As String
            Get
                Return Me.codStrutturaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codStrutturaField, value) <> true) Then
                    Me.codStrutturaField = value
                    Me.RaisePropertyChanged("codStruttura")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' testata1 and testata2 would also sort this way by name, but here Order 18 and 19 alone
        ''' decide their positions.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
        Public Property testata1() As String
            Get
                Return Me.testata1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.testata1Field, value) <> true) Then
                    Me.testata1Field = value
                    Me.RaisePropertyChanged("testata1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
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
        ''' Order 20. Moving tipoRic to another position means changing this number, and the service
        ''' must expect the element at the new place.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=20)>  _
        Public Property tipoRic() As String
            Get
                Return Me.tipoRicField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoRicField, value) <> true) Then
                    Me.tipoRicField = value
                    Me.RaisePropertyChanged("tipoRic")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Like every member here, oscuramDati is a plain string whose content this type never
        ''' inspects. What the value signals is left to callers and the service.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=21)>  _
        Public Property oscuramDati() As String
            Get
                Return Me.oscuramDatiField
            End Get
            Set
                ' Setting this raises only its own notification. Other members of the record are
                ' neither cleared nor re-notified.
                If (Object.ReferenceEquals(Me.oscuramDatiField, value) <> true) Then
                    Me.oscuramDatiField = value
                    Me.RaisePropertyChanged("oscuramDati")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 22 places ricettaInterna between oscuramDati at 21 and codEsenzione at 23.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=22)>  _
        Public Property ricettaInterna() As String
            Get
                Return Me.ricettaInternaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ricettaInternaField, value) <> true) Then
                    Me.ricettaInternaField = value
                    Me.RaisePropertyChanged("ricettaInterna")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' codEsenzione at 23 and nonEsente at 24 are not tied together in this type. Both can be
        ''' set, or neither, and each is written as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=23)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=24)>  _
        Public Property nonEsente() As String
            Get
                Return Me.nonEsenteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nonEsenteField, value) <> true) Then
                    Me.nonEsenteField = value
                    Me.RaisePropertyChanged("nonEsente")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 25. reddito is held as text, so no numeric format or range applies to it here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=25)>  _
        Public Property reddito() As String
            Get
                Return Me.redditoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.redditoField, value) <> true) Then
                    Me.redditoField = value
                    Me.RaisePropertyChanged("reddito")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Setting codDiagnosi does not fill or clear descrizioneDiagnosi at Order 27. The two
        ''' fields keep their own values.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=26)>  _
        Public Property codDiagnosi() As String
            Get
                Return Me.codDiagnosiField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codDiagnosiField, value) <> true) Then
                    Me.codDiagnosiField = value
                    Me.RaisePropertyChanged("codDiagnosi")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=27)>  _
        Public Property descrizioneDiagnosi() As String
            Get
                Return Me.descrizioneDiagnosiField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descrizioneDiagnosiField, value) <> true) Then
                    Me.descrizioneDiagnosiField = value
                    Me.RaisePropertyChanged("descrizioneDiagnosi")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 28 places tipoVisita after the two diagnosis members and before dispReg at 29.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=28)>  _
        Public Property tipoVisita() As String
            Get
                Return Me.tipoVisitaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoVisitaField, value) <> true) Then
                    Me.tipoVisitaField = value
                    Me.RaisePropertyChanged("tipoVisita")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=29)>  _
        Public Property dispReg() As String
            Get
                Return Me.dispRegField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dispRegField, value) <> true) Then
                    Me.dispRegField = value
                    Me.RaisePropertyChanged("dispReg")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' indicazionePrescr takes Order 30; altro follows at 31 and classePriorita at 32.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=30)>  _
        Public Property indicazionePrescr() As String
            Get
                Return Me.indicazionePrescrField
            End Get
            Set
                If (Object.ReferenceEquals(Me.indicazionePrescrField, value) <> true) Then
                    Me.indicazionePrescrField = value
                    Me.RaisePropertyChanged("indicazionePrescr")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=31)>  _
        Public Property altro() As String
            Get
                Return Me.altroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.altroField, value) <> true) Then
                    Me.altroField = value
                    Me.RaisePropertyChanged("altro")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' classePriorita is stored as whatever string is assigned. No priority ordering or
        ''' comparison is applied by this type.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=32)>  _
        Public Property classePriorita() As String
            Get
                Return Me.classePrioritaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.classePrioritaField, value) <> true) Then
                    Me.classePrioritaField = value
                    Me.RaisePropertyChanged("classePriorita")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' chiusuraDiff at 33 and chiusuraForzata at 34 are separate strings. This type does not
        ''' check them against each other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=33)>  _
        Public Property chiusuraDiff() As String
            Get
                Return Me.chiusuraDiffField
            End Get
            Set
                If (Object.ReferenceEquals(Me.chiusuraDiffField, value) <> true) Then
                    Me.chiusuraDiffField = value
                    Me.RaisePropertyChanged("chiusuraDiff")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=34)>  _
        Public Property chiusuraForzata() As String
            Get
                Return Me.chiusuraForzataField
            End Get
            Set
                If (Object.ReferenceEquals(Me.chiusuraForzataField, value) <> true) Then
                    Me.chiusuraForzataField = value
                    Me.RaisePropertyChanged("chiusuraForzata")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 35. prescrizioneFruita is written after the two chiusura members and before the
        ''' two tipoErogazione members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=35)>  _
        Public Property prescrizioneFruita() As String
            Get
                Return Me.prescrizioneFruitaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.prescrizioneFruitaField, value) <> true) Then
                    Me.prescrizioneFruitaField = value
                    Me.RaisePropertyChanged("prescrizioneFruita")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The Spec-before-Farm sequence comes from Orders 36 and 37. By name alone
        ''' tipoErogazioneFarm would be written first, since 'F' sorts before 'S'.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=36)>  _
        Public Property tipoErogazioneSpec() As String
            Get
                Return Me.tipoErogazioneSpecField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoErogazioneSpecField, value) <> true) Then
                    Me.tipoErogazioneSpecField = value
                    Me.RaisePropertyChanged("tipoErogazioneSpec")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=37)>  _
        Public Property tipoErogazioneFarm() As String
            Get
                Return Me.tipoErogazioneFarmField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoErogazioneFarmField, value) <> true) Then
                    Me.tipoErogazioneFarmField = value
                    Me.RaisePropertyChanged("tipoErogazioneFarm")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' quotaFissa at 38 and franchigia at 39 are text like the other amounts. Any arithmetic on
        ''' them happens outside this type.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=38)>  _
        Public Property quotaFissa() As String
            Get
                Return Me.quotaFissaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.quotaFissaField, value) <> true) Then
                    Me.quotaFissaField = value
                    Me.RaisePropertyChanged("quotaFissa")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=39)>  _
        Public Property franchigia() As String
            Get
                Return Me.franchigiaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.franchigiaField, value) <> true) Then
                    Me.franchigiaField = value
                    Me.RaisePropertyChanged("franchigia")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 40. galDirChiamAltro is written just before dataSpedizione at 41.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=40)>  _
        Public Property galDirChiamAltro() As String
            Get
                Return Me.galDirChiamAltroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.galDirChiamAltroField, value) <> true) Then
                    Me.galDirChiamAltroField = value
                    Me.RaisePropertyChanged("galDirChiamAltro")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 41 places dataSpedizione far from dataEmissione and dataScadenza, which are
        ''' unordered and written near the start of the element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=41)>  _
        Public Property dataSpedizione() As String
            Get
                Return Me.dataSpedizioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataSpedizioneField, value) <> true) Then
                    Me.dataSpedizioneField = value
                    Me.RaisePropertyChanged("dataSpedizione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' dispRic1, dispRic2 and dispRic3 are independent. Setting one leaves the other two as
        ''' they were, including Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=42)>  _
        Public Property dispRic1() As String
            Get
                Return Me.dispRic1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.dispRic1Field, value) <> true) Then
                    Me.dispRic1Field = value
                    Me.RaisePropertyChanged("dispRic1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=43)>  _
        Public Property dispRic2() As String
            Get
                Return Me.dispRic2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.dispRic2Field, value) <> true) Then
                    Me.dispRic2Field = value
                    Me.RaisePropertyChanged("dispRic2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=44)>  _
        Public Property dispRic3() As String
            Get
                Return Me.dispRic3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.dispRic3Field, value) <> true) Then
                    Me.dispRic3Field = value
                    Me.RaisePropertyChanged("dispRic3")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 45 and 46 put the two codAutenticazione members together, with codEseNaz last at
        ''' 47.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=45)>  _
        Public Property codAutenticazioneMedico() As String
            Get
                Return Me.codAutenticazioneMedicoField
            End Get
            Set
                ' The value is kept as an ordinary string field, stored and written like any other
                ' member of this record.
                If (Object.ReferenceEquals(Me.codAutenticazioneMedicoField, value) <> true) Then
                    Me.codAutenticazioneMedicoField = value
                    Me.RaisePropertyChanged("codAutenticazioneMedico")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=46)>  _
        Public Property codAutenticazioneErogatore() As String
            Get
                Return Me.codAutenticazioneErogatoreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codAutenticazioneErogatoreField, value) <> true) Then
                    Me.codAutenticazioneErogatoreField = value
                    Me.RaisePropertyChanged("codAutenticazioneErogatore")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is the highest Order in the type. A member added after it needs a value above 47 to
        ''' be written after it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=47)>  _
        Public Property codEseNaz() As String
            Get
                ' Returns Nothing when no codEseNaz element was read or assigned, and the element
                ' is then left out of the next message.
                Return Me.codEseNazField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codEseNazField, value) <> true) Then
                    Me.codEseNazField = value
                    ' As in every setter here, the notification goes through RaisePropertyChanged.
                    ' A derived type raising its own names therefore reaches the same subscribers
                    ' through the same event.
                    Me.RaisePropertyChanged("codEseNaz")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DataContractSerializer writes only the DataMember properties, so handlers attached to
        ''' this event are never part of the XML message.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived type can announce changes of its own. The event runs
        ''' synchronously on the thread that ran the setter. A handler that throws propagates out of
        ''' that setter after the field has already been changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' With no subscribers RaiseEvent does nothing. This covers deserialization, when the
            ' serializer sets members through these setters on an instance that has no handlers
            ' yet.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
