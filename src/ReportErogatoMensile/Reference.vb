Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace ReportErogatoMensile
    
    ''' <summary>
    ''' Request of reportErogatoMensile. The elements follow the Order values; a property left Nothing is left out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://reporterogatomensilerichiesta.xsd.dem.sanita.finanze.it")>  _
    Public Class ReportErogatoMensileRichiesta
        
        ''' <summary>
        ''' All six elements carry an Order, which XmlSerializer requires of every element once one
        ''' has it. The request is written with pinCode first and annoMese last, whatever order the
        ''' properties are assigned in.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property pinCode() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codiceRegioneErogatore() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codiceAslErogatore() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codiceSsaErogatore() As String
        
        ''' <summary>
        ''' pwd and pinCode are ordinary string properties written as text in the body. This class
        ''' applies no encoding to them, so what travels on the wire depends on the binding's
        ''' security settings.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property pwd() As String
        
        ''' <summary>
        ''' annoMese is sent exactly as given, with no date conversion, so the caller must format
        ''' it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property annoMese() As String
    End Class
    
    ''' <summary>
    ''' Reply of reportErogatoMensile: its outcome code and the lists of errors and notices.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://reporterogatomensilericevuta.xsd.dem.sanita.finanze.it")>  _
    Public Class ReportErogatoMensileRicevuta
        
        ''' <summary>
        ''' The reply carries its own annoMese. It can be compared with the value requested to match
        ''' a reply to its request.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property annoMese() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codEsito() As String
        
        ''' <summary>
        ''' With DataType base64Binary, the serializer decodes the base64 text into bytes, so
        ''' fileCSV holds the raw content ready to be written or unpacked. It is Nothing when the
        ''' reply has no fileCSV element, for example alongside an error code in codEsito.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", Order:=2)>  _
        Public Property fileCSV() As Byte()
        
        ''' <summary>
        ''' This list is read as in the InvioErogato reply: a wrapper holding ErroreRicetta
        ''' children. It is Nothing when absent and an empty array when the wrapper is empty.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ErroreRicetta", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=3)>  _
        Public Property ElencoErroriRicette() As erroreRicettaType()
        
        <System.Xml.Serialization.XmlArrayItemAttribute("Comunicazione", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property ElencoComunicazioni() As comunicazioneType()
    End Class
    
    ''' <summary>
    ''' This type is a separate copy of the comunicazioneType in the InvioErogato namespace. The two
    ''' are not interchangeable in code, even though their XML type is the same.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class comunicazioneType
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codice() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property messaggio() As String
    End Class
    
    ''' <summary>
    ''' This is the error entry for this service. Like the other copy, it keeps every field as text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class erroreRicettaType
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsito() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property esito() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property progPresc() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property tipoErrore() As String
    End Class
    
    ''' <summary>
    ''' With IsWrapped false, the body holds just the ReportErogatoMensileRichiesta element, with no
    ''' operation wrapper around it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class reportErogatoMensileRequest
        
        ''' <summary>
        ''' The element's name comes from this field and its namespace comes from the attribute,
        ''' because the class is an anonymous XML type. Renaming the field or changing the namespace
        ''' changes what the service receives.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://reporterogatomensilerichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public ReportErogatoMensileRichiesta As ZennoVo.ReportErogatoMensile.ReportErogatoMensileRichiesta
        
        ''' <summary>
        ''' This constructor is used by WCF, and it leaves the body Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ReportErogatoMensileRichiesta As ZennoVo.ReportErogatoMensile.ReportErogatoMensileRichiesta)
            MyBase.New
            Me.ReportErogatoMensileRichiesta = ReportErogatoMensileRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the reply message. Its single body member is read from the element that has this
    ''' field's name and the ricevuta namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class reportErogatoMensileResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://reporterogatomensilericevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public ReportErogatoMensileRicevuta As ZennoVo.ReportErogatoMensile.ReportErogatoMensileRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor wraps a Ricevuta that already exists.
        ''' </summary>
        Public Sub New(ByVal ReportErogatoMensileRicevuta As ZennoVo.ReportErogatoMensile.ReportErogatoMensileRicevuta)
            MyBase.New
            Me.ReportErogatoMensileRicevuta = ReportErogatoMensileRicevuta
        End Sub
    End Class
    
    ''' <summary>
    ''' Client for the monthly report: fileCSV is a zip of the month's dispensings.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class reportErogatoMensilePTClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.ReportErogatoMensile.reportErogatoMensilePT)
        Implements ZennoVo.ReportErogatoMensile.reportErogatoMensilePT
        
        ''' <summary>
        ''' The binding and the address must both be supplied by the caller, since no
        ''' configuration-based constructor is defined.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This hidden interface implementation hands the message to the ClientBase channel. The
        ''' first call opens the channel implicitly.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ReportErogatoMensile_reportErogatoMensilePT_reportErogatoMensile(ByVal request As ZennoVo.ReportErogatoMensile.reportErogatoMensileRequest) As ZennoVo.ReportErogatoMensile.reportErogatoMensileResponse Implements ZennoVo.ReportErogatoMensile.reportErogatoMensilePT.reportErogatoMensile
            Return MyBase.Channel.reportErogatoMensile(request)
        End Function
        
        ''' <summary>
        ''' The Richiesta is wrapped in a request message and sent through the interface-typed Me,
        ''' and the reply's Ricevuta is unwrapped. The result can be Nothing if the reply body lacks
        ''' it, and a faulted client must be aborted rather than reused.
        ''' </summary>
        Public Function reportErogatoMensile(ByVal ReportErogatoMensileRichiesta As ZennoVo.ReportErogatoMensile.ReportErogatoMensileRichiesta) As ZennoVo.ReportErogatoMensile.ReportErogatoMensileRicevuta
            Dim inValue As ZennoVo.ReportErogatoMensile.reportErogatoMensileRequest = New ZennoVo.ReportErogatoMensile.reportErogatoMensileRequest()
            inValue.ReportErogatoMensileRichiesta = ReportErogatoMensileRichiesta
            Dim retVal As ZennoVo.ReportErogatoMensile.reportErogatoMensileResponse = CType(Me,ZennoVo.ReportErogatoMensile.reportErogatoMensilePT).reportErogatoMensile(inValue)
            Return retVal.ReportErogatoMensileRicevuta
        End Function
        
        ''' <summary>
        ''' This asynchronous variant exchanges message objects only. Exceptions are raised when the
        ''' Task is awaited.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ReportErogatoMensile_reportErogatoMensilePT_reportErogatoMensileAsync(ByVal request As ZennoVo.ReportErogatoMensile.reportErogatoMensileRequest) As System.Threading.Tasks.Task(Of ZennoVo.ReportErogatoMensile.reportErogatoMensileResponse) Implements ZennoVo.ReportErogatoMensile.reportErogatoMensilePT.reportErogatoMensileAsync
            Return MyBase.Channel.reportErogatoMensileAsync(request)
        End Function
    End Class
End Namespace
