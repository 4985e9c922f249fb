' Stand-in for SQL Server Express: one client session and the statements it runs. Each statement of a
' batch runs on its own: an error is reported to the client and the next statement still runs.
Public Class SqlFail
    Inherits Exception
    Public ReadOnly Errors As New List(Of Tuple(Of Integer, Integer, String))

    Public Sub New(number As Integer, message As String, Optional severity As Integer = 16)
        MyBase.New(message)
        Errors.Add(Tuple.Create(number, severity, message))
    End Sub

    Public Function Also(number As Integer, message As String, Optional severity As Integer = 16) As SqlFail
        Errors.Add(Tuple.Create(number, severity, message))
        Return Me
    End Function
End Class

Partial Public Class Session

    Public Shared ReadOnly All As New List(Of Session)
    Public Spid As Integer
    Public Reply As Reply
    Public LoginName, LoginDatabase, Database As String
    Public NoCount As Boolean
    Public LastIdentity As Object
    Public LastCount As Integer
    Dim line As Integer
    Const IC As RegexOptions = RegexOptions.IgnoreCase

    ' What sp_reset_connection (or the reset flag of a request) puts back.
    Public Sub Reset()
        Database = LoginDatabase : NoCount = False : LastIdentity = Nothing
    End Sub

    Sub Info(number As Integer, text As String)
        Reply.Message(False, number, 0, text, line)
    End Sub

    ' Runs a batch; inside an RPC (sp_executesql) the statements end in DONEINPROC, then RETURNSTATUS, DONEPROC.
    Public Sub RunBatch(text As String, params As Dictionary(Of String, String), inProc As Boolean)
        Dim values As New Dictionary(Of String, String)(params, StringComparer.OrdinalIgnoreCase)
        Dim statements = SqlText.Split(text), failed = False, outerDatabase = Database
        ' As in SQL Server, an undeclared variable is a compile error: nothing of the batch runs.
        Dim declared As New HashSet(Of String)(values.Keys, StringComparer.OrdinalIgnoreCase)
        For Each st In statements
            Dim d = Regex.Match(st.Text, "^(?:DECLARE|SET)\s+(@[\w#$]+)", IC)
            If d.Success Then declared.Add(d.Groups(1).Value)
        Next
        For Each st In statements
            Dim missing = Variables(st.Text).FirstOrDefault(Function(v) Not declared.Contains(v))
            If missing Is Nothing Then Continue For
            Reply.Message(True, 137, 15, "Must declare the scalar variable """ & missing & """.", st.Line)
            Log("[" & Spid & "] error 137: " & missing)
            statements.Clear() : failed = True
            Exit For
        Next
        ' So is a name longer than 128 characters.
        For Each st In statements
            Dim longName = Regex.Match(Mask(st.Text, New List(Of String)), "\[((?:[^\]]|\]\]){129,})\]")
            If Not longName.Success Then Continue For
            Reply.Message(True, 103, 15, "The identifier that starts with '" & longName.Groups(1).Value.Substring(0, 128) & "' is too long. Maximum length is 128.", st.Line)
            Log("[" & Spid & "] error 103")
            statements.Clear() : failed = True
            Exit For
        Next
        For i = 0 To statements.Count - 1
            Dim status = 0, count = -1
            line = statements(i).Line
            Try
                SyncLock Catalog.Gate
                    count = Execute(statements(i).Text, values)
                End SyncLock
            Catch ex As SqlFail
                For Each e In ex.Errors
                    Reply.Message(True, e.Item1, e.Item2, e.Item3, line)
                    Log("[" & Spid & "] error " & e.Item1 & ": " & e.Item3)
                Next
                status = 2 : failed = True
            Catch ex As Exception
                Reply.Message(True, 50000, 16, ex.Message, line)
                Log("[" & Spid & "] " & ex.ToString())
                status = 2 : failed = True
            End Try
            If count >= 0 Then LastCount = count
            If count >= 0 AndAlso Not NoCount Then status = status Or &H10
            If i < statements.Count - 1 OrElse inProc Then status = status Or 1
            Reply.Done(If(inProc, &HFF, &HFD), status, Math.Max(count, 0))
        Next
        If inProc Then
            ' A USE inside sp_executesql holds only until it ends.
            If Database <> outerDatabase AndAlso FindDb(outerDatabase) IsNot Nothing Then Reply.EnvChange(1, outerDatabase, Database) : Database = outerDatabase
            Reply.ReturnStatus(0)
            Reply.Done(&HFE, If(failed, 2, 0), 0)
        ElseIf statements.Count = 0 Then
            Reply.Done(&HFD, If(failed, 2, 0), 0)
        End If
    End Sub

    ' Runs one statement; returns the rows it counted, or -1 when it counts none.
    Function Execute(text As String, values As Dictionary(Of String, String)) As Integer
        Dim m As Match = Nothing
        If Matches(text, "DECLARE\s+(@[\w#$]+)\s+(?:AS\s+)?[\w\[\]]+(?:\s*\([^)]*\))?\s*(?:=\s*(.*))?$", m) OrElse
           Matches(text, "SET\s+(@[\w#$]+)\s*=\s*(.*)$", m) Then
            values(m.Groups(1).Value) = If(m.Groups(2).Success, Substitute(m.Groups(2).Value.Trim(), values), "NULL")
            Return -1
        End If
        text = Substitute(text, values)

        If Matches(text, "USE\s+" & NamePattern & "\s*$", m) Then Return Use(Unquote(m.Groups(1).Value))
        If Matches(text, "SET\s+NOCOUNT\s+(ON|OFF)\b", m) Then NoCount = m.Groups(1).Value.ToUpperInvariant() = "ON" : Return -1
        If Matches(text, "(SET|BEGIN\s+TRAN|COMMIT|ROLLBACK)\b", m) Then Return -1
        If Matches(text, "PRINT\s+(.*)$", m) Then Info(0, Unquote(m.Groups(1).Value)) : Return -1
        If Matches(text, "CREATE\s+DATABASE\s+" & NamePattern & "(.*)$", m) Then Return CreateDatabase(Unquote(m.Groups(1).Value), m.Groups(2).Value)
        If Matches(text, "DROP\s+DATABASE\s+(IF\s+EXISTS\s+)?(.+)$", m) Then Return DropDatabases(m.Groups(2).Value, m.Groups(1).Success)
        If Matches(text, "ALTER\s+DATABASE\s+" & NamePattern & "\s+(.*)$", m) Then Return AlterDatabase(Unquote(m.Groups(1).Value), m.Groups(2).Value)
        If Matches(text, "RESTORE\s+FILELISTONLY\s+FROM\s+DISK\s*=\s*" & LiteralPattern, m) Then Return FileList(Unquote(m.Groups(1).Value))
        If Matches(text, "RESTORE\s+DATABASE\s+" & NamePattern & "\s+FROM\s+DISK\s*=\s*" & LiteralPattern & "(?:\s+WITH\s+(.*))?$", m) Then
            Return RestoreDatabase(Unquote(m.Groups(1).Value), Unquote(m.Groups(2).Value), m.Groups(3).Value)
        End If
        If Matches(text, "BACKUP\s+DATABASE\s+" & NamePattern & "\s+TO\s+DISK\s*=\s*" & LiteralPattern, m) Then
            Return BackupDatabase(Unquote(m.Groups(1).Value), Unquote(m.Groups(2).Value))
        End If
        If Matches(text, "(?:EXEC(?:UTE)?\s+)?(?:\[?\w*\]?\.)*\[?sp_password\]?(?![\w])(.*)$", m) Then Return SpPassword(m.Groups(1).Value)
        If Matches(text, "(ALTER|CREATE|DROP)\s+LOGIN\s+" & NamePattern & "\s*(.*)$", m) Then
            Return ChangeLogin(m.Groups(1).Value.ToUpperInvariant(), Unquote(m.Groups(2).Value), m.Groups(3).Value)
        End If
        If Matches(text, "(SELECT|INSERT|UPDATE|DELETE|CREATE|DROP|ALTER|TRUNCATE|WITH)\b", m) Then Return Query(text)
        If Matches(text, "(?:EXEC(?:UTE)?\s+)?([\w.\[\]]+)\s*(?:@|$|N?'|\d)", m) Then
            Throw New SqlFail(2812, "Could not find stored procedure '" & m.Groups(1).Value & "'.")
        End If
        Throw New SqlFail(102, "Incorrect syntax near '" & text.Split({" "c, vbLf, vbCr, vbTab}, StringSplitOptions.RemoveEmptyEntries)(0) & "'.", 15)
    End Function

    Function Use(name As String) As Integer
        Dim db = FindDb(name)
        If db Is Nothing Then Throw New SqlFail(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
        Reply.EnvChange(1, db.Name, Database)
        Database = db.Name
        Info(5701, "Changed database context to '" & db.Name & "'.")
        Return -1
    End Function

    ' CREATE DATABASE name [ON (NAME = x, FILENAME = 'p', ...) LOG ON (NAME = y, FILENAME = 'q', ...)]
    Function CreateDatabase(name As String, rest As String) As Integer
        If FindDb(name) IsNot Nothing Then Throw New SqlFail(1801, "Database '" & name & "' already exists. Choose a different database name.")
        Dim literals As New List(Of String), masked = Mask(rest, literals)
        Dim logOn = Regex.Match(masked, "\bLOG\s+ON\b", IC)
        Dim dataPart = If(logOn.Success, masked.Substring(0, logOn.Index), masked), logPart = If(logOn.Success, masked.Substring(logOn.Index), "")
        Dim opt = Function(part As String, key As String, fallback As String)
                      Dim m = Regex.Match(part, "\b" & key & "\s*=\s*N?(\uE000\d+\uE001|\[[^\]]*\]|[\w#$.]+)", IC)
                      Return If(m.Success, Unquote(Unmask(m.Groups(1).Value, literals)), fallback)
                  End Function
        Dim entry As New DbEntry With {
            .Name = name,
            .DataLogical = opt(dataPart, "NAME", name), .DataPath = opt(dataPart, "FILENAME", Path.Combine(DataFolder, name & ".mdf")),
            .LogLogical = opt(logPart, "NAME", name & "_log"), .LogPath = opt(logPart, "FILENAME", Path.Combine(DataFolder, name & "_log.ldf"))}
        For Each file In {entry.DataPath, entry.LogPath}
            If IO.File.Exists(MapPath(file)) Then
                Throw New SqlFail(5170, "Cannot create file '" & file & "' because it already exists. Change the file path or the file name, and retry the operation.") _
                    .Also(1802, "CREATE DATABASE failed. Some file names listed could not be created. Check related errors.")
            End If
        Next
        CreateFiles(entry.DataFile, MapPath(entry.LogPath))
        Databases.Add(entry) : Save()
        Return -1
    End Function

    Function DropDatabases(list As String, ifExists As Boolean) As Integer
        For Each token In Regex.Split(list, "\s*,\s*")
            Dim name = Unquote(token), db = FindDb(name)
            If db Is Nothing Then
                If ifExists Then Continue For
                Throw New SqlFail(3701, "Cannot drop the database '" & name & "', because it does not exist or you do not have permission.", 11)
            End If
            If db Is Databases(0) Then Throw New SqlFail(3708, "Cannot drop the database '" & db.Name & "' because it is a system database.")
            If db.Name.Equals(Database, StringComparison.OrdinalIgnoreCase) Then
                Throw New SqlFail(3702, "Cannot drop database """ & db.Name & """ because it is currently in use.")
            End If
            DeleteFiles(db) : Databases.Remove(db) : Save()
        Next
        Return -1
    End Function

    Sub DeleteFiles(db As DbEntry)
        For Each file In {db.DataFile, MapPath(db.LogPath)}
            If file <> "" AndAlso IO.File.Exists(file) Then IO.File.Delete(file)
        Next
    End Sub

    ' ALTER DATABASE x SET ... (accepted) | MODIFY NAME = y
    Function AlterDatabase(name As String, rest As String) As Integer
        Dim db = FindDb(name), m As Match = Nothing
        If db Is Nothing Then
            Throw New SqlFail(5011, "User does not have permission to alter database '" & name & "', the database does not exist, or the database is not in a state that allows access checks.", 14) _
                .Also(5069, "ALTER DATABASE statement failed.")
        End If
        If Matches(rest, "MODIFY\s+NAME\s*=\s*" & NamePattern, m) Then
            Dim newName = Unquote(m.Groups(1).Value), other = FindDb(newName)
            If other IsNot Nothing AndAlso other IsNot db Then Throw New SqlFail(1801, "Database '" & newName & "' already exists. Choose a different database name.")
            For Each s In All
                If db.Name.Equals(s.Database, StringComparison.OrdinalIgnoreCase) Then s.Database = newName
                If db.Name.Equals(s.LoginDatabase, StringComparison.OrdinalIgnoreCase) Then s.LoginDatabase = newName
            Next
            Info(If(other Is db, 5022, 5021), "The database name '" & newName & "' has been set.")
            db.Name = newName : Save()
        End If
        Return -1
    End Function

    ' sp_password [@old =] old, [@new =] new [, [@loginame =] login]
    Function SpPassword(args As String) As Integer
        Dim literals As New List(Of String), given As New Dictionary(Of String, String), position = 0
        For Each part In Mask(args, literals).Split(","c).Select(Function(x) x.Trim()).Where(Function(x) x <> "")
            Dim m = Regex.Match(part, "^(@\w+)\s*=\s*(.*)$")
            Dim key = If(m.Success, m.Groups(1).Value.ToLowerInvariant(), {"@old", "@new", "@loginame", "?"}(Math.Min(position, 3)))
            Dim raw = Unmask(If(m.Success, m.Groups(2).Value, part), literals).Trim()
            given(key) = If(raw.Equals("NULL", StringComparison.OrdinalIgnoreCase), Nothing, Unquote(raw))
            position += 1
        Next
        Dim value = Function(key As String) If(given.ContainsKey(key), given(key), Nothing)
        Dim name = If(value("@loginame"), LoginName), login = FindLogin(name)
        If login Is Nothing Then Throw New SqlFail(15007, "'" & name & "' is not a valid login or you do not have permission.")
        If value("@old") IsNot Nothing AndAlso value("@old") <> login.Password Then
            Throw New SqlFail(15211, "Old (current) password incorrect for user. The password was not changed.")
        End If
        login.Password = If(value("@new"), "") : Save()
        Log("[" & Spid & "] password of " & login.Name & " set")
        Return -1
    End Function

    ' ALTER LOGIN x ENABLE | DISABLE | WITH PASSWORD = 'p' ..., CREATE LOGIN x WITH PASSWORD = 'p', DROP LOGIN x
    Function ChangeLogin(verb As String, name As String, rest As String) As Integer
        Dim login = FindLogin(name)
        Dim password = Regex.Match(rest, "(?<![\w])PASSWORD\s*=\s*" & LiteralPattern, IC)
        If verb = "CREATE" Then
            If login IsNot Nothing Then Throw New SqlFail(15025, "The server principal '" & name & "' already exists.")
            If password.Success Then Logins.Add(New LoginEntry With {.Name = name, .Password = Unquote(password.Groups(1).Value)})
        ElseIf login Is Nothing Then
            Throw New SqlFail(15151, "Cannot " & verb.ToLowerInvariant() & " the login '" & name & "', because it does not exist or you do not have permission.")
        ElseIf verb = "DROP" Then
            Logins.Remove(login)
        Else
            If Regex.IsMatch(rest, "^ENABLE\b", IC) Then login.Enabled = True
            If Regex.IsMatch(rest, "^DISABLE\b", IC) Then login.Enabled = False
            If password.Success Then login.Password = Unquote(password.Groups(1).Value)
        End If
        Save()
        Return -1
    End Function

End Class
