' Produces a WS-Security header for WCF messages. The header is written as wsse:Security, and its
' contents are a Base64 X.509 token, a wsu:Timestamp and, when a certificate is found, an XML
' signature over that Timestamp. OnWriteHeaderContents builds a scratch SOAP envelope holding the
' Timestamp, looks the certificate up by subject CN, and has SignXmlDoc append a ds:Signature to
' that envelope. It then copies the Timestamp and Signature out to the WCF writer. SignedXmlWithId
' lets the signature reference resolve the Timestamp through its wsu:Id. The Timestamp id and the
' prefix lists are Shared, so each new instance resets them for every instance.
Imports System.ServiceModel.Channels
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Runtime.InteropServices

Public Class SoapSecurityHeader
    Inherits System.ServiceModel.Channels.MessageHeader
    Dim NAMESPACEURI_SOAPENV As Object = "http://schemas.xmlsoap.org/soap/envelope/"
    ''' <summary>
    ''' Instance initializers run in declaration order, so prefixUri must stay above the fields
    ''' built from it. The Object-typed concatenations resolve at run time to plain string joins.
    ''' </summary>
    Dim prefixUri As Object = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-"
    Dim NAMESPACEURI_WSSECURITY_WSSE As Object = prefixUri + "wssecurity-secext-1.0.xsd"
    Dim NAMESPACEURI_WSSECURITY_WSU As String = prefixUri + "wssecurity-utility-1.0.xsd"
    Dim ATTRIBUTENAME_X509TOKEN As String = prefixUri + "x509-token-profile-1.0#X509v3"
    Dim NAMESPACEURI_WSSECURITY_ENC As String = prefixUri + "soap-message-security-1.0#Base64Binary"
    Private _pinCNS As String
    Private _CertCn As String
    Private publicKey As String
    Private signValue As String
    Private digestValue As String
    Private exc14nValue As String
    Dim exc14nValue2 As String
    Dim referenceAttr As String
    ''' <summary>
    ''' Shared; SignXmlDoc stores a fresh GUID string here on every call.
    ''' </summary>
    Shared Identifier As String
    ''' <summary>
    ''' Shared id of the Timestamp. The same value is written as its wsu:Id and used in the
    ''' signature reference URI "#" &amp; tsID, so both uses must stay equal.
    ''' </summary>
    Shared tsID As String
    Shared iNs1 As String 'iNs1 is the items you want to list in the InclusiveNamespaces.PrefixList of the first Transform,
    Shared iNs2 As String  'iNs2 is for the second Transform
    Shared sv As String ' la riserva il CNS al momento della firma
    ''' <summary>
    ''' Fixed once per instance by the constructor, so every header written by the same instance
    ''' repeats the same Created/Expires pair.
    ''' </summary>
    Private ReadOnly _createDate As String
    Private ReadOnly _expireDate As String
    ''' <summary>
    ''' Shared form that FindCertificateBySubject fills with certificate names when no match is
    ''' found; the Tag of its list records whether it has already been filled.
    ''' </summary>
    Shared FrmCert As New FormCert
    Shared CertificatoCN As String
    ''' <summary>
    ''' Stores the CN and PIN for the later lookup and signing, and resets the Shared prefix lists
    ''' and Timestamp id for all instances.
    ''' </summary>
    Public Sub New(CertCN As String, PinCNS As String)
        _CertCn = CertCN
        _pinCNS = PinCNS
        iNs1 = "s"
        iNs2 = "wsse s"
        ' The constant condition converts to True, so the timestamps come from the current UTC
        ' clock: created now and expiring 180 minutes later, e.g. 10:00:00Z and 13:00:00Z. The
        ' literal T and Z in the format yield the UTC dateTime form.
        If 1 Then
            Me._createDate = DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ssZ")
            Me._expireDate = DateTime.UtcNow.AddMinutes(180).ToString("yyyy-MM-ddTHH:mm:ssZ")
            tsID = "timestamp"
            sv = "xxxxxxxxxx"
        Else
            tsID = "TS-6C27ACFCB6A9FCBF3D145858478266926"
            Me._createDate = "2016-03-21T18:26:22Z"
            Me._expireDate = "2016-03-21T18:31:22Z"
            sv = "<PASSWORD>"
        End If

    End Sub

    Private m_Id As String
    Public Property Id() As String
        Get
            Return m_Id
        End Get
        Set(ByVal value As String)
            m_Id = value
        End Set
    End Property
    ''' <summary>
    ''' Name and Namespace identify this header to WCF; the element actually emitted is the one
    ''' written by OnWriteStartHeader.
    ''' </summary>
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "Security"
        End Get
    End Property
    Public Overrides ReadOnly Property [Namespace]() As String
        Get
            Return NAMESPACEURI_WSSECURITY_WSU
        End Get
    End Property
    ''' <summary>
    ''' Writes the element as wsse:Security in the secext namespace and declares wsu here so child
    ''' wsu:Id attributes resolve. s:mustUnderstand is written in the SOAP envelope's namespace,
    ''' under the s prefix the envelope binds.
    ''' </summary>
    Protected Overrides Sub OnWriteStartHeader(ByVal writer As XmlDictionaryWriter, ByVal messageVersion As System.ServiceModel.Channels.MessageVersion)
        writer.WriteStartElement("wsse", "Security", NAMESPACEURI_WSSECURITY_WSSE)
        writer.WriteAttributeString("s", "mustUnderstand", NAMESPACEURI_SOAPENV, "1")
        writer.WriteXmlnsAttribute("wsu", NAMESPACEURI_WSSECURITY_WSU)
    End Sub
    ''' <summary>
    ''' Sets the given prefix on the element and then, recursively and depth-first, on every
    ''' descendant element, skipping non-element nodes. Changing Prefix does not change any
    ''' element's namespace URI.
    ''' </summary>
    Private Shared Sub AssignNameSpacePrefixToElementTree(ByVal element As XmlElement, ByVal prefix As String)
        element.Prefix = prefix
        For Each e As XmlNode In element.ChildNodes
            If TypeOf e Is XmlElement Then
                AssignNameSpacePrefixToElementTree(TryCast(e, XmlElement), prefix)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Signs the element whose wsu:Id equals tsID inside xmlDoc and appends the resulting
    ''' ds:Signature under the document's wsse:Security element. It returns the signature, or
    ''' Nothing when the certificate lacks a private key or any step from computing to appending
    ''' throws. In those cases a message box is shown and the document is left without a Signature.
    ''' </summary>
    Public Shared Function SignXmlDoc(ByVal xmlDoc As XmlDocument, cert As X509Certificate2, pinCNS As String) As XmlElement
        If Not cert.HasPrivateKey Then
            MsgBox("Chiave privata non trovata su certificato/CNS")
            Return Nothing
        End If

        ' L'algoritmo di firma funziona solo con certificati RSA,
        ' se presentata una CNS va "promosso" nella gestione chiavi
        ' come certificato standard allo scopo di creare la firma
        ' occorre inserire il PIN che verra' memorizzato per alcuni
        ' minuti allo scopo di permettere ulteriori firme senza reimmissione
        ' Se il PIN non viene passato non sara' possibile effettuare
        ' questo trasferimento ed il risultato sara' che il metodo 
        ' permettera' la firma solo da un solo certificato per applicazione
        ' salvo reimmissione del PIN obbligatoria
        If pinCNS <> "" Then
            Dim securePIN As New System.Security.SecureString
            For Each c As Char In pinCNS
                securePIN.AppendChar(c)
            Next
            ' Carica il certificato con chiave privata
            Dim rsa_ As System.Security.Cryptography.RSACryptoServiceProvider
            rsa_ = cert.PrivateKey

            ' creazione oggetto che accede alla chiave privata
            Dim containerName As String = rsa_.CspKeyContainerInfo.KeyContainerName
            Dim providerName As String = rsa_.CspKeyContainerInfo.ProviderName
            Dim providerType As Integer = rsa_.CspKeyContainerInfo.ProviderType            ' Set the parameters for the CryptoServiceProvider
            Dim cp As New System.Security.Cryptography.CspParameters(providerType, providerName, containerName, _
                        New System.Security.AccessControl.CryptoKeySecurity(), securePIN)
            ' Create a new CryptoServiceProvider 
            ' Nota: usandolo impacchettato in un USING 
            ' si ottine un oggetto disposed al termine del blocco USING
            ' ragione per cui ho preferito lasciarlo come istanza, diventa 
            ' una sorta di variabile di sessione visto che sconta la reimmissione
            ' del PIN per qualche minuto a venire

            Dim signingKey As New System.Security.Cryptography.RSACryptoServiceProvider(cp)
        End If
        ' This cast key is the one set as SigningKey below. It throws InvalidCastException when
        ' the certificate's key is not an RSACryptoServiceProvider, and that happens before the
        ' Try block.
        Dim privateKey As RSACryptoServiceProvider = DirectCast(cert.PrivateKey, RSACryptoServiceProvider)
        Dim csp As System.Guid = System.Guid.NewGuid()
        Identifier = csp.ToString
        Dim resignTimeStamp As Boolean = False
        Dim bstId As IntPtr = IntPtr.Zero
        ' Get RSA private key
        Dim rsaKey As RSA = Nothing
        Dim simpleDoc As XmlDocument = Nothing
        Dim reference2 As Reference = Nothing
        Dim exC14xT As XmlDsigExcC14NTransform
        Dim xlc14nT As XmlDsigExcC14NTransform = Nothing
        Dim envelopedT As XmlDsigEnvelopedSignatureTransform = Nothing
        Dim KeyInfos As KeyInfo = Nothing
        Dim xmlElem As XmlElement = Nothing
        Dim secpassword As System.Security.SecureString = Nothing
        rsaKey = DirectCast(cert.PrivateKey, RSA)
        xmlDoc.PreserveWhitespace = False ' Attenzione alla formattazone stampante (\n \t ...)
        Dim signedXmlDoc As SignedXmlWithId = New SignedXmlWithId(xmlDoc)
        signedXmlDoc.SignedInfo.CanonicalizationMethod = "http://www.w3.org/2001/10/xml-exc-c14n#"
        'to set the InclusiveNamespaces.PrefixList for the first Transform 
        exC14xT = DirectCast(signedXmlDoc.SignedInfo.CanonicalizationMethodObject, XmlDsigExcC14NTransform)
        ' PrefixList "s" makes exclusive canonicalization of SignedInfo treat the s prefix
        ' inclusively, emitting its declaration when it is in scope.
        exC14xT.InclusiveNamespacesPrefixList = iNs1
        signedXmlDoc.SigningKey = privateKey
        reference2 = New Reference()
        ' The URI points at the Timestamp's wsu:Id. SignedXmlWithId resolves it because the base
        ' lookup finds only unqualified Id attributes.
        reference2.Uri = "#" + tsID
        Dim env2 As XmlDsigExcC14NTransform = New XmlDsigExcC14NTransform
        ' PrefixList "wsse s" keeps the wsse and s declarations in the Timestamp digest even
        ' though the Timestamp itself uses only wsu. The envelope that finally carries it must
        ' therefore bind those prefixes to the same URIs as the scratch envelope.
        env2.InclusiveNamespacesPrefixList = iNs2
        reference2.AddTransform(env2)
        reference2.DigestMethod = "http://www.w3.org/2000/09/xmldsig#sha1"

        signedXmlDoc.AddReference(reference2)


        ' include la chiave per    richiedere validazione in BinarySecurityToken
        KeyInfos = New KeyInfo()
        Dim KeyInfoNodes As KeyInfoNode
        KeyInfoNodes = New KeyInfoNode()
        ' KeyInfo carries only a wsse:SecurityTokenReference whose Reference URI "#cert" points to
        ' the BinarySecurityToken that OnWriteHeaderContents writes with wsu:Id "cert". The
        ' certificate itself is not embedded in the signature.
        Dim secu As XmlElement = xmlDoc.CreateElement("wsse", "SecurityTokenReference", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd")
        Dim callnFather As XmlElement
        callnFather = xmlDoc.CreateElement("wsse:Reference", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd")
        Dim tokAttr As XmlAttribute = xmlDoc.CreateAttribute("URI")
        tokAttr.Value = "#cert"
        callnFather.Attributes.Append(tokAttr)
        secu.AppendChild(callnFather)
        KeyInfoNodes.Value = secu
        KeyInfos.AddClause(KeyInfoNodes)
        signedXmlDoc.KeyInfo = KeyInfos  ' nel caso WSSE ammette: <wsse:SecurityTokenReference>
        ' <wsse:Reference URI="#cert'/></wsse:SecurityTokenReference>

        ' Compute the signature.
        Dim signatureNameSpaceUri As String = ""
        Try
            ' Resolves the reference through GetIdElement, canonicalizes and SHA-1-digests the
            ' Timestamp, then signs the canonical SignedInfo with SigningKey.
            signedXmlDoc.ComputeSignature()
            ' ha calcolato la firma, compresa imagazzinare con tutti gli hash ecc

            Dim xmlSignature As XmlElement = signedXmlDoc.GetXml()

            ' The lookup matches the qualified name, so the document must use exactly the wsse
            ' prefix. Without such an element the indexer returns Nothing and AppendChild fails
            ' into the Catch below.
            Dim header As XmlElement = DirectCast(xmlDoc.GetElementsByTagName("wsse:Security")(0), XmlElement)
            ' GetXml builds the signature in a separate XmlDocument, so it must be imported before
            ' appending; appending it directly would throw because it belongs to another document.
            header.AppendChild(xmlDoc.ImportNode(xmlSignature, True))
            ' The returned element is the un-imported original; OnWriteHeaderContents ignores it
            ' and reads the appended copy from the document.
            Return xmlSignature
        Catch
            ' espone errore superficiale data l'itnegrazione
            ' standardizzata con dei gateway SOAP che potrebbe
            ' cmmettere false segnalazioni, nell'implementazione
            ' dell'endpoint questo metodo va oltrepassato se possibile

            MsgBox("Errore di lettura certificato/CNS")
            ' Nothing signals failure; OnWriteHeaderContents then finds no Signature and writes
            ' only the token and the Timestamp.
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Gives node and its descendants the given prefix, depth-first, with two exceptions. A child
    ''' whose Name is exactly KeyInfo gets the prefix without being descended into, and it stops the
    ''' scan of its remaining siblings. A child named InclusiveNamespaces gets the prefix ec
    ''' instead. Name includes any existing prefix, so only unprefixed elements match these tests.
    ''' </summary>
    Public Shared Sub SetPrefix(ByVal prefix As String, ByVal node As XmlNode)
        For Each child As XmlNode In node.ChildNodes
            If child.Name = "KeyInfo" Then
                child.Prefix = prefix
                Exit For
            ElseIf child.Name = "InclusiveNamespaces" Then

                child.Prefix = "ec"
            Else

                SetPrefix(prefix, child)
            End If

        Next

        node.Prefix = prefix
    End Sub

    ''' <summary>
    ''' Writes the header body in this order: BinarySecurityToken, then Timestamp, then Signature,
    ''' so the token the KeyInfo refers to precedes the signature. With a certificate, the Timestamp
    ''' and Signature are copied from a signed scratch envelope; without one, the same layout is
    ''' written by hand.
    ''' </summary>
    Protected Overrides Sub OnWriteHeaderContents(writer As XmlDictionaryWriter, messageVersion As MessageVersion)
        Dim doc2 As XmlDocument
        doc2 = New XmlDocument()
        Dim Messa As String
        ' The scratch envelope declares s, wsse and wsu on its root with the URIs the real message
        ' uses. This lets the prefixes resolve on load and keeps them in scope for the PrefixList
        ' while the Timestamp is digested.
        Messa = "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:wsse=""http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd"" xmlns:wsu=""http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd"">"
        Messa = Messa & "<s:Header><wsse:Security s:mustUnderstand=""1"">"
        ' tsID becomes the Timestamp's wsu:Id, the target of the signature reference.
        Messa = Messa & String.Format("<wsu:Timestamp wsu:Id=""" & tsID & """><wsu:Created>{0}</wsu:Created><wsu:Expires>{1}</wsu:Expires></wsu:Timestamp>", _createDate, _expireDate)

        Messa = Messa & "</wsse:Security></s:Header></s:Envelope>"
        ' The markup has no whitespace between tags, so the Timestamp digested here matches what
        ' WriteTo emits later.
        doc2.LoadXml(Messa)
        doc2.PreserveWhitespace = False
        Dim certs_ As New System.Security.Cryptography.X509Certificates.X509Certificate2
        ' Returns Nothing when no certificate subject contains CN= plus the configured name, which
        ' leads to the Else branch. That lookup may also open the certificate list form.
        certs_ = FindCertificateBySubject(_CertCn)

        Dim encoded As String = ""
        If certs_ IsNot Nothing Then
            ' Base64 text of the certificate's DER encoding, used as the BinarySecurityToken
            ' value.
            encoded = GetEncoded(certs_)


            ' secondo protocollo SOAP si inseriscono prima gli elementi Header
            '  completata e firmata in base ai dati presisti
            SignXmlDoc(doc2, certs_, _pinCNS)
            ' Binary Security Token
            writer.WriteStartElement("wsse", "BinarySecurityToken", Nothing) 'secext
            ' The token element takes its wsse namespace from the binding OnWriteStartHeader put
            ' in scope, since its namespace argument is Nothing.
            writer.WriteAttributeString("EncodingType", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-soap-message-security-1.0#Base64Binary")
            writer.WriteAttributeString("ValueType", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-x509-token-profile-1.0#X509v3")
            ' wsu:Id "cert" is the anchor for the KeyInfo Reference URI "#cert" built in
            ' SignXmlDoc.
            writer.WriteAttributeString("wsu", "Id", NAMESPACEURI_WSSECURITY_WSU, "cert")
            writer.WriteValue(encoded)
            writer.WriteEndElement()



            Dim element As XmlElement
            Dim tagName As String
            tagName = "wsu:Timestamp"

            ' The Timestamp is written as an exact copy of the signed element; any change to it
            ' between signing and writing would break the digest.
            element = DirectCast(doc2.GetElementsByTagName(tagName)(0), XmlElement)
            If element Is Nothing Then
                Throw New XmlException("Elemento" & tagName & " non trovato")
            End If
            element.WriteTo(writer)


            ' Firma calcolata su Timestamp
            tagName = "Signature"
            ' The signature from GetXml uses the xmldsig namespace as its default namespace,
            ' without a prefix, so its name is plain Signature.
            element = DirectCast(doc2.GetElementsByTagName(tagName)(0), XmlElement)
            If element Is Nothing Then
                ' Signing failed, so the header keeps the token and an unsigned Timestamp.
                Exit Sub
            End If
            element.WriteTo(writer)


        Else
            ' No certificate was found. The token, Timestamp and Signature are written element by
            ' element, with the digest and signature text taken from the digestValue and signValue
            ' members of this instance.
            writer.WriteStartElement("wsse", "BinarySecurityToken", NAMESPACEURI_WSSECURITY_WSSE)
            writer.WriteAttributeString("EncodingType", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-soap-message-security-1.0#Base64Binary")
            writer.WriteAttributeString("ValueType", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-x509-token-profile-1.0#X509v3")
            writer.WriteAttributeString("wsu:Id", "cert")
            writer.WriteValue(encoded)
            writer.WriteEndElement()
            Dim timestampMode As Integer = 0 ' scelta tra tazione contenuta (==0 oppure ==1, va lasciato in versione costante)
            If (timestampMode = 0) Then
                writer.WriteStartElement("wsu", "Timestamp", NAMESPACEURI_WSSECURITY_WSU)
                writer.WriteAttributeString("wsu:Id", tsID)
                writer.WriteStartElement("wsu:Created")
                writer.WriteValue(_createDate)
                writer.WriteEndElement()
                writer.WriteStartElement("wsu:Expired")
                writer.WriteValue(_expireDate)
                writer.WriteEndElement()
                writer.WriteEndElement()
            End If
            If (timestampMode = 1) Then
                Dim tmstmp As XmlElement
                Dim tmstmpText As String
                Dim tagName As String
                tagName = "wsu:Timestamp"
                tmstmp = DirectCast(doc2.GetElementsByTagName(tagName)(0), XmlElement)
                If tmstmp Is Nothing Then
                    Throw New XmlException("Elemento Timestamp non trovato")
                End If
                tmstmpText = tmstmp.OuterXml
                writer.WriteString(tmstmpText)
            End If

            ' Hand-built signature with the same reference and KeyInfo layout as SignXmlDoc:
            ' exclusive c14n with iNs1, one reference to "#" & tsID transformed with iNs2, and a
            ' SHA-1 digest. Child elements pass Nothing as their namespace and take ds from the
            ' binding on this Signature element.
            writer.WriteStartElement("ds", "Signature", "http://www.w3.org/2000/09/xmldsig#")
            writer.WriteStartElement("ds", "SignedInfo", Nothing)
            writer.WriteStartElement("ds", "CanonicalizationMethod", Nothing)
            writer.WriteAttributeString("Algorithm", "http://www.w3.org/2001/10/xml-exc-c14n#")
            writer.WriteStartElement("exc14n", "InclusiveNamespaces", "http://www.w3.org/2001/10/xml-exc-c14n#")
            writer.WriteAttributeString("PrefixList", iNs1)
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("ds", "SignatureMethod", Nothing)
            writer.WriteAttributeString("Algorithm", "http://www.w3.org/2000/09/xmldsig#rsa-sha1")
            writer.WriteEndElement()
            writer.WriteStartElement("ds", "Reference", Nothing)
            writer.WriteAttributeString("URI", "#" + tsID)
            writer.WriteStartElement("ds", "Transforms", Nothing)
            writer.WriteStartElement("ds", "Transform", Nothing)
            writer.WriteAttributeString("Algorithm", "http://www.w3.org/2001/10/xml-exc-c14n#")
            writer.WriteStartElement("exc14n", "InclusiveNamespaces", "http://www.w3.org/2001/10/xml-exc-c14n#")
            writer.WriteAttributeString("PrefixList", iNs2)
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("ds", "DigestMethod", Nothing)
            writer.WriteAttributeString("Algorithm", "http://www.w3.org/2000/09/xmldsig#sha1")
            writer.WriteEndElement()
            writer.WriteStartElement("ds", "DigestValue", Nothing)
            writer.WriteValue(digestValue)

            writer.WriteEndElement()

            writer.WriteEndElement()

            writer.WriteEndElement()
            writer.WriteStartElement("ds", "SignatureValue", Nothing)

            writer.WriteValue(signValue)
            writer.WriteEndElement()


            writer.WriteStartElement("ds", "KeyInfo", Nothing)

            writer.WriteStartElement("wsse", "SecurityTokenReference", Nothing)

            writer.WriteStartElement("wsse", "Reference", Nothing)
            ' Unlike the KeyInfo built by SignXmlDoc, this Reference also states the X.509 token
            ' ValueType.
            writer.WriteAttributeString("ValueType", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-x509-token-profile-1.0#X509v3")
            writer.WriteAttributeString("URI", "#cert")
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
        End If
    End Sub

    ''' <summary>
    ''' Takes the signature and string data and verifies that the signature
    ''' matches the string data
    ''' </summary>
    ''' <param name="signValue">signature</param>
    ''' <param name="stringData">signed data</param>
    ''' <param name="cert">public cert</param>
    ''' <returns>if signature is valid</returns>
    Private Shared Function IsValidSign(ByVal signValue As String, ByVal stringData As String, ByVal cert As X509Certificate2) As Boolean
        Dim result As Boolean = False
        ' Throws FormatException when signValue is not valid Base64.
        Dim signatureBytes As Byte() = Convert.FromBase64String(signValue)
        Dim stringDataBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(stringData)
        ' Chooses the verifier by key type. A DSA key uses VerifySignature; any other key is cast
        ' to RSA and checked with VerifyHash under the SHA-1 OID. Both calls receive the UTF-8
        ' bytes of stringData in the hash position, treating them as the already computed hash.
        Dim key As DSACryptoServiceProvider = TryCast(cert.PublicKey.Key, DSACryptoServiceProvider)
        If key IsNot Nothing Then
            result = key.VerifySignature(stringDataBytes, signatureBytes)
        Else
            Dim rsa2048 As RSACryptoServiceProvider = TryCast(cert.PublicKey.Key, RSACryptoServiceProvider)
            Dim sha1Oid As String = CryptoConfig.MapNameToOID("SHA1")
            Dim test As Boolean = rsa2048.VerifyHash(stringDataBytes, sha1Oid, signatureBytes)
            result = test
        End If
        Return result
    End Function

    Private Shared Function GetEncoded(ByVal cert As X509Certificate2) As String
        ' X509ContentType.Cert exports only the public certificate in DER form, not the private
        ' key.
        Dim rawData As Byte() = cert.Export(X509ContentType.Cert)
        Dim encoded As String = Convert.ToBase64String(rawData)
        Return encoded
    End Function
    ''' <summary>
    ''' Find a certificate based on it's subject
    ''' </summary>
    ''' <param name="subject">Subject of the certificate being searched.</param>
    ''' <returns>X509Certificate2</returns>
    Public Shared Function FindCertificateBySubject(ByVal subject As String) As X509Certificate2
        ' Stores are searched in the order listed, and the first certificate whose Subject
        ' contains CN= followed by subject, as a case-sensitive substring, wins. For example, the
        ' subject ABC also matches CN=ABCD.
        Dim certsToFind As List(Of X509CertificateCollection) = New List(Of X509CertificateCollection)()
        certsToFind.Add(CertificateCollection(StoreName.TrustedPeople, StoreLocation.LocalMachine))
        certsToFind.Add(CertificateCollection(StoreName.My, StoreLocation.LocalMachine))
        certsToFind.Add(CertificateCollection(StoreName.TrustedPeople, StoreLocation.CurrentUser))
        certsToFind.Add(CertificateCollection(StoreName.My, StoreLocation.CurrentUser))
        certsToFind.Add(CertificateCollection(StoreName.Root, StoreLocation.LocalMachine))
        certsToFind.Add(CertificateCollection(StoreName.Root, StoreLocation.CurrentUser))
        For Each certs As X509CertificateCollection In certsToFind
            For Each cert As X509Certificate2 In certs
                If InStr(cert.Subject, "CN=" & subject, CompareMethod.Binary) > 0 Then
                    Return cert
                End If
            Next
        Next
        ' When nothing matches and the list is not yet filled, every certificate with a CN from
        ' all six stores is listed and the form is shown. The Tag value Pieno, set at the first
        ' entry, stops later failed lookups from rebuilding and reshowing the list while the
        ' Shared form lives.
        If FrmCert.LstCert.Tag <> "Pieno" Then
            MsgBox("Certificato CNS non installato/riconosciuto ...")
            FrmCert.LstCert.Items.Clear()
            For Each certs As X509CertificateCollection In certsToFind
                For Each cert As X509Certificate2 In certs
                    CertificatoCN = ""
                    If InStr(cert.Subject, "CN=", CompareMethod.Binary) > 0 Then
                        ' Takes everything from after the first CN= to the end of the Subject. For
                        ' CN=AB, O=X (length 10, CN= at position 1), Mid starts at 4 for up to 9
                        ' characters and yields AB, O=X.
                        CertificatoCN = Mid(cert.Subject, InStr(cert.Subject, "CN=", CompareMethod.Binary) + 3, Len(cert.Subject) - InStr(cert.Subject, "CN=", CompareMethod.Binary))
                        If Len(Trim(CertificatoCN)) > 0 Then
                            FrmCert.LstCert.Items.Add(CertificatoCN)
                            FrmCert.LstCert.Tag = "Pieno"
                        End If
                    End If
                Next
            Next
            FrmCert.Show()
        End If
        ' Returns Nothing whenever no match was found, even after showing the form.
        Return Nothing
    End Function
    Public Shared Function CertificateCollection(ByVal storeName As StoreName, ByVal storeLocation As StoreLocation) As X509CertificateCollection
        ' Opening with OpenFlags.ReadOnly lets the lookup enumerate the store without write
        ' access.
        Dim store As New X509Store(storeName, storeLocation)
        ' Open the X.509 certificate store (either user or root) 
        store.Open(OpenFlags.ReadOnly)
        Dim certs As X509CertificateCollection = store.Certificates
        Return certs
    End Function

End Class
''' <summary>
''' Extends SignedXml so that a reference such as #timestamp can resolve to an element carrying a
''' wsu:Id attribute.
''' </summary>
Public Class SignedXmlWithId
    Inherits SignedXml
    Public Sub New(xml As XmlDocument)
        MyBase.New(xml)
    End Sub
    Public Sub New(xmlElement As XmlElement)
        MyBase.New(xmlElement)
    End Sub

    ''' <summary>
    ''' Tries the standard lookup first. If it finds nothing, an XPath query with wsu mapped to the
    ''' utility namespace returns the first element whose wsu:Id equals id, or Nothing.
    ''' </summary>
    Public Overrides Function GetIdElement(doc As XmlDocument, id As String) As XmlElement
        Dim idElem As XmlElement = MyBase.GetIdElement(doc, id)
        If idElem Is Nothing Then
            Dim nsManager As New XmlNamespaceManager(doc.NameTable)
            nsManager.AddNamespace("wsu", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd")
            idElem = TryCast(doc.SelectSingleNode(Convert.ToString("//*[@wsu:Id=""") & id & """]", nsManager), XmlElement)
        End If
        Return idElem
    End Function
End Class
