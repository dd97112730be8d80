Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace SR_COV19_STS_Cancellazione
    
    ''' <summary>
    ''' Request to cancel a recorded test by the protocol its insertion received.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cancellazionetestsierologicorichiesta.xsd.sanita.finanze.it")>  _
    Public Class CancellazioneTestSierologicoRichiesta
        
        ''' <summary>
        ''' Every element carries an Order, so the request is written from idUtenteRichiedente (0)
        ''' to OpzioniRequest (5). A new property must also get an Order, or XmlSerializer throws
        ''' when it is built.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property idUtenteRichiedente() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property cfMedicoTitolare() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property pinCodeUtente() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property cfAssistito() As String
        
        ''' <summary>
        ''' protocolloTransazione is a plain string, sent unchanged and not checked here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property protocolloTransazione() As String
        
        ''' <summary>
        ''' With XmlElement and no XmlArray, no wrapper element is written. Each array entry becomes
        ''' a sibling OpzioniRequest element. For example, two entries give two consecutive
        ''' OpzioniRequest elements, each holding chiave then valore. Nothing or an empty array
        ''' gives no element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OpzioniRequest", Order:=5)>  _
        Public Property OpzioniRequest() As opzioniType()
    End Class
    
    ''' <summary>
    ''' A free-form key and value pair. Duplicate keys are not checked here and are all written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodaticancellazionetestsierologico.xsd.sanita.finanze.it")>  _
    Public Class opzioniType
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property chiave() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property valore() As String
    End Class
    
    ''' <summary>
    ''' Reply of the cancellation: esito and its description.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cancellazionetestsierologicoricevuta.xsd.sanita.finanze.it")>  _
    Public Class CancellazioneTestSierologicoRicevuta
        
        ''' <summary>
        ''' The reply fields are all text. protocolloTransazione and timestamp are returned as
        ''' received, without parsing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property protocolloTransazione() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property timestamp() As String
        
        ''' <summary>
        ''' esito must be compared as a string, and descrizioneEsito holds its readable text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property esito() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property descrizioneEsito() As String
    End Class
    
    ''' <summary>
    ''' With IsWrapped false, the SOAP Body holds only the Richiesta element, named after the field,
    ''' in the richiesta namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class cancellazioneTestSierologicoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cancellazionetestsierologicorichiesta.xsd.sanita.finanze.it", Order:=0)>  _
        Public CancellazioneTestSierologicoRichiesta As ZennoVo.SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRichiesta
        
        ''' <summary>
        ''' This constructor is required by WCF, and it leaves the body Nothing until it is set.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CancellazioneTestSierologicoRichiesta As ZennoVo.SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRichiesta)
            MyBase.New
            Me.CancellazioneTestSierologicoRichiesta = CancellazioneTestSierologicoRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' This reply message exposes the Ricevuta, which stays Nothing if the body lacks that element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class cancellazioneTestSierologicoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cancellazionetestsierologicoricevuta.xsd.sanita.finanze.it", Order:=0)>  _
        Public CancellazioneTestSierologicoRicevuta As ZennoVo.SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor wraps a Ricevuta that already exists.
        ''' </summary>
        Public Sub New(ByVal CancellazioneTestSierologicoRicevuta As ZennoVo.SR_COV19_STS_Cancellazione.CancellazioneTestSierologicoRicevuta)
            MyBase.New
            Me.CancellazioneTestSierologicoRicevuta = CancellazioneTestSierologicoRicevuta
        End Sub
    End Class
    
End Namespace
