' Defines the shapes that DataContractSerializer reads and writes for a prescrittore record, a
' farmaco record, and two list types, farmaci and prestazioni. The two record classes follow one
' pattern. Every value is a String held in a private field. Each setter stores a new value only
' when the reference differs, then calls RaisePropertyChanged so bound listeners see the change.
' An ExtensionData slot keeps any XML elements the contract does not declare, so they survive a
' read-then-write round trip. No parsing or validation happens here, and text is kept exactly as
' set or received. The Order values on the DataMember attributes fix the element order in the XML,
' so renumbering them changes the output.
Namespace SR_SAR_Puglia
    
    ''' <summary>
    ''' Binds this class to the XML contract named prescrittore in the shared SCATEL namespace, and
    ''' the other side must use the same Name and Namespace for elements to map to this type.
    ''' DebuggerStepThrough makes the debugger step over these members. Serializable also lets
    ''' field-based formatters handle the class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="prescrittore", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/")>  _
    Public Class prescrittore
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds incoming XML content that matched no data member of this class. NonSerialized
        ''' keeps it out of field-based formatting, so only the data contract path carries it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a field-based formatter read a stream that lacks this field without
        ''' failing, and the field then stays Nothing. Omission on the data contract side is
        ''' governed by EmitDefaultValue on the property instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codMedicoPrescrittoreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codMedicoSostituitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cognomeMedicoPrescrittoreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cognomeMedicoSostituitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private flagRegimeSostituzioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nomeMedicoPrescrittoreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nomeMedicoSostituitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codASLAoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codSpecializzazioneField As String
        
        ''' <summary>
        ''' The serializer fills this while reading and writes it back while writing, which is how
        ''' undeclared elements round-trip. Unlike the data properties, the setter makes no change
        ''' check and raises no PropertyChanged.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue false leaves a Nothing value out of the XML entirely. With no Order,
        ''' this member is in the group written first, sorted by name: codMedicoPrescrittore,
        ''' codMedicoSostituito, cognomeMedicoPrescrittore, cognomeMedicoSostituito,
        ''' flagRegimeSostituzione, nomeMedicoPrescrittore, nomeMedicoSostituito.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codMedicoPrescrittore() As String
            Get
                Return Me.codMedicoPrescrittoreField
            End Get
            Set
                ' The check compares references, not text. Assigning the instance already stored
                ' is ignored, but a different String object with the same characters, such as one
                ' built by concatenation, replaces the field and fires the event again. Assigning
                ' Nothing over Nothing does nothing.
                If (Object.ReferenceEquals(Me.codMedicoPrescrittoreField, value) <> true) Then
                    Me.codMedicoPrescrittoreField = value
                    ' The name passed is a literal that must track the property name. Listeners
                    ' match on this text, so a rename that misses it leaves them waiting for a
                    ' name that is no longer raised.
                    Me.RaisePropertyChanged("codMedicoPrescrittore")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Written second, right after codMedicoPrescrittore, because within the unordered group
        ''' 'P' sorts ahead of 'S'.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codMedicoSostituito() As String
            Get
                Return Me.codMedicoSostituitoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codMedicoSostituitoField, value) <> true) Then
                    Me.codMedicoSostituitoField = value
                    Me.RaisePropertyChanged("codMedicoSostituito")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Written third: "cog" sorts after "cod", so both cod members precede it whatever the
        ''' declaration order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property cognomeMedicoPrescrittore() As String
            Get
                Return Me.cognomeMedicoPrescrittoreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cognomeMedicoPrescrittoreField, value) <> true) Then
                    Me.cognomeMedicoPrescrittoreField = value
                    Me.RaisePropertyChanged("cognomeMedicoPrescrittore")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Fourth in the sequence. No length or format check is made before storing, so any text
        ''' assigned is what gets serialized.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property cognomeMedicoSostituito() As String
            Get
                Return Me.cognomeMedicoSostituitoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cognomeMedicoSostituitoField, value) <> true) Then
                    Me.cognomeMedicoSostituitoField = value
                    Me.RaisePropertyChanged("cognomeMedicoSostituito")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Held as free text like every member here. A flag value is not restricted to any set of
        ''' values by this class.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property flagRegimeSostituzione() As String
            Get
                Return Me.flagRegimeSostituzioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.flagRegimeSostituzioneField, value) <> true) Then
                    Me.flagRegimeSostituzioneField = value
                    Me.RaisePropertyChanged("flagRegimeSostituzione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Sixth element: nomeMedicoPrescrittore sorts after flagRegimeSostituzione because 'n'
        ''' follows 'f'.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property nomeMedicoPrescrittore() As String
            Get
                Return Me.nomeMedicoPrescrittoreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nomeMedicoPrescrittoreField, value) <> true) Then
                    Me.nomeMedicoPrescrittoreField = value
                    Me.RaisePropertyChanged("nomeMedicoPrescrittore")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Last of the unordered group and seventh in the element sequence, immediately before the
        ''' explicitly ordered codASLAo.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property nomeMedicoSostituito() As String
            Get
                Return Me.nomeMedicoSostituitoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nomeMedicoSostituitoField, value) <> true) Then
                    Me.nomeMedicoSostituitoField = value
                    Me.RaisePropertyChanged("nomeMedicoSostituito")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 7 places this member after all seven unordered ones, even though by name alone
        ''' codASLAo would sort ahead of codMedicoPrescrittore ('A' before 'M'). Changing or
        ''' removing the Order moves the element in the XML, which matters to any receiver that
        ''' checks sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property codASLAo() As String
            Get
                Return Me.codASLAoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codASLAoField, value) <> true) Then
                    Me.codASLAoField = value
                    Me.RaisePropertyChanged("codASLAo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 8 makes this the final element of a prescrittore, so a new member meant to follow
        ''' it needs an Order above 8.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public Property codSpecializzazione() As String
            Get
                Return Me.codSpecializzazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codSpecializzazioneField, value) <> true) Then
                    Me.codSpecializzazioneField = value
                    Me.RaisePropertyChanged("codSpecializzazione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised synchronously from each data setter after the new value is stored, so a handler
        ''' that reads the property back sees the updated value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a subclass can announce its own properties through the same event. The
        ''' argument is the public property name, not the backing field name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so no null check is needed. A
            ' handler that throws propagates out of the setter that triggered it, after the field
            ' has already changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Serializes as an element named farmaci whose children are each named farmaco. Because it
    ''' derives from List(Of farmaco), ordinary list members such as Add and Count apply, and the
    ''' list's item order is the order written to XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="farmaci", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="farmaco"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class farmaci
        Inherits System.Collections.Generic.List(Of farmaco)
    End Class
    
    ''' <summary>
    ''' Uses the same contract namespace and the same field-and-property pattern as prescrittore,
    ''' with many more members. Values such as prezzo, quantita and dataIniErog are Strings too, so
    ''' the class keeps the exact text received.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="farmaco", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/")>  _
    Public Class farmaco
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' As in prescrittore, undeclared incoming elements are kept here instead of being dropped,
        ''' and field-based formatting skips this field.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Each backing field below carries OptionalField, so a field-based formatter accepts
        ''' streams lacking some of them, and the missing ones remain Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codATCField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codiceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codNotaCUFField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descATCField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrizioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fasciaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private flagFarmacoSostituibileField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private impPrestazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quantitaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private statoPrescField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codGruppoEquivalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrGruppoEquivalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private motivazNoteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codMotivazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaProdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prescrizione1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prescrizione2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codProdPrestErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrProdPrestErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private flagErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private motivazSostProdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private targaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dichTargaDoppiaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoErogazioneFarmField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prezzoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ticketConfezioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private diffGenericoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private quantitaErogataField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataIniErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataFineErogField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private onereProdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private scontoSSNField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extraScontoIndustriaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extraScontoPaybackField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extraScontoDL31052010Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispFust1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispFust2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispFust3Field As String
        
        ''' <summary>
        ''' Round-trips elements that appear in received farmaco XML but are not declared here, so a
        ''' received item sent back still carries them.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' codATC and codice carry no Order, so they are written first, sorted by name: codATC
        ''' before codice, since 'A' sorts ahead of 'i'. The ordered members then follow from Order
        ''' 2 upward.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codATC() As String
            Get
                Return Me.codATCField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codATCField, value) <> true) Then
                    Me.codATCField = value
                    Me.RaisePropertyChanged("codATC")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Second element of a farmaco. As with every member here, EmitDefaultValue false omits it
        ''' when it is Nothing.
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
        ''' Explicit ordering starts at 2. Order values are only compared with one another, so the
        ''' absence of 0 and 1 leaves no gap in the XML. To insert a member between two others,
        ''' either renumber the later ones or share an Order value; members with equal Order are
        ''' then sorted by name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property codNotaCUF() As String
            Get
                Return Me.codNotaCUFField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codNotaCUFField, value) <> true) Then
                    Me.codNotaCUFField = value
                    Me.RaisePropertyChanged("codNotaCUF")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property descATC() As String
            Get
                Return Me.descATCField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descATCField, value) <> true) Then
                    Me.descATCField = value
                    Me.RaisePropertyChanged("descATC")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property fascia() As String
            Get
                Return Me.fasciaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fasciaField, value) <> true) Then
                    Me.fasciaField = value
                    Me.RaisePropertyChanged("fascia")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property flagFarmacoSostituibile() As String
            Get
                Return Me.flagFarmacoSostituibileField
            End Get
            Set
                If (Object.ReferenceEquals(Me.flagFarmacoSostituibileField, value) <> true) Then
                    Me.flagFarmacoSostituibileField = value
                    Me.RaisePropertyChanged("flagFarmacoSostituibile")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as text, with no numeric conversion or culture-specific formatting, so a decimal
        ''' separator arrives and leaves exactly as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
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
        
        ''' <summary>
        ''' quantita and quantitaErogata (Order 28) are separate fields with no link between them,
        ''' and setting one leaves the other untouched.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Property quantita() As String
            Get
                Return Me.quantitaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.quantitaField, value) <> true) Then
                    Me.quantitaField = value
                    Me.RaisePropertyChanged("quantita")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Written at Order 10. The field accepts any string, so this class imposes no set of
        ''' allowed values.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public Property statoPresc() As String
            Get
                Return Me.statoPrescField
            End Get
            Set
                If (Object.ReferenceEquals(Me.statoPrescField, value) <> true) Then
                    Me.statoPrescField = value
                    Me.RaisePropertyChanged("statoPresc")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public Property codGruppoEquival() As String
            Get
                Return Me.codGruppoEquivalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codGruppoEquivalField, value) <> true) Then
                    Me.codGruppoEquivalField = value
                    Me.RaisePropertyChanged("codGruppoEquival")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Property descrGruppoEquival() As String
            Get
                Return Me.descrGruppoEquivalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descrGruppoEquivalField, value) <> true) Then
                    Me.descrGruppoEquivalField = value
                    Me.RaisePropertyChanged("descrGruppoEquival")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public Property motivazNote() As String
            Get
                Return Me.motivazNoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.motivazNoteField, value) <> true) Then
                    Me.motivazNoteField = value
                    Me.RaisePropertyChanged("motivazNote")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
        Public Property codMotivazione() As String
            Get
                Return Me.codMotivazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codMotivazioneField, value) <> true) Then
                    Me.codMotivazioneField = value
                    Me.RaisePropertyChanged("codMotivazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
        Public Property notaProd() As String
            Get
                Return Me.notaProdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.notaProdField, value) <> true) Then
                    Me.notaProdField = value
                    Me.RaisePropertyChanged("notaProd")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' prescrizione1 and prescrizione2 (Order 16 and 17) are independent fields, and assigning
        ''' one raises an event only for its own name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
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
        ''' flagErog, like flagFarmacoSostituibile at Order 6, is a String rather than a Boolean, so
        ''' this class does not fix which values it may hold.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=20)>  _
        Public Property flagErog() As String
            Get
                Return Me.flagErogField
            End Get
            Set
                If (Object.ReferenceEquals(Me.flagErogField, value) <> true) Then
                    Me.flagErogField = value
                    Me.RaisePropertyChanged("flagErog")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=21)>  _
        Public Property motivazSostProd() As String
            Get
                Return Me.motivazSostProdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.motivazSostProdField, value) <> true) Then
                    Me.motivazSostProdField = value
                    Me.RaisePropertyChanged("motivazSostProd")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' targa and dichTargaDoppia (Order 22 and 23) are stored independently, and nothing here
        ''' checks one value against the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=22)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=23)>  _
        Public Property dichTargaDoppia() As String
            Get
                Return Me.dichTargaDoppiaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dichTargaDoppiaField, value) <> true) Then
                    Me.dichTargaDoppiaField = value
                    Me.RaisePropertyChanged("dichTargaDoppia")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=24)>  _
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
        ''' prezzo is kept as a String, so comparing or summing values requires parsing it into a
        ''' numeric type first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=25)>  _
        Public Property prezzo() As String
            Get
                Return Me.prezzoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.prezzoField, value) <> true) Then
                    Me.prezzoField = value
                    Me.RaisePropertyChanged("prezzo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=26)>  _
        Public Property ticketConfezione() As String
            Get
                Return Me.ticketConfezioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ticketConfezioneField, value) <> true) Then
                    Me.ticketConfezioneField = value
                    Me.RaisePropertyChanged("ticketConfezione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=27)>  _
        Public Property diffGenerico() As String
            Get
                Return Me.diffGenericoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.diffGenericoField, value) <> true) Then
                    Me.diffGenericoField = value
                    Me.RaisePropertyChanged("diffGenerico")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=28)>  _
        Public Property quantitaErogata() As String
            Get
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
        ''' dataIniErog and dataFineErog are plain strings. Assignment does no date parsing, no
        ''' range check and no check that one precedes the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=29)>  _
        Public Property dataIniErog() As String
            Get
                Return Me.dataIniErogField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataIniErogField, value) <> true) Then
                    Me.dataIniErogField = value
                    Me.RaisePropertyChanged("dataIniErog")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=30)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=31)>  _
        Public Property onereProd() As String
            Get
                Return Me.onereProdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.onereProdField, value) <> true) Then
                    Me.onereProdField = value
                    Me.RaisePropertyChanged("onereProd")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=32)>  _
        Public Property scontoSSN() As String
            Get
                Return Me.scontoSSNField
            End Get
            Set
                If (Object.ReferenceEquals(Me.scontoSSNField, value) <> true) Then
                    Me.scontoSSNField = value
                    Me.RaisePropertyChanged("scontoSSN")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The extraSconto members at Order 33 to 35 each have their own backing field and event
        ''' name, so each must be set on its own.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=33)>  _
        Public Property extraScontoIndustria() As String
            Get
                Return Me.extraScontoIndustriaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.extraScontoIndustriaField, value) <> true) Then
                    Me.extraScontoIndustriaField = value
                    Me.RaisePropertyChanged("extraScontoIndustria")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=34)>  _
        Public Property extraScontoPayback() As String
            Get
                Return Me.extraScontoPaybackField
            End Get
            Set
                If (Object.ReferenceEquals(Me.extraScontoPaybackField, value) <> true) Then
                    Me.extraScontoPaybackField = value
                    Me.RaisePropertyChanged("extraScontoPayback")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The digits are part of both the member name and the XML element name. DataMember has no
        ''' explicit Name, so renaming the property would rename the element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=35)>  _
        Public Property extraScontoDL31052010() As String
            Get
                Return Me.extraScontoDL31052010Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.extraScontoDL31052010Field, value) <> true) Then
                    Me.extraScontoDL31052010Field = value
                    Me.RaisePropertyChanged("extraScontoDL31052010")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' dispFust1 to dispFust3 are the last three elements, at Order 36 to 38.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=36)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=37)>  _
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
        
        ''' <summary>
        ''' Highest Order in farmaco, so a member meant to come after it needs Order 39 or more.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=38)>  _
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
        ''' Same event contract as in prescrittore. Every data property setter in farmaco raises it;
        ''' ExtensionData does not.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' A separate copy of the helper in prescrittore, since the two classes share no base. A
        ''' change to notification behaviour has to be made in both.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The event argument carries only the name, not the old or new value, so a listener
            ' that wants the new value reads the property from the sender.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Serializes as an element named prestazioni whose children are named prestazionePrescritta
    ''' rather than prestazione, so ItemName, not the item type name, decides the child element
    ''' name. Changing ItemName would stop existing XML from binding to the items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="prestazioni", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="prestazionePrescritta"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class prestazioni
        Inherits System.Collections.Generic.List(Of prestazione)
    End Class
    
End Namespace
