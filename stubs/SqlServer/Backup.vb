' Stand-in for SQL Server Express: backups (RESTORE FILELISTONLY, RESTORE DATABASE, BACKUP DATABASE).
'
' A backup is the stand-in's own plain format, a UTF-8 text file:
'
'   STANDIN-BACKUP 1
'   FILE D <LogicalName>|<PhysicalName>     the data file (D); RESTORE FILELISTONLY lists data files first
'   FILE L <LogicalName>|<PhysicalName>     the log file (L)
'   SQL
'   <T-SQL that recreates the tables: CREATE TABLE [dbo].[T](...) ON [PRIMARY], INSERT [dbo].[T] (...) VALUES (...)>
'
' The SQL part is split into statements like a batch (at ";" and at lines starting with a statement
' keyword). Anything else before the SQL line is ignored. Example:
'
'   STANDIN-BACKUP 1
'   FILE D Conec_sql|C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\Conec_sql.mdf
'   FILE L Conec_sql_log|C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\Conec_sql_log.ldf
'   SQL
'   CREATE TABLE [dbo].[TB_CN]( [ID] [int] NOT NULL, [EMPRESA] [varchar](50) NULL ) ON [PRIMARY]
'   INSERT [dbo].[TB_CN] ([ID], [EMPRESA]) VALUES (1, N'Loja')
Public Class BackupFile

    Public Class Entry
        Public Type, Logical, Physical As String
    End Class

    Public ReadOnly Files As New List(Of Entry)
    Public Sql As String = ""

    ' The backup in a file, or Nothing when the file is not in the stand-in's format.
    Public Shared Function Read(file As String) As BackupFile
        Using reader As New StreamReader(file, Encoding.UTF8)
            If reader.ReadLine()?.Trim() <> "STANDIN-BACKUP 1" Then Return Nothing
            Dim bak As New BackupFile
            Do
                Dim line = reader.ReadLine()
                If line Is Nothing Then Exit Do
                If line.Trim() = "SQL" Then bak.Sql = reader.ReadToEnd() : Exit Do
                Dim m = Regex.Match(line.Trim(), "^FILE\s+([DL])\s+(.*?)\|(.*)$")
                If m.Success Then bak.Files.Add(New Entry With {.Type = m.Groups(1).Value, .Logical = m.Groups(2).Value, .Physical = m.Groups(3).Value})
            Loop
            Dim dataFirst = bak.Files.OrderBy(Function(f) If(f.Type = "D", 0, 1)).ToList()
            bak.Files.Clear() : bak.Files.AddRange(dataFirst)
            Return If(bak.Files.Any(Function(f) f.Type = "D"), bak, Nothing)
        End Using
    End Function

    Public Sub Write(file As String)
        Dim text As New StringBuilder("STANDIN-BACKUP 1" & vbLf)
        For Each f In Files
            text.Append("FILE ").Append(f.Type).Append(" ").Append(f.Logical).Append("|").Append(f.Physical).Append(vbLf)
        Next
        text.Append("SQL").Append(vbLf).Append(Sql)
        IO.File.WriteAllText(file, text.ToString(), New UTF8Encoding(False))
    End Sub

End Class

