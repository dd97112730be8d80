' Defines the data contracts that DataContractSerializer maps to and from XML elements in one
' shared contract namespace. There are two list-based collection contracts and three classes made
' of optional string properties. prescrizioneDiff holds a nested elencoDettagliPrescrizioniDiff
' list, and prescrizioniIdentificate wraps datiParzialiPrescrizione items, so the serializer walks
' from each container to its items without any code here doing the traversal. Each non-collection
' class keeps its values in private backing fields and raises PropertyChanged from every data
' member setter when the stored reference changes. Each also keeps XML it does not recognise in an
' ExtensionDataObject, so that content survives a read-then-write round trip. No state is shared
' between instances and no call order is required; the order of elements on the wire comes only
' from the Order values on the DataMember attributes.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace SR_SAR_Puglia
    
    ''' <summary>
    ''' Collection contract: the serializer writes the list as one element with one child named
    ''' prescrizione per item, in list order, and an empty list yields the container element with no
    ''' children. Because the class inherits List, all List members such as Add, Remove and indexing
    ''' are available, and nothing here checks the items that are added.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="prescrizioniIdentificate", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="prescrizione")>  _
    Public Class prescrizioniIdentificate
        Inherits System.Collections.Generic.List(Of datiParzialiPrescrizione)
    End Class
    
    ''' <summary>
    ''' Holds four optional strings. Only IUP has an Order, so DataContractSerializer writes
    ''' codAssistito, codRicetta and dataEmissione first, sorted by ordinal name comparison, and IUP
    ''' last. If a reader receives IUP before one of the others, that later element is treated as
    ''' unknown and goes into ExtensionData instead of its property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="datiParzialiPrescrizione", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/")>  _
    Public Class datiParzialiPrescrizione
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps extension data out of the formatter-based serialization that the
        ''' Serializable attribute enables. DataContractSerializer instead reaches this field
        ''' through the IExtensibleDataObject property below.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatter-based deserialization accept a stream that lacks this
        ''' field, leaving it Nothing rather than throwing. Every OptionalField in this file works
        ''' the same way.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codAssistitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codRicettaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataEmissioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IUPField As String
        
        ''' <summary>
        ''' On deserialization the serializer fills this with elements it could not map to a data
        ''' member, and on serialization it writes them back out, so unknown content passes through
        ''' unchanged. Browsable(false) hides it from property grids. Unlike the data members, its
        ''' setter raises no PropertyChanged.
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
        ''' EmitDefaultValue:=False means a Nothing value produces no element at all rather than a
        ''' nil element, so readers must treat a missing element as Nothing. Every data member in
        ''' this file uses the same setting.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codAssistito() As String
            Get
                Return Me.codAssistitoField
            End Get
            Set
                ' The test compares references, not text. Assigning Nothing over Nothing, or the
                ' same string instance again, does nothing. A different instance with identical
                ' characters, for example one built by concatenation at run time, still replaces
                ' the field and raises the event. Every data member setter in the file follows
                ' this pattern.
                If (Object.ReferenceEquals(Me.codAssistitoField, value) <> true) Then
                    Me.codAssistitoField = value
                    Me.RaisePropertyChanged("codAssistito")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property codRicetta() As String
            Get
                Return Me.codRicettaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codRicettaField, value) <> true) Then
                    Me.codRicettaField = value
                    Me.RaisePropertyChanged("codRicetta")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property dataEmissione() As String
            Get
                Return Me.dataEmissioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataEmissioneField, value) <> true) Then
                    Me.dataEmissioneField = value
                    Me.RaisePropertyChanged("dataEmissione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order values need not be contiguous. With no other ordered member in this class, 3
        ''' simply sorts IUP after the three unordered members, and any positive Order would give
        ''' the same result.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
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
        
        ''' <summary>
        ''' Raised by each data member setter only after the backing field is updated, so a handler
        ''' that reads the property sees the new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can raise notifications for its own properties. The name
        ''' is passed to handlers exactly as given, without being checked against real properties. A
        ''' VB RaiseEvent with no attached handler does nothing, so no null test is needed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response contract with a single optional string. When esito is Nothing, the serialized
    ''' response is the container element with no child, because of EmitDefaultValue:=False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="registraPrescrizioneResponse", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/")>  _
    Public Class registraPrescrizioneResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private esitoField As String
        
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
        ''' esito has no Order; as the only data member here, its position on the wire is fixed
        ''' regardless.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification helper as in the other classes; each class keeps its own copy because
        ''' none of them share a base type beyond Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Main contract, with eighteen data members. cfMedico1 has no Order and is written first,
    ''' followed by Orders 1 to 17 in sequence, ending with the nested list. Example: a reader given
    ''' classePriorita (16) before altro (15) assigns classePriorita, then places altro in
    ''' ExtensionData and leaves the altro property Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="prescrizioneDiff", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/")>  _
    Public Class prescrizioneDiff
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cfMedico1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cfAssistitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoRicField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cognNomeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private indirizzoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codEsenzioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nonEsenteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codDiagnosiField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descrizioneDiagnosiField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dataCompilazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoVisitaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dispRegField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private provAssistitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private aslAssistitoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private indicazionePrescrField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private altroField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private classePrioritaField As String
        
        ''' <summary>
        ''' Holds the nested list by reference. The class never creates it, so it stays Nothing
        ''' until it is assigned or deserialized, and while it is Nothing no element is written for
        ''' it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elencoDettagliPrescrizioniDiffField As elencoDettagliPrescrizioniDiff
        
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
        ''' cfMedico1 is the only member without an Order, so it comes before every ordered member.
        ''' Giving it an Order or adding another unordered member would change where elements appear
        ''' and could break readers that expect the current sequence; unordered members sort
        ''' alphabetically among themselves.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property cfMedico1() As String
            Get
                Return Me.cfMedico1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.cfMedico1Field, value) <> true) Then
                    Me.cfMedico1Field = value
                    Me.RaisePropertyChanged("cfMedico1")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 1 through 17 follow declaration order. When inserting a new member, choose a
        ''' number that keeps the existing sequence, because members with equal Order values fall
        ''' back to alphabetical sorting.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property cfAssistito() As String
            Get
                Return Me.cfAssistitoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cfAssistitoField, value) <> true) Then
                    Me.cfAssistitoField = value
                    Me.RaisePropertyChanged("cfAssistito")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property cognNome() As String
            Get
                Return Me.cognNomeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cognNomeField, value) <> true) Then
                    Me.cognNomeField = value
                    Me.RaisePropertyChanged("cognNome")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Property dataCompilazione() As String
            Get
                Return Me.dataCompilazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.dataCompilazioneField, value) <> true) Then
                    Me.dataCompilazioneField = value
                    Me.RaisePropertyChanged("dataCompilazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Property provAssistito() As String
            Get
                Return Me.provAssistitoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.provAssistitoField, value) <> true) Then
                    Me.provAssistitoField = value
                    Me.RaisePropertyChanged("provAssistito")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public Property aslAssistito() As String
            Get
                Return Me.aslAssistitoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.aslAssistitoField, value) <> true) Then
                    Me.aslAssistitoField = value
                    Me.RaisePropertyChanged("aslAssistito")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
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
        ''' Assigning a different list raises the event, but adding or removing items in the current
        ''' list does not, since List raises no change notifications of its own.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public Property elencoDettagliPrescrizioniDiff() As elencoDettagliPrescrizioniDiff
            Get
                Return Me.elencoDettagliPrescrizioniDiffField
            End Get
            Set
                ' For a list this is a plain identity test: reassigning the same instance after
                ' editing its contents raises nothing.
                If (Object.ReferenceEquals(Me.elencoDettagliPrescrizioniDiffField, value) <> true) Then
                    Me.elencoDettagliPrescrizioniDiffField = value
                    Me.RaisePropertyChanged("elencoDettagliPrescrizioniDiff")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only from the data member setters above; changes to ExtensionData and to the
        ''' contents of the nested list are silent.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Handlers receive this instance as sender and the property name as given, so one handler
        ''' can serve several objects and tell them apart.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Collection contract for the nested list of prescrizioneDiff. Each item is written as a child
    ''' element named prestazioneDiff in list order, and an empty list produces the container
    ''' element with no children. As with the other collection, all List members are available
    ''' without extra checks on items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="elencoDettagliPrescrizioniDiff", [Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ItemName:="prestazioneDiff")>  _
    Public Class elencoDettagliPrescrizioniDiff
        Inherits System.Collections.Generic.List(Of prestazioneDiff)
    End Class
End Namespace
