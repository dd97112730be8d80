' Models one XML document for XmlSerializer. It holds nineteen string elements and one array of
' dettaglioPrescrizioneInvioErogatoType, written in the fixed sequence set by each Order value.
' Each setter stores the value in its private backing field and then raises PropertyChanged with
' the property's own name. A bound form therefore sees every assignment, even one that repeats the
' current value. No setter checks or converts its input, and a string element whose value is
' Nothing is left out of the XML.
Imports System.Xml.Serialization

Namespace InvioErogato

    ''' <summary>
    ''' AnonymousType:=True marks the type as declared inline within its element in the schema, so
    ''' no named type is emitted for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://invioerogatorichiesta.xsd.dem.sanita.finanze.it")>  _
    Public Class InvioErogatoRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' All backing fields except the array are strings, so numeric content is kept as text
        ''' exactly as assigned, with no formatting or padding applied here.
        ''' </summary>
        Private pinCodeField As String
        
        Private codiceRegioneErogatoreField As String
        
        Private codiceAslErogatoreField As String
        
        Private codiceSsaErogatoreField As String
        
        Private pwdField As String
        
        Private nreField As String
        
        Private cfAssistitoField As String
        
        Private tipoOperazioneField As String
        
        Private prescrizioneFruitaField As String
        
        Private tipoErogazioneSpecField As String
        
        Private ticketField As String
        
        Private quotaFissaField As String
        
        Private franchigiaField As String
        
        Private galDirChiamAltroField As String
        
        Private redditoField As String
        
        Private dataSpedizioneField As String
        
        Private dispRic1Field As String
        
        Private dispRic2Field As String
        
        Private dispRic3Field As String
        
        ''' <summary>
        ''' Holds the array reference itself. Changing an element after assignment raises no
        ''' PropertyChanged, because only the setter raises it.
        ''' </summary>
        Private elencoDettagliPrescrInviiErogatoField() As dettaglioPrescrizioneInvioErogatoType
        
        ''' <summary>
        ''' Order:=0 makes pinCode the first child element. Once any member has an Order,
        ''' XmlSerializer requires one on every serialized member, so a new property needs a number
        ''' too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property pinCode() As String
            Get
                Return Me.pinCodeField
            End Get
            Set
                ' There is no equality check, so assigning the same value again still raises
                ' pinCode.
                Me.pinCodeField = value
                Me.RaisePropertyChanged("pinCode")
            End Set
        End Property
        
        ''' <summary>
        ''' codiceRegioneErogatore, codiceAslErogatore and codiceSsaErogatore follow pinCode as
        ''' Order 1 to 3, and no length or padding check is made on their text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codiceRegioneErogatore() As String
            Get
                Return Me.codiceRegioneErogatoreField
            End Get
            Set
                Me.codiceRegioneErogatoreField = value
                Me.RaisePropertyChanged("codiceRegioneErogatore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codiceAslErogatore() As String
            Get
                Return Me.codiceAslErogatoreField
            End Get
            Set
                Me.codiceAslErogatoreField = value
                Me.RaisePropertyChanged("codiceAslErogatore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codiceSsaErogatore() As String
            Get
                Return Me.codiceSsaErogatoreField
            End Get
            Set
                Me.codiceSsaErogatoreField = value
                Me.RaisePropertyChanged("codiceSsaErogatore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property pwd() As String
            Get
                Return Me.pwdField
            End Get
            Set
                Me.pwdField = value
                Me.RaisePropertyChanged("pwd")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property nre() As String
            Get
                Return Me.nreField
            End Get
            Set
                Me.nreField = value
                Me.RaisePropertyChanged("nre")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property cfAssistito() As String
            Get
                Return Me.cfAssistitoField
            End Get
            Set
                Me.cfAssistitoField = value
                Me.RaisePropertyChanged("cfAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property tipoOperazione() As String
            Get
                Return Me.tipoOperazioneField
            End Get
            Set
                Me.tipoOperazioneField = value
                Me.RaisePropertyChanged("tipoOperazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property prescrizioneFruita() As String
            Get
                Return Me.prescrizioneFruitaField
            End Get
            Set
                Me.prescrizioneFruitaField = value
                Me.RaisePropertyChanged("prescrizioneFruita")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property tipoErogazioneSpec() As String
            Get
                Return Me.tipoErogazioneSpecField
            End Get
            Set
                Me.tipoErogazioneSpecField = value
                Me.RaisePropertyChanged("tipoErogazioneSpec")
            End Set
        End Property
        
        ''' <summary>
        ''' ticket, quotaFissa and franchigia are never parsed as numbers, so "2.50" and "2,50" each
        ''' go out exactly as typed, and an empty string writes an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property ticket() As String
            Get
                Return Me.ticketField
            End Get
            Set
                Me.ticketField = value
                Me.RaisePropertyChanged("ticket")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property quotaFissa() As String
            Get
                Return Me.quotaFissaField
            End Get
            Set
                Me.quotaFissaField = value
                Me.RaisePropertyChanged("quotaFissa")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property franchigia() As String
            Get
                Return Me.franchigiaField
            End Get
            Set
                Me.franchigiaField = value
                Me.RaisePropertyChanged("franchigia")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property galDirChiamAltro() As String
            Get
                Return Me.galDirChiamAltroField
            End Get
            Set
                Me.galDirChiamAltroField = value
                Me.RaisePropertyChanged("galDirChiamAltro")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property reddito() As String
            Get
                Return Me.redditoField
            End Get
            Set
                Me.redditoField = value
                Me.RaisePropertyChanged("reddito")
            End Set
        End Property
        
        ''' <summary>
        ''' A String rather than a Date, so the serializer imposes no date format and writes the
        ''' assigned text unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property dataSpedizione() As String
            Get
                Return Me.dataSpedizioneField
            End Get
            Set
                Me.dataSpedizioneField = value
                Me.RaisePropertyChanged("dataSpedizione")
            End Set
        End Property
        
        ''' <summary>
        ''' dispRic1 to dispRic3 are three separate elements at Order 16, 17 and 18, not an array,
        ''' so each is omitted on its own when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property dispRic1() As String
            Get
                Return Me.dispRic1Field
            End Get
            Set
                Me.dispRic1Field = value
                Me.RaisePropertyChanged("dispRic1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property dispRic2() As String
            Get
                Return Me.dispRic2Field
            End Get
            Set
                Me.dispRic2Field = value
                Me.RaisePropertyChanged("dispRic2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property dispRic3() As String
            Get
                Return Me.dispRic3Field
            End Get
            Set
                Me.dispRic3Field = value
                Me.RaisePropertyChanged("dispRic3")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray wraps the entries in one ElencoDettagliPrescrInviiErogato container written
        ''' last (Order 19). XmlArrayItem names each entry DettaglioPrescrizioneInvioErogato, in a
        ''' namespace different from the container's. A Nothing array omits the container, while an
        ''' empty array writes an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("DettaglioPrescrizioneInvioErogato", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=19)>  _
        Public Property ElencoDettagliPrescrInviiErogato() As dettaglioPrescrizioneInvioErogatoType()
            Get
                Return Me.elencoDettagliPrescrInviiErogatoField
            End Get
            Set
                ' Assigning Nothing clears the list and still raises the event.
                Me.elencoDettagliPrescrInviiErogatoField = value
                Me.RaisePropertyChanged("ElencoDettagliPrescrInviiErogato")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter calls this after updating its backing field, so a handler that reads the
        ''' property sees the new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
