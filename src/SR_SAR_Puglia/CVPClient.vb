Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SR_SAR_Puglia

''' <summary>
''' Request and reply messages of the CVP operations that Messages.vb does not hold. Each body
''' starts with datiOperatore and datiApplicativo; the order of the other members is the one the
''' stand-in in stubs/ reads.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getReportErogatoMensileRequestBody
    
    ''' <summary>
    ''' The Order values fix the element sequence: DataContractSerializer writes members in
    ''' ascending Order and, when reading, ignores elements that arrive out of sequence. With
    ''' EmitDefaultValue false, a member left Nothing is not written at all.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    ''' <summary>
    ''' annoMese is written third, as plain text. If it is left Nothing the element is omitted, so
    ''' the service receives only the two leading blocks.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public annoMese As String
    
    ''' <summary>
    ''' A new body has every member at its default, so nothing is written until fields are set.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' With IsWrapped false, the SOAP Body contains one element named getReportErogatoMensileResponse
''' in the SCATEL namespace, and its content is read into Body.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getReportErogatoMensileResponse
    
    ''' <summary>
    ''' The wire name comes from Name, not from the field, so the field Body can be renamed freely
    ''' but Name cannot be changed.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="getReportErogatoMensileResponse", Order:=0)>  _
    Public Body As getReportErogatoMensileResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' This constructor wraps a body that already exists.
    ''' </summary>
    Public Sub New(ByVal Body As getReportErogatoMensileResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The result is reached as response.Body.[return]. Both links can be Nothing when the reply lacks
''' the element, so check each one before use.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getReportErogatoMensileResponseBody
    
    ''' <summary>
    ''' The brackets escape the keyword, and the data member name, and so the element read, is
    ''' return.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As reportErogatoMensileResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This request message has one body element, named getPrescrizioniIdentificate by the Name on its
''' member, so the element name carries the operation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioniIdentificateRequest
    
    ''' <summary>
    ''' The element name and namespace here must stay as written. Any change alters the XML the
    ''' service receives.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="getPrescrizioniIdentificate", Order:=0)>  _
    Public Body As getPrescrizioniIdentificateRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' This constructor places a prepared body in the message.
    ''' </summary>
    Public Sub New(ByVal Body As getPrescrizioniIdentificateRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Only the two leading blocks are sent. A new member needs a DataMember with its own Order above 1
''' to be written after them, because members that share an Order are written alphabetically.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioniIdentificateRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This reply message is read from the getPrescrizioniIdentificateResponse element into Body.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioniIdentificateResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="getPrescrizioniIdentificateResponse", Order:=0)>  _
    Public Body As getPrescrizioniIdentificateResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As getPrescrizioniIdentificateResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The result of the operation is in [return], which is Nothing if the element is missing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioniIdentificateResponseBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As prescrizioniIdentificateResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This request message wraps its body in an element named setRegistraPrescrizione.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraPrescrizioneRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setRegistraPrescrizione", Order:=0)>  _
    Public Body As setRegistraPrescrizioneRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setRegistraPrescrizioneRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Only datiOperatore and datiApplicativo are sent, and each is omitted when left Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraPrescrizioneRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This reply message is read from setRegistraPrescrizioneResponse.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraPrescrizioneResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setRegistraPrescrizioneResponse", Order:=0)>  _
    Public Body As setRegistraPrescrizioneResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setRegistraPrescrizioneResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The result is read from [return] and can be Nothing when absent.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraPrescrizioneResponseBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As registraPrescrizioneResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This request message has one body element, named setRegistraErogazioneSpec.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraErogazioneSpecRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setRegistraErogazioneSpec", Order:=0)>  _
    Public Body As setRegistraErogazioneSpecRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setRegistraErogazioneSpecRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The eight members are written in Order 0 to 7. Unset string or object members are omitted, so
