' Stand-in for SQL Server Express: one TDS 7.4 client connection. PRELOGIN (no encryption), LOGIN7 with a
' SQL login or Windows authentication (SSPI), then SQL batches, RPCs (sp_executesql) and attentions.
Public Class TdsConnection

    Shared lastSpid As Integer = 50
    ReadOnly client As TcpClient
    ReadOnly stream As NetworkStream
    ReadOnly reply As New Reply
    ReadOnly session As New Session
    Dim packetSize As Integer = 4096

    Public Sub New(client As TcpClient)
        Me.client = client
        stream = client.GetStream()
        session.Spid = Interlocked.Increment(lastSpid)
        session.Reply = reply
    End Sub

    Public Sub Run()
        Dim type = 0, status = 0
        Try
            Dim data = ReadMessage(type, status)
            If data IsNot Nothing AndAlso type = &H12 Then Prelogin() : data = ReadMessage(type, status)
            If data Is Nothing OrElse type <> &H10 OrElse Not Login(data) Then Return
            SyncLock Catalog.Gate
                Global.Session.All.Add(session)
            End SyncLock
            Do
                data = ReadMessage(type, status)
                If data Is Nothing Then Exit Do
                If (status And &H18) <> 0 Then session.Reset()
                Select Case type
                    Case 1 : Batch(data)
                    Case 3 : Rpc(data)
                    Case 6 : reply.Done(&HFD, &H20, 0)
                    Case Else : reply.Done(&HFD, 0, 0)
                End Select
                reply.Send(stream, packetSize, session.Spid)
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        Catch ex As Exception
            Log("[" & session.Spid & "] " & ex.ToString())
        Finally
            SyncLock Catalog.Gate
                Global.Session.All.Remove(session)
            End SyncLock
            client.Close()
        End Try
    End Sub

    ' One client message: its packets up to the one marked end-of-message. Nothing when the client left.
    Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim message As New MemoryStream, header(7) As Byte, first = True
        Do
            If Not ReadFully(header) Then Return Nothing
            If first Then type = header(0) : status = header(1) : first = False
            Dim body(header(2) * 256 + header(3) - 9) As Byte
            If Not ReadFully(body) Then Return Nothing
            message.Write(body, 0, body.Length)
            If (header(1) And 1) <> 0 Then Return message.ToArray()
        Loop
    End Function

    Function ReadFully(buffer As Byte()) As Boolean
        Dim done = 0
        While done < buffer.Length
            Dim n = stream.Read(buffer, done, buffer.Length - done)
            If n <= 0 Then Return False
            done += n
        End While
        Return True
    End Function

    ' PRELOGIN answer: VERSION, ENCRYPTION (2, not supported), INSTOPT, THREADID, MARS (0), terminator.
    Sub Prelogin()
        Dim options = {New Byte() {15, 0, &H7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, BitConverter.GetBytes(session.Spid), New Byte() {0}}
        Dim offset = options.Length * 5 + 1
        For i = 0 To options.Length - 1
            reply.B(i) : reply.B(offset >> 8) : reply.B(offset) : reply.B(0) : reply.B(options(i).Length)
            offset += options(i).Length
        Next
        reply.B(&HFF)
        For Each o In options
            reply.Bytes(o)
        Next
        reply.Send(stream, packetSize, session.Spid)
    End Sub

    ' LOGIN7: the fixed part, then offset/length pairs (in characters) for host, user, password, app,
    ' server, ..., database, and the SSPI blob (in bytes).
    Function Login(d As Byte()) As Boolean
        Dim u16 = Function(o As Integer) d(o) Or (CInt(d(o + 1)) << 8)
        Dim text = Function(o As Integer) Encoding.Unicode.GetString(d, u16(o), u16(o + 2) * 2)
        packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(d, 8)))
        Dim host = text(36), user = text(40), app = text(48), database = text(68)
        Dim password = Encoding.Unicode.GetString(d.Skip(u16(44)).Take(u16(46) * 2).Select(
            Function(b) CByte((((b Xor &HA5) << 4) And &HF0) Or ((b Xor &HA5) >> 4))).ToArray())
        Dim sspiLength = If(u16(80) = &HFFFF, BitConverter.ToInt32(d, 90), u16(80))
        Dim windows = sspiLength > 0 OrElse (d(25) And &H80) <> 0
        Dim loginName = user

        If windows Then
            Dim challenge = Ntlm.Challenge(d.Skip(u16(78)).Take(sspiLength).ToArray())
            If challenge Is Nothing Then Return Refuse(18452, "Login failed. The login is from an untrusted domain and cannot be used with Integrated authentication.")
            reply.Sspi(challenge) : reply.Send(stream, packetSize, session.Spid)
            Dim type = 0, status = 0
            Dim authenticate = ReadMessage(type, status)
            If authenticate Is Nothing OrElse type <> &H11 Then Return False
            loginName = If(Ntlm.UserName(authenticate), "NT AUTHORITY\ANONYMOUS LOGON")
        Else
            SyncLock Catalog.Gate
                Dim entry = FindLogin(user)
                If entry Is Nothing OrElse entry.Password = "" OrElse entry.Password <> password Then Return Refuse(18456, "Login failed for user '" & user & "'.")
                If Not entry.Enabled Then Return Refuse(18470, "Login failed for user '" & user & "'. Reason: The account is disabled.")
            End SyncLock
        End If

        Dim db As DbEntry
        SyncLock Catalog.Gate
            db = FindDb(If(database = "", "master", database))
        End SyncLock
        If db Is Nothing Then
            reply.Message(True, 4060, 11, "Cannot open database """ & database & """ requested by the login. The login failed.", 1)
            Return Refuse(18456, "Login failed for user '" & loginName & "'.")
        End If
        session.LoginName = loginName : session.LoginDatabase = db.Name : session.Database = db.Name
        reply.EnvChange(1, db.Name, "master")
        reply.Message(False, 5701, 0, "Changed database context to '" & db.Name & "'.", 1)
        reply.CollationChange()
        reply.EnvChange(2, "us_english", "")
        reply.Message(False, 5703, 0, "Changed language setting to us_english.", 1)
        reply.LoginAck()
        reply.EnvChange(4, packetSize.ToString(), packetSize.ToString())
        reply.Done(&HFD, 0, 0)
        reply.Send(stream, packetSize, session.Spid)
        Log("[" & session.Spid & "] login " & loginName & If(windows, " (Windows)", " (SQL)") & " to " & db.Name & " from " & host & " '" & app & "'")
        Return True
    End Function

    Function Refuse(number As Integer, text As String) As Boolean
        reply.Message(True, number, 14, text, 1)
        reply.Done(&HFD, 2, 0)
        reply.Send(stream, packetSize, session.Spid)
        Log("[" & session.Spid & "] refused: " & text)
        Return False
    End Function

    ' Requests start with ALL_HEADERS: a 4-byte total length, then the headers.
    Shared Function HeadersEnd(d As Byte()) As Integer
        If d.Length < 4 Then Return 0
        Dim total = BitConverter.ToInt32(d, 0)
        Return If(total >= 4 AndAlso total <= d.Length, total, 0)
    End Function

    ' Passwords stay out of the log.
    Shared Function Redact(text As String) As String
        text = Regex.Replace(text, "((?:PASSWORD|@new|@old)\s*=\s*N?)'(?:[^']|'')*'", "$1'***'", RegexOptions.IgnoreCase)
        Return Regex.Replace(text, "(sp_password\s+)(?!@).*", "$1***", RegexOptions.IgnoreCase)
    End Function

    Sub Batch(d As Byte())
        Dim start = HeadersEnd(d)
        Dim text = Encoding.Unicode.GetString(d, start, d.Length - start)
        Log("[" & session.Spid & "] batch: " & Redact(Regex.Replace(text, "\s+", " ").Trim()))
        session.RunBatch(text, New Dictionary(Of String, String), False)
    End Sub

    ' RPC: procedure name (or id, 10 = sp_executesql), option flags, then parameters (name, status, type, value).
    Sub Rpc(d As Byte())
        Dim p = HeadersEnd(d)
        Dim nameLength = BitConverter.ToUInt16(d, p), name As String
        p += 2
        If nameLength = &HFFFF Then
            Dim id = BitConverter.ToUInt16(d, p)
            name = If(id = 10, "sp_executesql", "sp_procid" & id) : p += 2
        Else
            name = Encoding.Unicode.GetString(d, p, nameLength * 2) : p += nameLength * 2
        End If
        p += 2
        Dim params As New List(Of KeyValuePair(Of String, Object))
        Try
            While p < d.Length AndAlso d(p) <> &H80 AndAlso d(p) <> &HFF
                Dim paramName = Encoding.Unicode.GetString(d, p + 1, d(p) * 2)
                p += 2 + d(p) * 2
                params.Add(New KeyValuePair(Of String, Object)(paramName, RpcValue.Read(d, p)))
            End While
        Catch ex As SqlFail
            reply.Message(True, ex.Errors(0).Item1, 16, ex.Message, 1) : reply.Done(&HFE, 2, 0)
            Return
        End Try
        Dim shortName = Regex.Replace(name, "^.*\.|[\[\]]", "").ToLowerInvariant()
        Dim values As New Dictionary(Of String, String)
        Log("[" & session.Spid & "] rpc " & name & ": " & Redact(String.Join(", ", params.Select(Function(x) x.Key & " = " & Literal(x.Value)))))
        If shortName = "sp_executesql" AndAlso params.Count > 0 Then
            For Each param In params.Skip(2)
                values(param.Key) = Literal(param.Value)
            Next
            session.RunBatch(CStr(params(0).Value), values, True)
        ElseIf shortName = "sp_reset_connection" Then
            session.Reset() : reply.ReturnStatus(0) : reply.Done(&HFE, 0, 0)
        Else
            Dim args = params.Select(Function(x) If(x.Key <> "", x.Key & " = ", "") & Literal(x.Value))
            session.RunBatch(name & " " & String.Join(", ", args), values, True)
        End If
    End Sub

End Class
