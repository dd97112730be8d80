Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' SOAP 1.1 envelopes for the stand-ins: the body element of a request and its MTOM parts, a
''' reply, a fault, and the XmlSerializer form of the proxy types of src/ (the wire format the
''' control expects).
''' </summary>
Public Module Soap
    Public ReadOnly Env As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Public Function BodyOf(req As Request) As XElement
        Dim doc = XDocument.Parse(SoapPart(req))
        Return doc.Root.Element(Env + "Body").Elements().First()
    End Function

    ''' <summary>The envelope of a request, also when it travels as MTOM (multipart/related).</summary>
    Public Function SoapPart(req As Request) As String
        Dim text = req.Text
        Dim start = text.LastIndexOf("<", text.IndexOf("Envelope"))
        Dim closing = text.LastIndexOf("Envelope>") + "Envelope>".Length
        Return text.Substring(start, closing - start)
    End Function

    ''' <summary>The bytes of the MIME part of an MTOM request that an xop:Include names ("cid:" and its Content-ID).</summary>
    Public Function Attachment(req As Request, href As String) As Byte()
        Dim latin1 = Encoding.GetEncoding(28591)
        Dim text = latin1.GetString(req.Body)
        Dim boundary = RegularExpressions.Regex.Match(text, "boundary=""?([^"";\r\n]+)").Groups(1).Value
        Dim id = text.IndexOf("Content-ID: <" & Uri.UnescapeDataString(href.Substring(4)) & ">", StringComparison.OrdinalIgnoreCase)
        If id < 0 Then Return New Byte() {}
        Dim start = text.IndexOf(vbCrLf & vbCrLf, id) + 4
        Return latin1.GetBytes(text.Substring(start, text.IndexOf(vbCrLf & "--" & boundary, start) - start))
    End Function

    Public Function Reply(content As XElement) As Response
        Return Response.Text(200, "text/xml; charset=utf-8", New XElement(Env + "Envelope", New XAttribute(XNamespace.Xmlns + "s", Env), New XElement(Env + "Body", content)).ToString(SaveOptions.DisableFormatting))
    End Function

    ''' <summary>
    ''' A reply whose root element takes the namespace of the request's root: Mono's clients
    ''' write an XmlSerializer message part without its namespace and read the reply the same way.
    ''' </summary>
    Public Function ReplyTo(request As XElement, content As XElement) As Response
        If request.Name.NamespaceName = "" Then
            content.Attribute("xmlns")?.Remove()
            content.Name = content.Name.LocalName
        End If
        Return Reply(content)
    End Function

    ''' <summary>The reply of an MTOM call: Mono's client wants it as multipart/related.</summary>
    Public Function MtomReply(request As XElement, content As XElement) As Response
        Dim r = ReplyTo(request, content)
        Dim part = "--mimepart" & vbCrLf & "Content-ID: <root>" & vbCrLf &
                   "Content-Type: application/xop+xml; charset=utf-8; type=""text/xml""" & vbCrLf & vbCrLf &
                   Encoding.UTF8.GetString(r.Body) & vbCrLf & "--mimepart--" & vbCrLf
        Return Response.Text(200, "multipart/related; type=""application/xop+xml""; start=""<root>""; start-info=""text/xml""; boundary=""mimepart""", part)
    End Function

    Public Function Fault(code As String, text As String) As Response
        Dim f = New XElement(Env + "Fault", New XElement("faultcode", "s:" & code), New XElement("faultstring", text))
        Dim r = Reply(f)
        r.Status = 500
        Return r
    End Function

    ''' <summary>HTTP Basic credentials equal to the ones the server was started with.</summary>
    Public Function Authorized(req As Request) As Boolean
        Dim c = req.BasicCredentials()
        Return c IsNot Nothing AndAlso c.Length = 2 AndAlso c(0) = Server.User AndAlso c(1) = Server.Password
    End Function

    Public Function Unauthorized() As Response
        Return Response.Text(401, "text/plain", "Credenziali non valide")
    End Function

    Public Function ToXml(Of T)(obj As T, name As String, ns As String) As XElement
        Dim ser As New XmlSerializer(GetType(T), New XmlRootAttribute(name) With {.Namespace = ns})
        Using sw As New StringWriter
            ser.Serialize(sw, obj)
            Return XElement.Parse(sw.ToString())
        End Using
    End Function

    Public Function FromXml(Of T)(el As XElement) As T
        Dim ser As New XmlSerializer(GetType(T), New XmlRootAttribute(el.Name.LocalName) With {.Namespace = el.Name.NamespaceName})
        Using r = el.CreateReader()
            Return CType(ser.Deserialize(r), T)
        End Using
    End Function
End Module