''' the body carries only what was assigned.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraErogazioneSpecRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    ''' <summary>
    ''' tipoOperazione is sent third here, while other bodies place it elsewhere, because each body
    ''' keeps its own sequence.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public tipoOperazione As String
    
    ''' <summary>
    ''' idTiket is a plain string, and its element name is exactly the field name.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
    Public idTiket As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
    Public prescrizioneDiff As prescrizioneDiff
    
    ''' <summary>
    ''' Because EmitDefaultValue is false and False is a Boolean's default, oscurato is written only
    ''' when True. When it is False the element is absent and the receiver sees no oscurato at all.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
    Public oscurato As Boolean
    
    ''' <summary>
    ''' erogazione is sent as whatever text the caller supplies.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
    Public erogazione As String
    
    ''' <summary>
    ''' versione is written last, at Order 7.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
    Public versione As String
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This reply message is read from setRegistraErogazioneSpecResponse.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraErogazioneSpecResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setRegistraErogazioneSpecResponse", Order:=0)>  _
    Public Body As setRegistraErogazioneSpecResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setRegistraErogazioneSpecResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The result is reached through Body.[return], which can be Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraErogazioneSpecResponseBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As registraErogazioneSpecResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This request message has a single body element, named setRegistraErogazioneFarm.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraErogazioneFarmRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setRegistraErogazioneFarm", Order:=0)>  _
    Public Body As setRegistraErogazioneFarmRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setRegistraErogazioneFarmRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Only the two leading blocks are defined here, and each is omitted if left Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraErogazioneFarmRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This reply message is read from setRegistraErogazioneFarmResponse.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraErogazioneFarmResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setRegistraErogazioneFarmResponse", Order:=0)>  _
    Public Body As setRegistraErogazioneFarmResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setRegistraErogazioneFarmResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' [return] holds the operation result, or Nothing when the element is missing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setRegistraErogazioneFarmResponseBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As registraErogazioneFarmResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This request message has a body element named getPrescrizioneIdentificata.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioneIdentificataRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="getPrescrizioneIdentificata", Order:=0)>  _
    Public Body As getPrescrizioneIdentificataRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As getPrescrizioneIdentificataRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioneIdentificataRequestBody
    
    ''' <summary>
    ''' The six members are written in Order 0 to 5, and members left Nothing are not emitted.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    ''' <summary>
    ''' identificativoRicetta and codiceFiscale are sent as given text. Neither is checked here.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public identificativoRicetta As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
    Public codiceFiscale As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
    Public versione As String
    
    ''' <summary>
    ''' Here tipoOperazione comes after versione, at Order 5, unlike in setRegistraErogazioneSpec,
    ''' so copying field order between bodies would be wrong.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
    Public tipoOperazione As String
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This reply message is read from getPrescrizioneIdentificataResponse.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioneIdentificataResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="getPrescrizioneIdentificataResponse", Order:=0)>  _
    Public Body As getPrescrizioneIdentificataResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As getPrescrizioneIdentificataResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The result is read from Body.[return], which can be Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class getPrescrizioneIdentificataResponseBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As prescrizioneIdentificataResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This request message has a body element named setAnnullaErogazioneFarm.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaErogazioneFarmRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setAnnullaErogazioneFarm", Order:=0)>  _
    Public Body As setAnnullaErogazioneFarmRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setAnnullaErogazioneFarmRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Only the two leading blocks can be sent in this body.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaErogazioneFarmRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This reply message is read from setAnnullaErogazioneFarmResponse.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaErogazioneFarmResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setAnnullaErogazioneFarmResponse", Order:=0)>  _
    Public Body As setAnnullaErogazioneFarmResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setAnnullaErogazioneFarmResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The result sits in [return], which is Nothing if absent.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaErogazioneFarmResponseBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As annullaErogazioneFarmResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This request message has a body element named setAnnullaErogazioneSpec.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaErogazioneSpecRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setAnnullaErogazioneSpec", Order:=0)>  _
    Public Body As setAnnullaErogazioneSpecRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setAnnullaErogazioneSpecRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The six members are written in Order 0 to 5, and unset members are left out.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaErogazioneSpecRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    ''' <summary>
    ''' IUP is a plain string, and its element name matches the field name exactly.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public IUP As String
    
    ''' <summary>
    ''' elencoPrestazioniErog is serialized as a nested data contract at Order 3, and it is omitted
    ''' when Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
    Public elencoPrestazioniErog As elencoPrestazioniErog
    
    ''' <summary>
    ''' codAnnullamento is sent as given text, before versione.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
    Public codAnnullamento As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
    Public versione As String
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This reply message is read from setAnnullaErogazioneSpecResponse.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaErogazioneSpecResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setAnnullaErogazioneSpecResponse", Order:=0)>  _
    Public Body As setAnnullaErogazioneSpecResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setAnnullaErogazioneSpecResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The result is reached via Body.[return], and each link can be Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaErogazioneSpecResponseBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As annullaErogazioneSpecResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This request message has a body element named setAnnullaPrescrizione.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaPrescrizioneRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setAnnullaPrescrizione", Order:=0)>  _
    Public Body As setAnnullaPrescrizioneRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setAnnullaPrescrizioneRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Only datiOperatore and datiApplicativo are defined, and each is omitted when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaPrescrizioneRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This reply message is read from setAnnullaPrescrizioneResponse.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaPrescrizioneResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setAnnullaPrescrizioneResponse", Order:=0)>  _
    Public Body As setAnnullaPrescrizioneResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setAnnullaPrescrizioneResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' [return] holds the result, or Nothing when the element is missing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setAnnullaPrescrizioneResponseBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As annullaPrescrizioneResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This request message has a body element named setCambioStatoPrescrizione.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setCambioStatoPrescrizioneRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setCambioStatoPrescrizione", Order:=0)>  _
    Public Body As setCambioStatoPrescrizioneRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setCambioStatoPrescrizioneRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The nine members are written in Order 0 to 8. For example, setting only the two leading blocks
''' plus identificativoPrescrizione and versione gives a body with just those four elements, in that
''' order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setCambioStatoPrescrizioneRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public identificativoPrescrizione As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
    Public codiceFiscale As String
    
    ''' <summary>
    ''' codStatoPrescrizione is plain text, and no value is checked here.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
    Public codStatoPrescrizione As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
    Public codStrutturaErogatrice As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
    Public codNazionaleAziendaCup As String
    
    ''' <summary>
    ''' dataRiferimento is a string, so the caller must supply the exact text format, because no
    ''' date conversion is done.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
    Public dataRiferimento As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
    Public versione As String
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This reply message is read from setCambioStatoPrescrizioneResponse.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setCambioStatoPrescrizioneResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setCambioStatoPrescrizioneResponse", Order:=0)>  _
    Public Body As setCambioStatoPrescrizioneResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setCambioStatoPrescrizioneResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The result is read from Body.[return], which can be Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setCambioStatoPrescrizioneResponseBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As cambioStatoPrescrizioneResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This request message has a body element named setSospendiErogazioneRilasciaPrescrizione.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setSospendiErogazioneRilasciaPrescrizioneRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setSospendiErogazioneRilasciaPrescrizione", Order:=0)>  _
    Public Body As setSospendiErogazioneRilasciaPrescrizioneRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setSospendiErogazioneRilasciaPrescrizioneRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The five members are written in Order 0 to 4, and unset members are omitted.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setSospendiErogazioneRilasciaPrescrizioneRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public datiOperatore As datiOperatore
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public datiApplicativo As datiApplicativo
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public identificativoPrescrizione As String
    
    ''' <summary>
    ''' This body names the person field cfAssistito, while others use codiceFiscale. Member names
    ''' are element names, so each body must keep its own.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
    Public cfAssistito As String
    
    ''' <summary>
    ''' tipoOperazione is written last here, at Order 4.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
    Public tipoOperazione As String
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' This reply message is read from setSospendiErogazioneRilasciaPrescrizioneResponse.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setSospendiErogazioneRilasciaPrescrizioneResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", Name:="setSospendiErogazioneRilasciaPrescrizioneResponse", Order:=0)>  _
    Public Body As setSospendiErogazioneRilasciaPrescrizioneResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As setSospendiErogazioneRilasciaPrescrizioneResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' The result is in [return], which is Nothing if absent.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class setSospendiErogazioneRilasciaPrescrizioneResponseBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public [return] As sospendiErogazioneRilasciaPrescrizioneResponse
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Client of the CVP service. The public methods take the request message and return the reply
''' message, as the control hands over Richiesta itself.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class CVPClient
    Inherits System.ServiceModel.ClientBase(Of ZennoVo.SR_SAR_Puglia.CVP)
    Implements ZennoVo.SR_SAR_Puglia.CVP
    
    ''' <summary>
    ''' The only constructor, so the caller supplies the binding and address, because no
    ''' configuration lookup happens here.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Each operation passes the message object unchanged to the channel that ClientBase creates
    ''' and opens on first use. After a communication error or timeout the client can be Faulted,
    ''' and it must then be aborted and a new one created.
    ''' </summary>
    Public Function getPrescrizioneFirmata(ByVal request As ZennoVo.SR_SAR_Puglia.getPrescrizioneFirmataRequest) As ZennoVo.SR_SAR_Puglia.getPrescrizioneFirmataResponse Implements ZennoVo.SR_SAR_Puglia.CVP.getPrescrizioneFirmata
        Return MyBase.Channel.getPrescrizioneFirmata(request)
    End Function
    
    ''' <summary>
    ''' This asynchronous form sends the same message. Errors surface only when the Task is awaited.
    ''' </summary>
    Public Function getPrescrizioneFirmataAsync(ByVal request As ZennoVo.SR_SAR_Puglia.getPrescrizioneFirmataRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.getPrescrizioneFirmataResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.getPrescrizioneFirmataAsync
        Return MyBase.Channel.getPrescrizioneFirmataAsync(request)
    End Function
    
    ''' <summary>
    ''' This is a direct pass-through: the request message goes to the channel unchanged and the
    ''' reply message comes back unchanged.
    ''' </summary>
    Public Function chkPrescrizione(ByVal request As ZennoVo.SR_SAR_Puglia.chkPrescrizioneRequest) As ZennoVo.SR_SAR_Puglia.chkPrescrizioneResponse Implements ZennoVo.SR_SAR_Puglia.CVP.chkPrescrizione
        Return MyBase.Channel.chkPrescrizione(request)
    End Function
    
    ''' <summary>
    ''' This is the asynchronous pass-through for the same operation.
    ''' </summary>
    Public Function chkPrescrizioneAsync(ByVal request As ZennoVo.SR_SAR_Puglia.chkPrescrizioneRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.chkPrescrizioneResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.chkPrescrizioneAsync
        Return MyBase.Channel.chkPrescrizioneAsync(request)
    End Function
    
    ''' <summary>
    ''' The caller builds a getReportErogatoMensileRequestBody with annoMese, wraps it in the
    ''' request message, and reads the result from response.Body.[return].
    ''' </summary>
    Public Function getReportErogatoMensile(ByVal request As ZennoVo.SR_SAR_Puglia.getReportErogatoMensileRequest) As ZennoVo.SR_SAR_Puglia.getReportErogatoMensileResponse Implements ZennoVo.SR_SAR_Puglia.CVP.getReportErogatoMensile
        Return MyBase.Channel.getReportErogatoMensile(request)
    End Function
    
    ''' <summary>
    ''' This is the Task-based version of the monthly report call.
    ''' </summary>
    Public Function getReportErogatoMensileAsync(ByVal request As ZennoVo.SR_SAR_Puglia.getReportErogatoMensileRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.getReportErogatoMensileResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.getReportErogatoMensileAsync
        Return MyBase.Channel.getReportErogatoMensileAsync(request)
    End Function
    
    ''' <summary>
    ''' The body sends only the two leading blocks, and the result comes from Body.[return].
    ''' </summary>
    Public Function getPrescrizioniIdentificate(ByVal request As ZennoVo.SR_SAR_Puglia.getPrescrizioniIdentificateRequest) As ZennoVo.SR_SAR_Puglia.getPrescrizioniIdentificateResponse Implements ZennoVo.SR_SAR_Puglia.CVP.getPrescrizioniIdentificate
        Return MyBase.Channel.getPrescrizioniIdentificate(request)
    End Function
    
    ''' <summary>
    ''' This is the asynchronous pass-through.
    ''' </summary>
    Public Function getPrescrizioniIdentificateAsync(ByVal request As ZennoVo.SR_SAR_Puglia.getPrescrizioniIdentificateRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.getPrescrizioniIdentificateResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.getPrescrizioniIdentificateAsync
        Return MyBase.Channel.getPrescrizioniIdentificateAsync(request)
    End Function
    
    ''' <summary>
    ''' The request and reply messages pass through unchanged, and no checks are made here.
    ''' </summary>
    Public Function setRegistraPrescrizione(ByVal request As ZennoVo.SR_SAR_Puglia.setRegistraPrescrizioneRequest) As ZennoVo.SR_SAR_Puglia.setRegistraPrescrizioneResponse Implements ZennoVo.SR_SAR_Puglia.CVP.setRegistraPrescrizione
        Return MyBase.Channel.setRegistraPrescrizione(request)
    End Function
    
    ''' <summary>
    ''' This is the Task-based version, and exceptions are raised on await.
    ''' </summary>
    Public Function setRegistraPrescrizioneAsync(ByVal request As ZennoVo.SR_SAR_Puglia.setRegistraPrescrizioneRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.setRegistraPrescrizioneResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.setRegistraPrescrizioneAsync
        Return MyBase.Channel.setRegistraPrescrizioneAsync(request)
    End Function
    
    ''' <summary>
    ''' The Boolean oscurato in this body is sent only when True.
    ''' </summary>
    Public Function setRegistraErogazioneSpec(ByVal request As ZennoVo.SR_SAR_Puglia.setRegistraErogazioneSpecRequest) As ZennoVo.SR_SAR_Puglia.setRegistraErogazioneSpecResponse Implements ZennoVo.SR_SAR_Puglia.CVP.setRegistraErogazioneSpec
        Return MyBase.Channel.setRegistraErogazioneSpec(request)
    End Function
    
    ''' <summary>
    ''' This is the asynchronous pass-through for the same message.
    ''' </summary>
    Public Function setRegistraErogazioneSpecAsync(ByVal request As ZennoVo.SR_SAR_Puglia.setRegistraErogazioneSpecRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.setRegistraErogazioneSpecResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.setRegistraErogazioneSpecAsync
        Return MyBase.Channel.setRegistraErogazioneSpecAsync(request)
    End Function
    
    ''' <summary>
    ''' This forwards the request message directly to the channel.
    ''' </summary>
    Public Function setRegistraErogazioneFarm(ByVal request As ZennoVo.SR_SAR_Puglia.setRegistraErogazioneFarmRequest) As ZennoVo.SR_SAR_Puglia.setRegistraErogazioneFarmResponse Implements ZennoVo.SR_SAR_Puglia.CVP.setRegistraErogazioneFarm
        Return MyBase.Channel.setRegistraErogazioneFarm(request)
    End Function
    
    ''' <summary>
    ''' This is the asynchronous variant.
    ''' </summary>
    Public Function setRegistraErogazioneFarmAsync(ByVal request As ZennoVo.SR_SAR_Puglia.setRegistraErogazioneFarmRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.setRegistraErogazioneFarmResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.setRegistraErogazioneFarmAsync
        Return MyBase.Channel.setRegistraErogazioneFarmAsync(request)
    End Function
    
    ''' <summary>
    ''' The request fields are written in the order set by the body's Order values.
    ''' </summary>
    Public Function getPrescrizioneIdentificata(ByVal request As ZennoVo.SR_SAR_Puglia.getPrescrizioneIdentificataRequest) As ZennoVo.SR_SAR_Puglia.getPrescrizioneIdentificataResponse Implements ZennoVo.SR_SAR_Puglia.CVP.getPrescrizioneIdentificata
        Return MyBase.Channel.getPrescrizioneIdentificata(request)
    End Function
    
    ''' <summary>
    ''' This is the Task-based pass-through.
    ''' </summary>
    Public Function getPrescrizioneIdentificataAsync(ByVal request As ZennoVo.SR_SAR_Puglia.getPrescrizioneIdentificataRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.getPrescrizioneIdentificataResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.getPrescrizioneIdentificataAsync
        Return MyBase.Channel.getPrescrizioneIdentificataAsync(request)
    End Function
    
    ''' <summary>
    ''' This forwards the message unchanged.
    ''' </summary>
    Public Function setAnnullaErogazioneFarm(ByVal request As ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneFarmRequest) As ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneFarmResponse Implements ZennoVo.SR_SAR_Puglia.CVP.setAnnullaErogazioneFarm
        Return MyBase.Channel.setAnnullaErogazioneFarm(request)
    End Function
    
    ''' <summary>
    ''' This is the asynchronous variant.
    ''' </summary>
    Public Function setAnnullaErogazioneFarmAsync(ByVal request As ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneFarmRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneFarmResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.setAnnullaErogazioneFarmAsync
        Return MyBase.Channel.setAnnullaErogazioneFarmAsync(request)
    End Function
    
    ''' <summary>
    ''' This forwards the message, and the body's unset members are simply absent from the XML.
    ''' </summary>
    Public Function setAnnullaErogazioneSpec(ByVal request As ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneSpecRequest) As ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneSpecResponse Implements ZennoVo.SR_SAR_Puglia.CVP.setAnnullaErogazioneSpec
        Return MyBase.Channel.setAnnullaErogazioneSpec(request)
    End Function
    
    ''' <summary>
    ''' This is the Task-based pass-through.
    ''' </summary>
    Public Function setAnnullaErogazioneSpecAsync(ByVal request As ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneSpecRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneSpecResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.setAnnullaErogazioneSpecAsync
        Return MyBase.Channel.setAnnullaErogazioneSpecAsync(request)
    End Function
    
    ''' <summary>
    ''' This forwards the message unchanged to the channel.
    ''' </summary>
    Public Function setAnnullaPrescrizione(ByVal request As ZennoVo.SR_SAR_Puglia.setAnnullaPrescrizioneRequest) As ZennoVo.SR_SAR_Puglia.setAnnullaPrescrizioneResponse Implements ZennoVo.SR_SAR_Puglia.CVP.setAnnullaPrescrizione
        Return MyBase.Channel.setAnnullaPrescrizione(request)
    End Function
    
    ''' <summary>
    ''' This is the asynchronous variant.
    ''' </summary>
    Public Function setAnnullaPrescrizioneAsync(ByVal request As ZennoVo.SR_SAR_Puglia.setAnnullaPrescrizioneRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.setAnnullaPrescrizioneResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.setAnnullaPrescrizioneAsync
        Return MyBase.Channel.setAnnullaPrescrizioneAsync(request)
    End Function
    
    ''' <summary>
    ''' The nine-member body is written in Order sequence, and the reply comes back unchanged.
    ''' </summary>
    Public Function setCambioStatoPrescrizione(ByVal request As ZennoVo.SR_SAR_Puglia.setCambioStatoPrescrizioneRequest) As ZennoVo.SR_SAR_Puglia.setCambioStatoPrescrizioneResponse Implements ZennoVo.SR_SAR_Puglia.CVP.setCambioStatoPrescrizione
        Return MyBase.Channel.setCambioStatoPrescrizione(request)
    End Function
    
    ''' <summary>
    ''' This is the Task-based pass-through, and errors surface when it is awaited.
    ''' </summary>
    Public Function setCambioStatoPrescrizioneAsync(ByVal request As ZennoVo.SR_SAR_Puglia.setCambioStatoPrescrizioneRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.setCambioStatoPrescrizioneResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.setCambioStatoPrescrizioneAsync
        Return MyBase.Channel.setCambioStatoPrescrizioneAsync(request)
    End Function
    
    ''' <summary>
    ''' This forwards the message. The reply's Body and [return] can each be Nothing.
    ''' </summary>
    Public Function setSospendiErogazioneRilasciaPrescrizione(ByVal request As ZennoVo.SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneRequest) As ZennoVo.SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneResponse Implements ZennoVo.SR_SAR_Puglia.CVP.setSospendiErogazioneRilasciaPrescrizione
        Return MyBase.Channel.setSospendiErogazioneRilasciaPrescrizione(request)
    End Function
    
    ''' <summary>
    ''' This is the asynchronous variant, and it shares the same channel and client state as the
    ''' synchronous calls.
    ''' </summary>
    Public Function setSospendiErogazioneRilasciaPrescrizioneAsync(ByVal request As ZennoVo.SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneResponse) Implements ZennoVo.SR_SAR_Puglia.CVP.setSospendiErogazioneRilasciaPrescrizioneAsync
        Return MyBase.Channel.setSospendiErogazioneRilasciaPrescrizioneAsync(request)
    End Function
End Class

End Namespace
