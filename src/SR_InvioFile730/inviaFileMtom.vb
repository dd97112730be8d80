Option Strict Off
Option Explicit On

Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace SR_InvioFile730
    
    ''' <summary>
    ''' The sending of a 730 expenses file: the inviaFileMtom element wraps unqualified children;
    ''' documento travels as MTOM bytes.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="inviaFileMtom", WrapperNamespace:="http://ejb.invioTelematicoSS730p.sanita.finanze.it/", IsWrapped:=true)>  _
    Public Class inviaFileMtomRequest
        
        ''' <summary>
        ''' The wrapper puts every member inside one inviaFileMtom element in the ejb namespace, in
        ''' Order sequence. Namespace "" together with Unqualified form means the child elements
        ''' carry no namespace, and changing either would make the element names stop matching.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public nomeFileAllegato As String
        
        ''' <summary>
        ''' pincodeInvianteCifrato is sent as the text given, and this class applies no encoding to
        ''' it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public pincodeInvianteCifrato As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public datiProprietario As ZennoVo.SR_InvioFile730.proprietario
        
        ''' <summary>
        ''' opzionale1 to opzionale3 are plain strings, written in positions 3 to 5.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public opzionale1 As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public opzionale2 As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=5),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public opzionale3 As String
        
        ''' <summary>
        ''' The bytes are declared base64Binary. Whether they travel inline as base64 text or as a
        ''' separate MIME part depends on the binding's message encoding, not on this class.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=6),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="base64Binary")>  _
        Public documento() As Byte
        
        ''' <summary>
        ''' There is only a parameterless constructor, so every field must be set one by one before
        ''' sending.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply is read from an inviaFileMtomResponse wrapper whose single child is unqualified.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="inviaFileMtomResponse", WrapperNamespace:="http://ejb.invioTelematicoSS730p.sanita.finanze.it/", IsWrapped:=true)>  _
    Public Class inviaFileMtomResponse
        
        ''' <summary>
        ''' The brackets escape the keyword Return, and the element read is named return with no
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As ZennoVo.SR_InvioFile730.ricevutaInvio
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
End Namespace
