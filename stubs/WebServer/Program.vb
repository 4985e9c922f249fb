' Stands in for the vendor's web servers (update package, backup API, backup files, downloads).
' Startup, the listeners on 127.0.0.1 (HTTP and HTTPS) and the HTTP/1.1 wire: one request per connection.
Module Program

    Public DataDir As String
    Private Cert As X509Certificate2

    Function Main(args As String()) As Integer
        DataDir = Path.GetFullPath(If(args.Length > 0, args(0), EnvOr("WEBSTANDIN_DATA", "/var/lib/webstandin/data")))
        Dim httpPort = CInt(EnvOr("WEBSTANDIN_HTTP_PORT", "80"))
        Dim httpsPort = CInt(EnvOr("WEBSTANDIN_HTTPS_PORT", "443"))
        Dim pfx = EnvOr("WEBSTANDIN_PFX", "/var/lib/webstandin/server.pfx")

        If httpsPort > 0 Then
            If File.Exists(pfx) Then
                Cert = New X509Certificate2(pfx, EnvOr("WEBSTANDIN_PFX_PASSWORD", ""))
                If Not Cert.HasPrivateKey Then Throw New InvalidDataException(pfx & " holds no private key")
            Else
                Console.Error.WriteLine("webstandin: no PFX at " & pfx & " (WEBSTANDIN_PFX): HTTPS is off")
                httpsPort = 0
            End If
        End If

        Dim listeners As New List(Of Thread)
        If httpPort > 0 Then listeners.Add(Listen(httpPort, False))
        If httpsPort > 0 Then listeners.Add(Listen(httpsPort, True))
        Console.WriteLine("webstandin: data " & DataDir & "; http " & httpPort & ", https " & httpsPort & " on 127.0.0.1")
        For Each t In listeners
            t.Join()
        Next
        Return 1
    End Function

    Function EnvOr(name As String, fallback As String) As String
        Dim v = Environment.GetEnvironmentVariable(name)
        Return If(String.IsNullOrEmpty(v), fallback, v)
    End Function

    ' Binds at once (so a busy port fails the start) and accepts on a thread of its own.
    Private Function Listen(port As Integer, tls As Boolean) As Thread
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim t As New Thread(Sub()
                                Do
                                    Dim client = listener.AcceptTcpClient()
                                    Dim worker As New Thread(Sub() Serve(client, tls)) With {.IsBackground = True}
                                    worker.Start()
                                Loop
                            End Sub)
        t.Start()
        Return t
    End Function

    Private Sub Serve(client As TcpClient, tls As Boolean)
        Using client
            client.ReceiveTimeout = 30000
            client.SendTimeout = 30000
            Dim s As Stream = client.GetStream()
            Try
                If tls Then
                    Dim ssl As New SslStream(s, False)
                    ssl.AuthenticateAsServer(Cert, False, SslProtocols.Tls12 Or SslProtocols.Tls11 Or SslProtocols.Tls, False)
                    s = ssl
                End If
                Dim req = HttpRequest.Read(s, tls)
                If req IsNot Nothing Then Routes.Handle(req)
            Catch ex As Exception
                Log((If(tls, "https", "http")) & " connection failed: " & ex.GetType().Name & ": " & ex.Message)
            Finally
                s.Dispose()
            End Try
        End Using
    End Sub

    Public Sub Log(line As String)
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") & " " & line)
    End Sub

End Module

