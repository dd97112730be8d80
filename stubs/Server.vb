Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Threading

''' <summary>
''' The stand-in server of ZennoVo's tests: one process on 127.0.0.1 serving every stand-in of
''' stubs/ over HTTPS, over HTTPS with a client certificate, and over plain HTTP. Started as
''' <c>mono ZennoVo.Stubs.exe CERTDIR HTTPS_PORT CLIENTCERT_PORT HTTP_PORT USER PASSWORD</c>;
''' prints "ready" once it listens. A small HTTP/1.1 reader, one thread per connection.
''' </summary>
Public Class Server
    Public Shared User As String
    Public Shared Password As String
    Public Shared Data As XDocument
    Private Shared ReadOnly Handlers As New List(Of KeyValuePair(Of String, Func(Of Request, Response)))

    Public Shared Sub Main(args As String())
        Dim cert As New X509Certificate2(Path.Combine(args(0), "server.p12"), "secret")
        User = args(4)
        Password = args(5)
        Data = XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.xml"))
        SistemaTS.Register()
        Sistema730.Register()
        InrLab.Register()
        LogServer.Register()
        Sole.Register()
        Lombardia.Register()
        SarPuglia.Register()
        Listen(CInt(args(1)), cert, False)
        Listen(CInt(args(2)), cert, True)
        Listen(CInt(args(3)), Nothing, False)
        Console.WriteLine("ready")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Requests whose path starts with prefix go to handler.</summary>
    Public Shared Sub Route(prefix As String, handler As Func(Of Request, Response))
        Handlers.Add(New KeyValuePair(Of String, Func(Of Request, Response))(prefix, handler))
    End Sub

    Private Shared Sub Listen(port As Integer, cert As X509Certificate2, clientCert As Boolean)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim t As New Thread(Sub()
                                While True
                                    Dim client = listener.AcceptTcpClient()
                                    Dim worker As New Thread(Sub() Serve(client, cert, clientCert))
                                    worker.IsBackground = True
                                    worker.Start()
                                End While
                            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Shared Sub Serve(client As TcpClient, cert As X509Certificate2, clientCert As Boolean)
        Try
            Using client
                Dim stream As Stream = client.GetStream()
                Dim peer As X509Certificate2 = Nothing
                If cert IsNot Nothing Then
                    Dim ssl As New SslStream(stream, False, Function(s, c, ch, e) True)
                    ssl.AuthenticateAsServer(cert, clientCert, SslProtocols.Tls12, False)
                    If ssl.RemoteCertificate IsNot Nothing Then peer = New X509Certificate2(ssl.RemoteCertificate)
                    stream = ssl
                End If
                Dim input As New BufferedStream(stream)
                While True
                    Dim req = Request.Read(input, stream)
                    If req Is Nothing Then Exit While
                    req.ClientCertificate = peer
                    Dim resp As Response
                    Try
                        resp = Dispatch(req)
                    Catch ex As Exception
                        resp = Response.Text(500, "text/plain", ex.ToString())
                        Console.Error.WriteLine(ex.ToString())
                    End Try
                    resp.Write(stream)
                    Console.Error.WriteLine(req.Method & " " & req.Path & " " & resp.Status)
                    ' One request a connection: a client that leaves a reply unread cannot then
                    ' mistake its rest for the next one.
                    Exit While
                End While
            End Using
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub

    Private Shared Function Dispatch(req As Request) As Response
        For Each h In Handlers
            If req.Path.StartsWith(h.Key, StringComparison.OrdinalIgnoreCase) Then Return h.Value(req)
        Next
        Return Response.Text(404, "text/plain", "Nessun servizio su " & req.Path)
    End Function
End Class

Public Class Request
    Public Method As String
    Public Path As String
    Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Body As Byte()
    Public ClientCertificate As X509Certificate2

    Public Function Header(name As String) As String
        Dim v As String = Nothing
        Headers.TryGetValue(name, v)
        Return v
    End Function

    Public ReadOnly Property Text As String
        Get
            Return Encoding.UTF8.GetString(Body)
        End Get
    End Property

    ''' <summary>The user and password of an HTTP Basic Authorization header, or Nothing.</summary>
    Public Function BasicCredentials() As String()
        Dim auth = Header("Authorization")
        If auth Is Nothing OrElse Not auth.StartsWith("Basic ") Then Return Nothing
        Dim pair = Encoding.UTF8.GetString(Convert.FromBase64String(auth.Substring(6)))
        Return pair.Split(New Char() {":"c}, 2)
    End Function

    Private Shared Function ReadLine(input As Stream) As String
        Dim sb As New StringBuilder
        Do
            Dim b = input.ReadByte()
            If b < 0 Then Return If(sb.Length = 0, Nothing, sb.ToString())
            If b = 10 Then Return sb.ToString().TrimEnd(ChrW(13))
            sb.Append(ChrW(b))
        Loop
    End Function

    Private Shared Function ReadBytes(input As Stream, count As Integer) As Byte()
        Dim buf(count - 1) As Byte
        Dim done = 0
        While done < count
            Dim n = input.Read(buf, done, count - done)
            If n <= 0 Then Throw New EndOfStreamException()
            done += n
        End While
        Return buf
    End Function

    Public Shared Function Read(input As Stream, output As Stream) As Request
        Dim line = ReadLine(input)
        If String.IsNullOrEmpty(line) Then Return Nothing
        Dim parts = line.Split(" "c)
        Dim req As New Request With {.Method = parts(0), .Path = parts(1)}
        Do
            line = ReadLine(input)
            If String.IsNullOrEmpty(line) Then Exit Do
            Dim i = line.IndexOf(":"c)
            ' A header field that appears more than once keeps only its last value here, whereas
            ' HTTP lets repeated fields be read together as one comma-joined list.
            req.Headers(line.Substring(0, i).Trim()) = line.Substring(i + 1).Trim()
        Loop
        If String.Equals(req.Header("Expect"), "100-continue", StringComparison.OrdinalIgnoreCase) Then
            Dim cont = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            output.Write(cont, 0, cont.Length)
            output.Flush()
        End If
        Dim body As New MemoryStream
        If String.Equals(req.Header("Transfer-Encoding"), "chunked", StringComparison.OrdinalIgnoreCase) Then
            Do
                Dim size = Convert.ToInt32(ReadLine(input).Split(";"c)(0).Trim(), 16)
                If size = 0 Then
                    ReadLine(input)
                    Exit Do
                End If
                body.Write(ReadBytes(input, size), 0, size)
                ReadLine(input)
            Loop
        ElseIf req.Header("Content-Length") IsNot Nothing Then
            Dim b = ReadBytes(input, CInt(req.Header("Content-Length")))
            body.Write(b, 0, b.Length)
        End If
        req.Body = body.ToArray()
        Return req
    End Function
End Class

Public Class Response
    Public Status As Integer
    Public ContentType As String
    Public Body As Byte()

    Public Shared Function Text(status As Integer, contentType As String, body As String) As Response
        Return New Response With {.Status = status, .ContentType = contentType, .Body = Encoding.UTF8.GetBytes(body)}
    End Function

    Public Sub Write(stream As Stream)
        ' Only 200 and 500 get their standard reason phrase; any other status, 404 included, goes
        ' out with the phrase "Error" rather than the standard one, such as "Not Found".
        Dim head = "HTTP/1.1 " & Status & " " & If(Status = 200, "OK", If(Status = 500, "Internal Server Error", "Error")) & vbCrLf &
                   "Content-Type: " & ContentType & vbCrLf & "Content-Length: " & Body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
        Dim h = Encoding.ASCII.GetBytes(head)
        stream.Write(h, 0, h.Length)
        stream.Write(Body, 0, Body.Length)
        stream.Flush()
    End Sub
End Class
