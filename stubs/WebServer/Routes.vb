' Stands in for the vendor's web servers (update package, backup API, backup files, downloads).
' What each host serves, by path, and files from the data folder with byte ranges.
'   www.updates-server.example  GET/HEAD /uploads/<path>                -> <data>/uploads/<path>
'   backup.example              POST /Clientes_api/consulta.php         -> SELECT on the Executa_backup table (ExecutaBackup.vb)
'   backup.example              GET/HEAD /Diretorio_de_backup/<path>    -> <data>/Diretorio_de_backup/<path>
'   downloads.example           GET/HEAD /download_backup.php?arquivo=N -> <data>/downloads/N
Module Routes

    Sub Handle(r As HttpRequest)
        Try
            If r.Host = "backup.example" AndAlso r.Path = "/Clientes_api/consulta.php" Then
                Consulta(r)
            ElseIf r.Host = "backup.example" AndAlso r.Path.StartsWith("/Diretorio_de_backup/") Then
                SendFile(r, Program.DataDir, r.Path.Substring(1))
            ElseIf r.Host = "www.updates-server.example" AndAlso r.Path.StartsWith("/uploads/") Then
                SendFile(r, Program.DataDir, r.Path.Substring(1))
            ElseIf r.Host = "downloads.example" AndAlso r.Path = "/download_backup.php" Then
                Dim name = QueryValue(r.Query, "arquivo")
                If String.IsNullOrEmpty(name) Then
                    r.Reply(400, "text/plain; charset=utf-8", "arquivo missing" & vbLf)
                Else
                    ' Only a file right inside <data>/downloads: no folders in the name.
                    SendFile(r, Path.Combine(Program.DataDir, "downloads"), name, flat:=True,
                             extra:="Content-Disposition: attachment; filename=""" & Path.GetFileName(name).Replace("""", "") & """")
                End If
            Else
                r.Reply(404, "text/plain; charset=utf-8", "no such page on this stand-in: " & r.Host & r.Path & vbLf)
            End If
        Catch ex As Exception When TypeOf ex IsNot IOException ' a broken connection goes up to the caller's log
            Program.Log("error: " & ex.ToString())
            r.Reply(500, "text/plain; charset=utf-8", ex.Message & vbLf)
        End Try
        r.Stream.Flush()
    End Sub

    ' POST body: one SELECT on Executa_backup. 200 with a JSON array of row objects, 400 when the statement is refused.
    Private Sub Consulta(r As HttpRequest)
        If r.Method <> "POST" Then
            r.Reply(405, "text/plain; charset=utf-8", "POST a SELECT" & vbLf, "Allow: POST")
            Return
        End If
        Dim json As String
        Try
            json = ExecutaBackup.RunSelect(Program.DataDir, Encoding.UTF8.GetString(r.Body))
        Catch ex As RefusedQueryException
            r.Reply(400, "text/plain; charset=utf-8", ex.Message & vbLf)
            Return
        Catch ex As SqliteException
            r.Reply(400, "text/plain; charset=utf-8", ex.Message & vbLf)
            Return
        End Try
        r.Reply(200, "application/json; charset=utf-8", json)
    End Sub

    ' Query value as PHP's $_GET gives it: '+' is a space, %XX decoded.
    Private Function QueryValue(query As String, key As String) As String
        For Each pair In query.Split("&"c)
            Dim eq = pair.IndexOf("="c)
            Dim k = If(eq >= 0, pair.Substring(0, eq), pair)
            If Uri.UnescapeDataString(k.Replace("+", " ")) = key Then
                Return If(eq >= 0, Uri.UnescapeDataString(pair.Substring(eq + 1).Replace("+", " ")), "")
            End If
        Next
        Return Nothing
    End Function

    ' GET/HEAD of root/relative, honouring "Range: bytes=N-", "bytes=N-M" and "bytes=-N" (one range; others get the whole file).
    Private Sub SendFile(r As HttpRequest, root As String, relative As String, Optional flat As Boolean = False, Optional extra As String = Nothing)
        If r.Method <> "GET" AndAlso r.Method <> "HEAD" Then
            r.Reply(405, "text/plain; charset=utf-8", "GET or HEAD only" & vbLf, "Allow: GET, HEAD")
            Return
        End If
        Dim baseDir = Path.GetFullPath(root).TrimEnd("/"c) & "/"
        Dim full = Path.GetFullPath(Path.Combine(baseDir, relative))
        Dim inside = full.StartsWith(baseDir, StringComparison.Ordinal) AndAlso
                     (Not flat OrElse full.IndexOf("/"c, baseDir.Length) < 0)
        If Not inside OrElse Not File.Exists(full) Then
            r.Reply(404, "text/plain; charset=utf-8", "not found: " & r.Path & vbLf)
            Return
        End If

        Dim length = New FileInfo(full).Length
        Dim first = 0L, last = length - 1, ranged = False
        Dim m = Regex.Match(If(r.Header("Range"), ""), "^\s*bytes\s*=\s*(\d*)\s*-\s*(\d*)\s*$", RegexOptions.IgnoreCase)
        Dim g1 = m.Groups(1).Value, g2 = m.Groups(2).Value
        If m.Success AndAlso (g1.Length > 0 OrElse g2.Length > 0) Then
            If g1.Length > 0 Then
                Dim a = Long.Parse(g1), b = If(g2.Length > 0, Long.Parse(g2), Long.MaxValue)
                If b >= a Then first = a : last = Math.Min(b, length - 1) : ranged = True ' "N-M" with M < N is ignored
            Else
                Dim n = Long.Parse(g2)
                first = If(n = 0, length, Math.Max(0, length - n)) : ranged = True ' "-0" can't be satisfied
            End If
            If ranged AndAlso first >= length Then
                r.Reply(416, "text/plain; charset=utf-8", "", "Content-Range: bytes */" & length, "Accept-Ranges: bytes")
                Return
            End If
        End If

        Dim headers As New List(Of String) From {"Accept-Ranges: bytes", "Last-Modified: " & File.GetLastWriteTimeUtc(full).ToString("R")}
        If ranged Then headers.Add("Content-Range: bytes " & first & "-" & last & "/" & length)
        If extra IsNot Nothing Then headers.Add(extra)
        r.WriteHead(If(ranged, 206, 200), ContentType(full), last - first + 1, headers.ToArray())
        If r.Method = "HEAD" Then Return
        Using fs As New FileStream(full, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            fs.Position = first
            Dim left = last - first + 1
            Dim chunk(65535) As Byte
            Do While left > 0
                Dim n = fs.Read(chunk, 0, CInt(Math.Min(chunk.Length, left)))
                If n <= 0 Then Exit Do
                r.Stream.Write(chunk, 0, n)
                left -= n
            Loop
        End Using
    End Sub

    Private Function ContentType(file As String) As String
        Select Case Path.GetExtension(file).ToLowerInvariant()
            Case ".zip" : Return "application/zip"
            Case ".gz" : Return "application/gzip"
            Case ".txt" : Return "text/plain; charset=utf-8"
            Case ".json" : Return "application/json"
            Case ".xml" : Return "application/xml"
            Case Else : Return "application/octet-stream"
        End Select
    End Function

End Module
