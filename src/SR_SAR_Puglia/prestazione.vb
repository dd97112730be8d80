Option Strict On
Option Explicit On


Namespace SR_SAR_Puglia
    
    ''' <summary>
    ''' Data contract for one prescribed service line. Every value is carried as text exactly as it
    ''' appears on the wire, including prices, quantities and dates; nothing here parses or
    ''' validates it. The contract name and namespace must match the service schema exactly, or
    ''' incoming elements will not bind to this type.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="prestazione", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class prestazione
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Field-based serialization skips this field. Unknown elements kept for a round trip are
        ''' therefore dropped if the object passes through a formatter like BinaryFormatter.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Lets field-based deserialization accept a stream that lacks this field, which is then
        ''' left as Nothing. Every field below carries the same attribute for the same reason.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codiceField As String
        
        ''' <summary>
        ''' Backing store for descrizione. DataMember sits on the property, so the data contract
        ''' serializer reads and writes through the property and this field name never reaches the
        ''' XML. The name matters only to field-based formatters: renaming it leaves the XML
        ''' unchanged, but a stream written before the rename would then load this member as
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrizioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private impPrestazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quantitaField As String
        
        ''' <summary>
        ''' statoPresc is stored as received. No set of allowed values is enforced here, so any
        ''' string a caller or the service supplies is accepted, kept and sent back unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private statoPrescField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private testoLiberoField As String
        
        ''' <summary>
        ''' First field of the ordered group. Its property carries Order 7, so its element is
        ''' written only after all seven unordered elements.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrTestoLiberoNoteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codProdPrestErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrProdPrestErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private flagErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codBrancaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prezzoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quantitaErogataField As String
        
        ''' <summary>
        ''' dataIniErog and dataFineErog are stored independently. Setting one never clears, copies
        ''' or adjusts the other, and either can be Nothing while the other holds text.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataIniErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataFineErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prezzoRimborsoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codPresidioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codRepartoField As String
        
        ''' <summary>
        ''' prescrizione1 and prescrizione2 are two fixed slots, not a list. Their properties carry
        ''' the consecutive Orders 19 and 20, so prescrizione1 always precedes prescrizione2 when
        ''' both are set.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prescrizione1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prescrizione2Field As String
        
        ''' <summary>
        ''' dispFust1 to dispFust3 are independent. Nothing requires them to be filled in sequence,
        ''' so dispFust3 may be set while dispFust1 stays Nothing, and then only dispFust3 is
        ''' written.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispFust1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispFust2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispFust3Field As String
        
        ''' <summary>
        ''' codCatalogoPrescrField and codCatalogoErogField are distinct fields whose properties
        ''' carry Orders 24 and 27. A value set in one is never mirrored into the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codCatalogoPrescrField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoAccessoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codNomenclNazField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codCatalogoErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private garanziaTempiMaxField As String
        
        ''' <summary>
        ''' Backing store for dataPrenotazione. Like the other date fields, it keeps the text
        ''' exactly as received, with no conversion to a date type.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataPrenotazioneField As String
        
        ''' <summary>
        ''' Holds elements the service sent that this contract does not declare, so they are written
        ''' back when the same object is sent again. It is hidden from PropertyGrid, and setting it
        ''' raises no change notification.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' After deserialization this returns whatever the serializer stored for unmatched
                ' elements. For an instance built in code it returns Nothing, and then no extra
                ' elements are written back.
                Return Me.extensionDataField
            End Get
            Set
                ' Assigning Nothing discards any kept unknown elements, so they are not written on
                ' the next send. Assigning the same object to another instance makes that instance
                ' write them too.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Members with no Order are written first, sorted by ordinal name: codice, descrizione,
        ''' impPrestazione, nota, quantita, statoPresc, testoLibero. Because EmitDefaultValue is
        ''' false, a Nothing value leaves out the element entirely instead of writing a nil element.
        ''' The element name is taken from the property name, so renaming the property changes the
        ''' wire format.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codice() As String
            Get
                ' Returns the stored reference, so a fresh instance answers Nothing until the
                ' value is set or deserialized. Strings are immutable, so a caller cannot alter
                ' this member through the returned value.
                Return Me.codiceField
            End Get
            Set
                ' This compares references, not text. Assigning the same instance, or Nothing over
                ' Nothing, raises no event. Assigning an equal string held in a different instance
                ' does raise one. The field is stored before the event is raised, so handlers read
                ' the new value.
                If (Object.ReferenceEquals(Me.codiceField, value) <> true) Then
                    ' No check is made before storing: any text, or Nothing, is kept as given and
                    ' serialized as given.
                    Me.codiceField = value
                    ' If a handler throws, the exception leaves this setter after the field has
                    ' already changed, so the new value stays in place even though the
                    ' notification failed.
                    Me.RaisePropertyChanged("codice")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is the second unordered element. Ordinal name order puts descrizione right after
        ''' codice and before impPrestazione.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                ' For example, setting descrizione twice to the same string literal raises one
                ' event, because literals are interned into one instance. Setting it twice to
                ' equal text read from input usually yields two instances and raises two events.
                If (Object.ReferenceEquals(Me.descrizioneField, value) <> true) Then
                    Me.descrizioneField = value
                    Me.RaisePropertyChanged("descrizione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is the third unordered element, written after descrizione and before nota. Its text
        ''' goes out exactly as stored, with no number formatting applied.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property impPrestazione() As String
            Get
                Return Me.impPrestazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.impPrestazioneField, value) <> true) Then
                    Me.impPrestazioneField = value
                    Me.RaisePropertyChanged("impPrestazione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is the fourth unordered element. Because Nothing values are left out, leaving nota
        ''' unset makes the written sequence skip straight from impPrestazione to quantita.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property nota() As String
            Get
                Return Me.notaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.notaField, value) <> true) Then
                    ' Setting nota back to Nothing from some text changes the reference, so the
                    ' event fires and the next serialization drops the nota element.
                    Me.notaField = value
                    Me.RaisePropertyChanged("nota")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is the fifth unordered element. By contrast, quantitaErogata carries Order 13, so
        ''' it is written much later, after prezzo.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property quantita() As String
            Get
                Return Me.quantitaField
            End Get
            Set
                ' The check is on the reference only. Replacing quantita with different text that
                ' reads the same still notifies bound controls, which then redraw with an
                ' unchanged value.
                If (Object.ReferenceEquals(Me.quantitaField, value) <> true) Then
                    Me.quantitaField = value
                    Me.RaisePropertyChanged("quantita")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is the sixth unordered element. 'q' sorts before 's', so quantita precedes
        ''' statoPresc, and 's' sorts before 't', which puts testoLibero last of the seven.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property statoPresc() As String
            Get
                Return Me.statoPrescField
            End Get
            Set
                If (Object.ReferenceEquals(Me.statoPrescField, value) <> true) Then
                    ' The event carries the name statoPresc with this exact casing. A handler that
                    ' switches on the name must compare it with the same casing.
                    Me.statoPrescField = value
                    Me.RaisePropertyChanged("statoPresc")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' testoLibero is written seventh. descrTestoLiberoNote carries Order 7 and follows it
        ''' immediately, so the two are adjacent on the wire when both are set.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property testoLibero() As String
            Get
                Return Me.testoLiberoField
            End Get
            Set
                ' Text of any length is stored as given. No trimming or truncation happens before
                ' it is serialized.
                If (Object.ReferenceEquals(Me.testoLiberoField, value) <> true) Then
                    Me.testoLiberoField = value
                    Me.RaisePropertyChanged("testoLibero")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ordered members follow the seven unordered ones, so numbering starts at 7 and runs to 29
        ''' for dataPrenotazione. These values fix the element sequence, whatever order the
        ''' properties appear in this file. Changing an Order value reorders the XML the service
        ''' receives.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property descrTestoLiberoNote() As String
            Get
                ' The data contract serializer reads elements in sequence. An element that arrives
                ' out of its expected position is not bound to this property, so this getter
                ' returns Nothing and the element is kept in ExtensionData instead.
                Return Me.descrTestoLiberoNoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descrTestoLiberoNoteField, value) <> true) Then
                    ' Setting this does nothing to testoLibero. The two texts are stored and
                    ' notified separately.
                    Me.descrTestoLiberoNoteField = value
                    Me.RaisePropertyChanged("descrTestoLiberoNote")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 8 places codProdPrestErog immediately after descrTestoLiberoNote and before
        ''' descrProdPrestErog.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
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
        
        ''' <summary>
        ''' Order 9. The code in codProdPrestErog and this text are separate values, and setting one
        ''' never updates the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Property descrProdPrestErog() As String
            Get
                Return Me.descrProdPrestErogField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descrProdPrestErogField, value) <> true) Then
                    Me.descrProdPrestErogField = value
                    Me.RaisePropertyChanged("descrProdPrestErog")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 10. The flag is a string, not a Boolean, so any text the service uses passes
        ''' through, and a caller must compare it as text.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public Property flagErog() As String
            Get
                Return Me.flagErogField
            End Get
            Set
                ' Like every setter here, this raises the event synchronously on the caller's
                ' thread. A bound control's handler therefore runs before the assignment returns.
                If (Object.ReferenceEquals(Me.flagErogField, value) <> true) Then
                    Me.flagErogField = value
                    Me.RaisePropertyChanged("flagErog")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 11 makes codBranca the last element before prezzo.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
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
        
        ''' <summary>
        ''' The price is plain text, so no decimal separator or culture is applied here. Any
        ''' arithmetic on it needs an explicit parse by the caller. The same holds for
        ''' prezzoRimborso and impPrestazione.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Property prezzo() As String
            Get
                ' Returns the price exactly as stored. For example, the string "12,50" stays that
                ' string, and parsing it under the current culture can give a different number
                ' than parsing it under the invariant culture.
                Return Me.prezzoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.prezzoField, value) <> true) Then
                    ' Changing prezzo does not touch prezzoRimborso or impPrestazione. Each of the
                    ' three notifies only under its own name.
                    Me.prezzoField = value
                    Me.RaisePropertyChanged("prezzo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is kept apart from quantita. Both are text, and nothing here compares the dispensed
        ''' amount with the prescribed one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public Property quantitaErogata() As String
            Get
                ' Returns the text stored for quantitaErogata, independent of quantita. Either can
                ' be Nothing while the other is set.
                Return Me.quantitaErogataField
            End Get
            Set
                If (Object.ReferenceEquals(Me.quantitaErogataField, value) <> true) Then
                    Me.quantitaErogataField = value
                    Me.RaisePropertyChanged("quantitaErogata")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Start and end dates are opaque text in whatever format the service uses. No check is
        ''' made here that dataFineErog is not earlier than dataIniErog.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
        Public Property dataIniErog() As String
            Get
                ' Returns the date text unchanged. Sorting instances by it compares characters,
                ' not dates, unless the caller parses it first.
                Return Me.dataIniErogField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataIniErogField, value) <> true) Then
                    Me.dataIniErogField = value
                    Me.RaisePropertyChanged("dataIniErog")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 15 writes dataFineErog right after dataIniErog.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
        Public Property dataFineErog() As String
            Get
                Return Me.dataFineErogField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataFineErogField, value) <> true) Then
                    Me.dataFineErogField = value
                    Me.RaisePropertyChanged("dataFineErog")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 16. prezzoRimborso is written after the two dates, far from prezzo at Order 12,
        ''' even though both hold price text.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
        Public Property prezzoRimborso() As String
            Get
                Return Me.prezzoRimborsoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.prezzoRimborsoField, value) <> true) Then
                    Me.prezzoRimborsoField = value
                    Me.RaisePropertyChanged("prezzoRimborso")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 17 and 18 keep codPresidio and codReparto adjacent, with codPresidio first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public Property codPresidio() As String
            Get
                Return Me.codPresidioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codPresidioField, value) <> true) Then
                    Me.codPresidioField = value
                    Me.RaisePropertyChanged("codPresidio")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Setting codReparto does not require codPresidio to be set. Each is written or left out
        ''' on its own.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
        Public Property codReparto() As String
            Get
                Return Me.codRepartoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codRepartoField, value) <> true) Then
                    Me.codRepartoField = value
                    Me.RaisePropertyChanged("codReparto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
        Public Property prescrizione1() As String
            Get
                Return Me.prescrizione1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.prescrizione1Field, value) <> true) Then
                    Me.prescrizione1Field = value
                    Me.RaisePropertyChanged("prescrizione1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=20)>  _
        Public Property prescrizione2() As String
            Get
                Return Me.prescrizione2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.prescrizione2Field, value) <> true) Then
                    Me.prescrizione2Field = value
                    Me.RaisePropertyChanged("prescrizione2")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 21 to 23 write dispFust1, dispFust2 and dispFust3 in that sequence. The Order
        ''' values fix the sequence, not the trailing digits in the names.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=21)>  _
        Public Property dispFust1() As String
            Get
                Return Me.dispFust1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.dispFust1Field, value) <> true) Then
                    Me.dispFust1Field = value
                    Me.RaisePropertyChanged("dispFust1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=22)>  _
        Public Property dispFust2() As String
            Get
                Return Me.dispFust2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.dispFust2Field, value) <> true) Then
                    Me.dispFust2Field = value
                    Me.RaisePropertyChanged("dispFust2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=23)>  _
        Public Property dispFust3() As String
            Get
                Return Me.dispFust3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.dispFust3Field, value) <> true) Then
                    Me.dispFust3Field = value
                    Me.RaisePropertyChanged("dispFust3")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 24. codCatalogoPrescr comes after the three dispFust elements and three positions
        ''' before codCatalogoErog.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=24)>  _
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
        
        ''' <summary>
        ''' Order 25 places tipoAccesso between codCatalogoPrescr and codNomenclNaz.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=25)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=26)>  _
        Public Property codNomenclNaz() As String
            Get
                Return Me.codNomenclNazField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codNomenclNazField, value) <> true) Then
                    Me.codNomenclNazField = value
                    Me.RaisePropertyChanged("codNomenclNaz")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=27)>  _
        Public Property codCatalogoErog() As String
            Get
                Return Me.codCatalogoErogField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codCatalogoErogField, value) <> true) Then
                    Me.codCatalogoErogField = value
                    Me.RaisePropertyChanged("codCatalogoErog")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 28. garanziaTempiMax is text, so whatever form it takes on the wire is kept
        ''' without conversion.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=28)>  _
        Public Property garanziaTempiMax() As String
            Get
                Return Me.garanziaTempiMaxField
            End Get
            Set
                If (Object.ReferenceEquals(Me.garanziaTempiMaxField, value) <> true) Then
                    Me.garanziaTempiMaxField = value
                    Me.RaisePropertyChanged("garanziaTempiMax")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 29 is the highest in this class, so dataPrenotazione is the last declared element
        ''' written. A member added after it needs Order 30 or more to come later.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=29)>  _
        Public Property dataPrenotazione() As String
            Get
                Return Me.dataPrenotazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataPrenotazioneField, value) <> true) Then
                    Me.dataPrenotazioneField = value
                    Me.RaisePropertyChanged("dataPrenotazione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only from the property setters. ExtensionData changes and changes made by
        ''' deserialization, which writes fields directly, do not raise it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises PropertyChanged for the named member, and does nothing when no handler is
        ''' attached. The name passed must match the property name exactly, or bound controls will
        ''' not refresh. It is protected so a derived class can notify under the same names.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            ' A new event-args object is created for each call. The handler list is read once at
            ' this point, so handlers added or removed while handlers are running take effect from
            ' the next change.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The patient a prescription belongs to. The same serialization rules apply as for
    ''' prestazione: text-only values, Nothing values left out, and undeclared elements kept in
    ''' ExtensionData.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="assistitoPrescrizione", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
     System.SerializableAttribute()>  _
    Public Class assistitoPrescrizione
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' As in prestazione, field-based serialization skips this field, so round-tripped unknown
        ''' elements do not survive it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Backing store for codIdentificativoAssistito. It sorts first of the eight unordered
        ''' members, so when it is set, its element opens the serialized patient data.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codIdentificativoAssistitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codNazionaleAslResidenzaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codSanitarioAssFAnagField As String
        
        ''' <summary>
        ''' cognome and nome are stored in separate fields. Nothing here joins them or checks that
        ''' both are present.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cognomeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataNascitaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nomeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nomeComuneResidenzaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private sessoField As String
        
        ''' <summary>
        ''' First field of the ordered group in this class. Its property, indirizzoResidenza,
        ''' carries Order 8 and is written right after sesso.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private indirizzoResidenzaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numTessSasnField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private socNavigazField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private statoEsteroField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private istituzCompetenteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numIdentPersField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numIdentTessField As String
        
        ''' <summary>
        ''' dataNascitaEstero carries Order 15, so it is written among the ordered members.
        ''' dataNascita is unordered and is written fifth, well before it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataNascitaEsteroField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataScadTesseraField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns Nothing for an instance built in code. After deserialization it holds
                ' the elements that had no matching member here.
                Return Me.extensionDataField
            End Get
            Set
                ' Replacing or clearing this value changes which extra elements the next
                ' serialization writes back for this instance.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unordered members are written first in ordinal name order: codIdentificativoAssistito,
        ''' codNazionaleAslResidenza, codSanitarioAssFAnag, cognome, dataNascita, nome,
        ''' nomeComuneResidenza, sesso. The three cod entries sort before cognome because 'd' sorts
        ''' before 'g'.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codIdentificativoAssistito() As String
            Get
                ' Returns the stored reference. Because Nothing values are left out, a Nothing
                ' here means the element is absent from the written XML, not present and empty.
                Return Me.codIdentificativoAssistitoField
            End Get
            Set
                ' Reference comparison, as in prestazione: an equal string held in a different
                ' instance still raises PropertyChanged.
                If (Object.ReferenceEquals(Me.codIdentificativoAssistitoField, value) <> true) Then
                    Me.codIdentificativoAssistitoField = value
                    Me.RaisePropertyChanged("codIdentificativoAssistito")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is the second unordered element. The 'I' in codIdentificativoAssistito sorts before
        ''' the 'N' here, and 'N' sorts before the 'S' of codSanitarioAssFAnag.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codNazionaleAslResidenza() As String
            Get
                Return Me.codNazionaleAslResidenzaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codNazionaleAslResidenzaField, value) <> true) Then
                    Me.codNazionaleAslResidenzaField = value
                    Me.RaisePropertyChanged("codNazionaleAslResidenza")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is the third unordered element, written just before cognome.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codSanitarioAssFAnag() As String
            Get
                Return Me.codSanitarioAssFAnagField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codSanitarioAssFAnagField, value) <> true) Then
                    Me.codSanitarioAssFAnagField = value
                    Me.RaisePropertyChanged("codSanitarioAssFAnag")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set
                ' The check is on the reference only. Re-assigning a surname that was read again
                ' from input raises the event even when the text is unchanged.
                If (Object.ReferenceEquals(Me.cognomeField, value) <> true) Then
                    Me.cognomeField = value
                    Me.RaisePropertyChanged("cognome")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The birth date is text and is not parsed. dataNascitaEstero is a separate element, and
        ''' either can be present or absent on its own.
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
        
        ''' <summary>
        ''' nome sorts before nomeComuneResidenza because, in ordinal order, a string that is a
        ''' prefix of another comes first.
        ''' </summary>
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
        Public Property nomeComuneResidenza() As String
            Get
                Return Me.nomeComuneResidenzaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nomeComuneResidenzaField, value) <> true) Then
                    Me.nomeComuneResidenzaField = value
                    Me.RaisePropertyChanged("nomeComuneResidenza")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This is the eighth and last unordered element, written immediately before
        ''' indirizzoResidenza at Order 8.
        ''' </summary>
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
        
        ''' <summary>
        ''' Eight unordered members come first, so explicit Order starts at 8 here and runs to 16
        ''' for dataScadTessera. New members need an Order that matches their position in the
        ''' service schema.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public Property indirizzoResidenza() As String
            Get
                Return Me.indirizzoResidenzaField
            End Get
            Set
                ' Setting indirizzoResidenza changes only this member. nomeComuneResidenza and
                ' codNazionaleAslResidenza are separate and are not updated with it.
                If (Object.ReferenceEquals(Me.indirizzoResidenzaField, value) <> true) Then
                    Me.indirizzoResidenzaField = value
                    Me.RaisePropertyChanged("indirizzoResidenza")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 9 writes numTessSasn right after indirizzoResidenza.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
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
        ''' Orders 10 to 12 write socNavigaz, statoEstero and istituzCompetente in that sequence,
        ''' each only when it is not Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public Property statoEstero() As String
            Get
                Return Me.statoEsteroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.statoEsteroField, value) <> true) Then
                    ' statoEstero is free text. Nothing here checks it against any list of values.
                    Me.statoEsteroField = value
                    Me.RaisePropertyChanged("statoEstero")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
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
        
        ''' <summary>
        ''' numIdentPers and numIdentTess carry Orders 13 and 14 and are independent, so setting one
        ''' leaves the other as it was.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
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
        ''' Order 15 comes right before dataScadTessera at Order 16, the last declared element of
        ''' this contract.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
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
        ''' The card expiry date is text, and nothing here compares it with the current date.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
        Public Property dataScadTessera() As String
            Get
                ' Returns the text as stored. A caller that checks expiry must first parse it in
                ' the format the service uses.
                Return Me.dataScadTesseraField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataScadTesseraField, value) <> true) Then
                    Me.dataScadTesseraField = value
                    Me.RaisePropertyChanged("dataScadTessera")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The event's delegate list holds references to subscribers, so they stay reachable for as
        ''' long as this instance does unless they detach.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same rules as the prestazione version. Each class declares its own event, so handlers
        ''' must be attached per instance.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            ' The sender is Me, so a handler shared by several instances can tell which one
            ' changed by casting the sender.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A list of prescribed services, serialized as a collection contract. Each item is written as
    ''' an element named prestazione in the same namespace, whatever contract name the item type
    ''' itself declares. Order in the list is the order on the wire.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="prestazioniPrescritte", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="prestazione"),  _
     System.SerializableAttribute()>  _
    Public Class prestazioniPrescritte
        Inherits System.Collections.Generic.List(Of ZennoVo.SR_SAR_Puglia.prestazionePrescritta)
        
    End Class
    
End Namespace