' One parsed request, with the stream to answer on.
Public Class HttpRequest
    Public Stream As Stream
    Public Tls As Boolean
    Public Method, Target, Host, Path, Query As String
    Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Body As Byte() = {}
    Private ReadOnly buf(16383) As Byte
    Private pos, count As Integer
    Private Const MaxBody As Long = 16 * 1024 * 1024

    Public Function Header(name As String) As String
        Dim v As String = Nothing
        Return If(Headers.TryGetValue(name, v), v, Nothing)
    End Function

    ' Reads the request line, the headers and the body (Content-Length or chunked). Nothing when the peer sent nothing.
    Public Shared Function Read(s As Stream, tls As Boolean) As HttpRequest
        Dim r As New HttpRequest With {.Stream = s, .Tls = tls}
        Dim first = r.ReadLine()
        If first Is Nothing Then Return Nothing
        Dim parts = first.Split(" "c)
        If parts.Length <> 3 OrElse Not parts(2).StartsWith("HTTP/1.") Then Throw New InvalidDataException("bad request line: " & first)
        r.Method = parts(0).ToUpperInvariant()
        r.Target = parts(1)
        Do
            Dim line = r.ReadLine()
            If line Is Nothing Then Throw New EndOfStreamException("headers cut short")
            If line = "" Then Exit Do
            Dim colon = line.IndexOf(":"c)
            If colon > 0 Then r.Headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
        Loop

        ' Origin form "/p?q" with Host, or absolute form "http://host/p?q".
        Dim target = r.Target, host = r.Header("Host")
        If target.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse target.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
            Dim u As New Uri(target)
            host = u.Authority
            target = u.PathAndQuery
        End If
        host = If(host, "").ToLowerInvariant()
        If host.StartsWith("[") Then host = host.Substring(0, host.IndexOf("]"c) + 1) Else If host.Contains(":") Then host = host.Substring(0, host.IndexOf(":"c))
        r.Host = host
        Dim q = target.IndexOf("?"c)
        r.Path = Uri.UnescapeDataString(If(q >= 0, target.Substring(0, q), target))
        r.Query = If(q >= 0, target.Substring(q + 1), "")

        Dim te = r.Header("Transfer-Encoding"), cl = r.Header("Content-Length")
        Dim chunked = te IsNot Nothing AndAlso te.ToLowerInvariant().Contains("chunked")
        If (chunked OrElse (cl IsNot Nothing AndAlso cl <> "0")) AndAlso
           String.Equals(r.Header("Expect"), "100-continue", StringComparison.OrdinalIgnoreCase) AndAlso r.pos >= r.count Then
            Dim cont = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            s.Write(cont, 0, cont.Length)
            s.Flush()
        End If
        If chunked Then
            Dim body As New MemoryStream()
            Do
                Dim sizeLine = r.ReadLine()
                If sizeLine Is Nothing Then Throw New EndOfStreamException("chunked body cut short")
                Dim size = Convert.ToInt64(sizeLine.Split(";"c)(0).Trim(), 16)
                If size = 0 Then Exit Do
                If body.Length + size > MaxBody Then Throw New InvalidDataException("body too large")
                Dim chunk = r.ReadBytes(size)
                body.Write(chunk, 0, chunk.Length)
                r.ReadLine()
            Loop
            Do ' trailers
                Dim t = r.ReadLine()
                If String.IsNullOrEmpty(t) Then Exit Do
            Loop
            r.Body = body.ToArray()
        ElseIf cl IsNot Nothing Then
            Dim n = Long.Parse(cl)
            If n > MaxBody Then Throw New InvalidDataException("body too large")
            r.Body = r.ReadBytes(n)
        End If
        Return r
    End Function

    Private Function Fill() As Boolean
        pos = 0
        count = Stream.Read(buf, 0, buf.Length)
        Return count > 0
    End Function

    ' A line in Latin-1 without its CR LF; Nothing at the end of the stream before any byte.
    Private Function ReadLine() As String
        Dim sb As New StringBuilder()
        Do
            If pos >= count AndAlso Not Fill() Then Return If(sb.Length > 0, sb.ToString(), Nothing)
            Dim b = buf(pos)
            pos += 1
            If b = 10 Then Return sb.ToString().TrimEnd(ChrW(13))
            sb.Append(ChrW(b))
            If sb.Length > 65536 Then Throw New InvalidDataException("line too long")
        Loop
    End Function

    Private Function ReadBytes(n As Long) As Byte()
        Dim out(CInt(n) - 1) As Byte
        Dim have = 0
        Do While have < n
            If pos >= count AndAlso Not Fill() Then Throw New EndOfStreamException("body cut short")
            Dim take = Math.Min(count - pos, CInt(n) - have)
            Array.Copy(buf, pos, out, have, take)
            pos += take
            have += take
        Loop
        Return out
    End Function

    ' Status line and headers; Content-Length always, Connection: close always.
    Public Sub WriteHead(status As Integer, contentType As String, length As Long, ParamArray extra As String())
        Dim sb As New StringBuilder()
        sb.Append("HTTP/1.1 ").Append(status).Append(" ").Append(Reason(status)).Append(vbCrLf)
        sb.Append("Date: ").Append(DateTime.UtcNow.ToString("R")).Append(vbCrLf)
        sb.Append("Server: webstandin").Append(vbCrLf)
        If contentType IsNot Nothing Then sb.Append("Content-Type: ").Append(contentType).Append(vbCrLf)
        sb.Append("Content-Length: ").Append(length).Append(vbCrLf)
        For Each h In extra
            sb.Append(h).Append(vbCrLf)
        Next
        sb.Append("Connection: close").Append(vbCrLf).Append(vbCrLf)
        Dim bytes = Encoding.UTF8.GetBytes(sb.ToString())
        Stream.Write(bytes, 0, bytes.Length)
        Program.Log(If(Tls, "https://", "http://") & Host & " " & Method & " " & Target & " -> " & status & " (" & length & " bytes)")
    End Sub

    ' A whole answer from a string (UTF-8); HEAD gets the headers only.
    Public Sub Reply(status As Integer, contentType As String, text As String, ParamArray extra As String())
        Dim body = Encoding.UTF8.GetBytes(text)
        WriteHead(status, contentType, body.Length, extra)
        If Method <> "HEAD" Then Stream.Write(body, 0, body.Length)
        Stream.Flush()
    End Sub

    Private Shared Function Reason(status As Integer) As String
        Select Case status
            Case 200 : Return "OK"
            Case 206 : Return "Partial Content"
            Case 400 : Return "Bad Request"
            Case 404 : Return "Not Found"
            Case 405 : Return "Method Not Allowed"
            Case 416 : Return "Range Not Satisfiable"
            Case Else : Return "Internal Server Error"
        End Select
    End Function

End Class
