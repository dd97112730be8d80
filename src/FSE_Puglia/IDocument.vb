' Declares the WCF client contract for a document service with four operations: add, retrieve,
' update and query. Each is declared twice, as a blocking call and as a Task-returning call, and
' WCF treats each pair as one operation. A call on a channel for this interface becomes a SOAP
' request whose body XmlSerializer writes and whose action header is the operation's Action
' string, and the reply is read back into the declared return type. The documentURI that
' addDocument returns is the same type that retrieveDocument takes as input.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace FSE_Puglia
    
    ''' <summary>
    ''' Namespace sets the XML namespace of the contract's messages, and ConfigurationName is the
    ''' contract name an endpoint in configuration must give to be bound to this interface, so
    ''' changing either breaks the wire format or the configuration lookup.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/", ConfigurationName:="FSE_Puglia.IDocument")>  _
    Public Interface IDocument
        
        ''' <summary>
        ''' ProtectionLevel.None declares that this operation's messages need neither signing nor
        ''' encryption, and ReplyAction * leaves the reply's action unchecked. MessageParameter
        ''' names the returned element documentURI, and the parameter names become the request's
        ''' element names, so renaming them changes the XML sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/addDocument", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function addDocument(ByVal document As Global.ZennoVo.FSE_Puglia.document, ByVal repositoryDocumentURI As Global.ZennoVo.FSE_Puglia.repositoryDocumentURI) As <System.ServiceModel.MessageParameterAttribute(Name:="documentURI")> Global.ZennoVo.FSE_Puglia.documentURI

        ''' <summary>
        ''' WCF pairs this method with addDocument because the names differ only by the Async
        ''' suffix, and the two must keep the same Action or the contract fails to load.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/addDocument", ReplyAction:="*")>  _
        Function addDocumentAsync(ByVal document As Global.ZennoVo.FSE_Puglia.document, ByVal repositoryDocumentURI As Global.ZennoVo.FSE_Puglia.repositoryDocumentURI) As <System.ServiceModel.MessageParameterAttribute(Name:="documentURI")> System.Threading.Tasks.Task(Of Global.ZennoVo.FSE_Puglia.documentURI)
        
        ''' <summary>
        ''' Accepts a documentURI of the same type addDocument returns and reads the reply from an
        ''' element named document.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/retrieveDocument", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
         Function retrieveDocument(ByVal documentURI As Global.ZennoVo.FSE_Puglia.documentURI) As <System.ServiceModel.MessageParameterAttribute(Name:="document")> Global.ZennoVo.FSE_Puglia.document

        ''' <summary>
        ''' Async twin of retrieveDocument, which it must match in Action to stay a single
        ''' operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/retrieveDocument", ReplyAction:="*")>  _
        Function retrieveDocumentAsync(ByVal documentURI As Global.ZennoVo.FSE_Puglia.documentURI) As <System.ServiceModel.MessageParameterAttribute(Name:="document")> System.Threading.Tasks.Task(Of Global.ZennoVo.FSE_Puglia.document)

        ''' <summary>
        ''' Unlike add and retrieve, this operation takes one request object and returns one
        ''' response object, with no MessageParameter name set on the return.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/updateDocument", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function updateDocument(ByVal request As Global.ZennoVo.FSE_Puglia.updateDocumentRequest) As Global.ZennoVo.FSE_Puglia.updateDocumentResponse

        ''' <summary>
        ''' Task-returning form of updateDocument, paired with it by name and by its identical
        ''' Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/updateDocument", ReplyAction:="*")>  _
        Function updateDocumentAsync(ByVal request As Global.ZennoVo.FSE_Puglia.updateDocumentRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.FSE_Puglia.updateDocumentResponse)

        ''' <summary>
        ''' MessageParameter names the returned element documents, even though the .NET type is
        ''' queryDocumentResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/queryDocument", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function queryDocument(ByVal request As Global.ZennoVo.FSE_Puglia.queryDocumentRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="documents")> Global.ZennoVo.FSE_Puglia.queryDocumentResponse

        ''' <summary>
        ''' Async twin of queryDocument, which shares its Action and so its wire operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/queryDocument", ReplyAction:="*")>  _
        Function queryDocumentAsync(ByVal request As Global.ZennoVo.FSE_Puglia.queryDocumentRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.FSE_Puglia.queryDocumentResponse)
    End Interface

End Namespace
