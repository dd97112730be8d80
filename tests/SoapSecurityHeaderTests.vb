Imports System.ServiceModel.Channels
Imports System.Security.Cryptography.Xml

Public Class SoapSecurityHeaderTests
    ''' <summary>
    ''' Builds a SOAP 1.1 message carrying the security header for the given certificate common
    ''' name, writes it to memory and reloads it as XML, so the test checks the exact text a
    ''' receiver would see.
    ''' </summary>
    Private Shared Function WriteEnvelope(certCN As String) As XmlDocument
        Dim msg = Message.CreateMessage(MessageVersion.Soap11, "urn:op", "corpo")
        msg.Headers.Add(New SoapSecurityHeader(certCN, ""))
        Dim ms As New MemoryStream
        ' The writer must be disposed, which flushes it, before ms.ToArray is read; otherwise the
        ' buffer can still be incomplete.
        Using w = XmlDictionaryWriter.CreateTextWriter(ms)
            msg.WriteMessage(w)
        End Using
        ' Whitespace is kept because the signed Timestamp is canonicalized with its whitespace,
        ' and dropping it could change the digest and fail a valid signature.
        Dim doc As New XmlDocument With {.PreserveWhitespace = True}
        doc.LoadXml(Text.Encoding.UTF8.GetString(ms.ToArray()))
        Return doc
    End Function

    <Fact>
    Public Sub HeaderCarriesTokenTimestampAndVerifyingSignature()
        Dim doc = WriteEnvelope("TestClient")
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("wsse", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd")
        ns.AddNamespace("wsu", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd")
        ns.AddNamespace("ds", "http://www.w3.org/2000/09/xmldsig#")
        Dim token = doc.SelectSingleNode("//wsse:Security/wsse:BinarySecurityToken", ns)
        ' The token text is the base64 certificate, so decoding it gives the certificate whose
        ' public key must verify the signature.
        Dim cert As New X509Certificate2(Convert.FromBase64String(token.InnerText))
        Assert.Equal("TestClient", cert.GetNameInfo(X509NameType.SimpleName, False))
        Assert.NotNull(doc.SelectSingleNode("//wsse:Security/wsu:Timestamp[@wsu:Id='timestamp']/wsu:Expires", ns))
        Dim sig = CType(doc.SelectSingleNode("//wsse:Security/ds:Signature", ns), XmlElement)
        Dim signed As New SignedXmlWithId(doc)
        signed.LoadXml(sig)
        ' The first reference targets the Timestamp by its wsu:Id, which is what makes the
        ' timestamp the signed content.
        Assert.Equal("#timestamp", CType(signed.SignedInfo.References(0), Reference).Uri)
        Assert.True(signed.CheckSignature(cert.PublicKey.Key))
        ' A changed timestamp no longer verifies.
        Dim created = doc.SelectSingleNode("//wsu:Timestamp/wsu:Created", ns)
        ' Changing Created after a successful check must break the digest; this fixed past value
        ' differs from the freshly written one.
        created.InnerText = "2000-01-01T00:00:00Z"
        Assert.False(signed.CheckSignature(cert.PublicKey.Key))
    End Sub

    <Fact>
    Public Sub FindCertificateBySubjectFindsByCN()
        ' Needs a certificate with CN TestClient and its private key installed where the lookup
        ' searches.
        Dim found = SoapSecurityHeader.FindCertificateBySubject("TestClient")
        Assert.Equal("TestClient", found.GetNameInfo(X509NameType.SimpleName, False))
        Assert.True(found.HasPrivateKey)
    End Sub
End Class