Partial Public Class Session

    ' Reads a backup; a missing or foreign file fails as SQL Server does, ending with 3013.
    Function ReadBackup(disk As String, operation As String) As BackupFile
        Dim file = MapPath(disk), bak As BackupFile = Nothing
        Dim fail = Function(number As Integer, text As String) New SqlFail(number, text).Also(3013, operation & " is terminating abnormally.")
        If Not IO.File.Exists(file) Then
            Throw fail(3201, "Cannot open backup device '" & disk & "'. Operating system error 2(The system cannot find the file specified.).")
        End If
        Try
            bak = BackupFile.Read(file)
        Catch ex As Exception
            Throw fail(3201, "Cannot open backup device '" & disk & "'. Operating system error 5(Access is denied.).")
        End Try
        If bak Is Nothing Then Throw fail(3241, "The media family on device '" & disk & "' is incorrectly formed. SQL Server cannot process this media family.")
        Return bak
    End Function

    ' RESTORE FILELISTONLY: the backup's files, data files first.
    Function FileList(disk As String) As Integer
        Dim bak = ReadBackup(disk, "RESTORE FILELIST")
        Dim rs As New ResultSet("S:LogicalName", "S:PhysicalName", "S:Type", "S:FileGroupName", "L:Size", "L:MaxSize", "L:FileId")
        Dim size = Math.Max(8388608L, Encoding.UTF8.GetByteCount(bak.Sql))
        For i = 0 To bak.Files.Count - 1
            Dim f = bak.Files(i), data = f.Type = "D"
            rs.Rows.Add(New Object() {f.Logical, f.Physical, f.Type, If(data, "PRIMARY", Nothing),
                                      If(data, size, 8388608L), If(data, 35184372080640L, 2199023255552L), i + 1})
        Next
        Reply.Rows(rs)
        Return rs.Rows.Count
    End Function

    ' RESTORE DATABASE x FROM DISK = 'f' WITH [FILE = 1,] [MOVE 'logical' TO 'path', ...] [REPLACE] [STATS = n] ...
    Function RestoreDatabase(name As String, disk As String, options As String) As Integer
        Const Abort = "RESTORE DATABASE is terminating abnormally."
        Dim bak = ReadBackup(disk, "RESTORE DATABASE")
        Dim literals As New List(Of String), masked = Mask(options, literals)
        Dim target = bak.Files.ToDictionary(Function(f) f, Function(f) f.Physical)
        For Each m As Match In Regex.Matches(masked, "\bMOVE\s+N?(\uE000\d+\uE001)\s+TO\s+N?(\uE000\d+\uE001)", IC)
            Dim logical = Unquote(Unmask(m.Groups(1).Value, literals))
            Dim file = bak.Files.FirstOrDefault(Function(f) f.Logical.Equals(logical, StringComparison.OrdinalIgnoreCase))
            If file Is Nothing Then
                Throw New SqlFail(3234, "Logical file '" & logical & "' is not part of database '" & name & "'. Use RESTORE FILELISTONLY to list the logical file names.").Also(3013, Abort)
            End If
            target(file) = Unquote(Unmask(m.Groups(2).Value, literals))
        Next
        Dim existing = FindDb(name)
        If existing IsNot Nothing AndAlso Not Regex.IsMatch(masked, "\bREPLACE\b", IC) Then
            Throw New SqlFail(3154, "The backup set holds a backup of a database other than the existing '" & name & "' database.").Also(3013, Abort)
        End If
        For Each f In bak.Files
            Dim owner = Databases.FirstOrDefault(Function(d) d IsNot existing AndAlso (SamePath(d.DataPath, target(f)) OrElse SamePath(d.LogPath, target(f))))
            If owner IsNot Nothing Then
                Throw New SqlFail(1834, "The file '" & target(f) & "' cannot be overwritten.  It is being used by database '" & owner.Name & "'.") _
                    .Also(3156, "File '" & f.Logical & "' cannot be restored to '" & target(f) & "'. Use WITH MOVE to identify a valid location for the file.") _
                    .Also(3119, "Problems were identified while planning for the RESTORE statement. Previous messages provide details.").Also(3013, Abort)
            End If
        Next

        Dim data = bak.Files.First(Function(f) f.Type = "D"), logFile = bak.Files.FirstOrDefault(Function(f) f.Type = "L")
        If existing IsNot Nothing Then DeleteFiles(existing)
        For Each f In bak.Files
            Dim file = MapPath(target(f))
            If IO.File.Exists(file) Then IO.File.Delete(file)
            MakeFolderFor(file) : IO.File.WriteAllBytes(file, New Byte() {})
        Next
        Try
            RunScript(MapPath(target(data)), bak.Sql)
        Catch ex As SqlFail
            For Each f In bak.Files
                IO.File.Delete(MapPath(target(f)))
            Next
            If existing IsNot Nothing Then Databases.Remove(existing) : Save()
            Throw ex.Also(3013, Abort)
        End Try
        Dim entry = If(existing, New DbEntry With {.Name = name})
        entry.DataLogical = data.Logical : entry.DataPath = target(data)
        entry.LogLogical = If(logFile?.Logical, "") : entry.LogPath = If(logFile Is Nothing, "", target(logFile))
        If existing Is Nothing Then Databases.Add(entry)
        Save()

        Dim stats = Regex.Match(masked, "\bSTATS\s*=\s*(\d+)", IC)
        If stats.Success AndAlso CInt(stats.Groups(1).Value) > 0 Then
            For percent = CInt(stats.Groups(1).Value) To 100 Step CInt(stats.Groups(1).Value)
                Info(3211, percent & " percent processed.")
            Next
        End If
        Dim pages = CInt(New FileInfo(MapPath(target(data))).Length \ 8192)
        Info(4035, "Processed " & pages & " pages for database '" & name & "', file '" & data.Logical & "' on file 1.")
        Info(3014, "RESTORE DATABASE successfully processed " & pages & " pages in 0.010 seconds (1.000 MB/sec).")
        Log("[" & Spid & "] restored " & name & " from " & disk & " to " & target(data))
        Return -1
    End Function

    ' BACKUP DATABASE x TO DISK = 'f': writes the stand-in's backup format (overwriting the file).
    Function BackupDatabase(name As String, disk As String) As Integer
        Const Abort = "BACKUP DATABASE is terminating abnormally."
        Dim db = FindDb(name), file = MapPath(disk)
        If db Is Nothing Then Throw New SqlFail(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.").Also(3013, Abort)
        Dim folder = Path.GetDirectoryName(file)
        If folder <> "" AndAlso Not Directory.Exists(folder) Then
            Throw New SqlFail(3201, "Cannot open backup device '" & disk & "'. Operating system error 3(The system cannot find the path specified.).").Also(3013, Abort)
        End If
        Dim bak As New BackupFile With {.Sql = Dump(db.DataFile)}
        bak.Files.Add(New BackupFile.Entry With {.Type = "D", .Logical = db.DataLogical, .Physical = db.DataPath})
        If db.LogLogical <> "" Then bak.Files.Add(New BackupFile.Entry With {.Type = "L", .Logical = db.LogLogical, .Physical = db.LogPath})
        bak.Write(file)
        Dim pages = CInt(New FileInfo(file).Length \ 8192) + 1
        Info(4035, "Processed " & pages & " pages for database '" & db.Name & "', file '" & db.DataLogical & "' on file 1.")
        Info(3014, "BACKUP DATABASE successfully processed " & pages & " pages in 0.010 seconds (1.000 MB/sec).")
        Return -1
    End Function

End Class
