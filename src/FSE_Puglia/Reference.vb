Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace FSE_Puglia
    
    ''' <summary>
    ''' The types IDocument names. No caller uses the FSE Puglia service, so they carry no members.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/")>  _
    Public Class document
    End Class
    
    ''' <summary>
    ''' Like document, this type is only given its schema namespace through XmlType, and has no
    ''' members to serialize.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/")>  _
    Public Class repositoryDocumentURI
    End Class
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/FSE/")>  _
    Public Class documentURI
    End Class
    
    ''' <summary>
    ''' IsWrapped false puts the message members directly in the body with no wrapper element. With
    ''' no members declared, nothing goes there.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class updateDocumentRequest
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class updateDocumentResponse
    End Class
    
    ''' <summary>
    ''' Same unwrapped shape as the update messages.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class queryDocumentRequest
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class queryDocumentResponse
    End Class
    
End Namespace
