' Stand-in for SQL Server Express: statements on tables (SELECT, INSERT, UPDATE, DELETE, CREATE TABLE, ...),
' handed to SQLite in the current database's data file, with a few system functions and sys.databases.
Partial Public Class Session

    Function Query(text As String) As Integer
        Dim db = FindDb(Database)
        If db Is Nothing Then Throw New SqlFail(911, "Database '" & Database & "' does not exist. Make sure that the name is entered correctly.")
        Dim literals As New List(Of String)
        Dim masked = Functions(Mask(text, literals), literals)
        Dim usesDatabases = Regex.IsMatch(masked, DatabasesView, IC)
        Dim sql = Unmask(Translate(Regex.Replace(masked, DatabasesView, "temp.sv_databases", IC)), literals)
        Using cn = Open(db.DataFile)
            If usesDatabases Then FillDatabasesView(cn)
            Dim count = 0
            Dim rs = Run(cn, sql, count)
            If rs IsNot Nothing Then Reply.Rows(rs)
            If Regex.IsMatch(sql, "^\s*INSERT\b", IC) Then LastIdentity = Run(cn, "SELECT last_insert_rowid()", 0).Rows(0)(0)
            Return If(rs Is Nothing AndAlso Regex.IsMatch(sql, "^\s*(CREATE|DROP|ALTER)\b", IC), -1, count)
        End Using
    End Function

    ' @@VERSION, DB_ID('x'), DB_NAME(), SUSER_SNAME(), SERVERPROPERTY('x') and the like become literals.
    Function Functions(s As String, literals As List(Of String)) As String
        Const Pattern = "@@(VERSION|SERVERNAME|SERVICENAME|SPID|ROWCOUNT|TRANCOUNT|ERROR|IDENTITY)\b|\b(SCOPE_IDENTITY|DB_NAME|SUSER_SNAME|SUSER_NAME|ORIGINAL_LOGIN)\s*\(\s*\)|\b(SYSTEM_USER)\b|\b(DB_ID|SERVERPROPERTY)\s*\(\s*(?:N?\uE000(\d+)\uE001)?\s*\)"
        Return Regex.Replace(s, Pattern,
            Function(m)
                Dim arg = If(m.Groups(5).Success, Unquote(literals(CInt(m.Groups(5).Value))), Nothing), value As Object
                Select Case (m.Groups(1).Value & m.Groups(2).Value & m.Groups(3).Value & m.Groups(4).Value).ToUpperInvariant()
                    Case "VERSION" : value = VersionText
                    Case "SERVERNAME" : value = HostName & "\SQLEXPRESS"
                    Case "SERVICENAME" : value = "SQLEXPRESS"
                    Case "SPID" : value = Spid
                    Case "ROWCOUNT" : value = LastCount
                    Case "TRANCOUNT", "ERROR" : value = 0
                    Case "IDENTITY", "SCOPE_IDENTITY" : value = LastIdentity
                    Case "DB_NAME" : value = Database
                    Case "DB_ID" : value = If(FindDb(If(arg, Database)) Is Nothing, Nothing, CObj(DbId(FindDb(If(arg, Database)))))
                    Case "SERVERPROPERTY" : value = If(Properties.ContainsKey(If(arg, "")), Properties(arg), Nothing)
                    Case Else : value = LoginName
                End Select
                If Not TypeOf value Is String Then Return Literal(value)
                literals.Add("'" & CStr(value).Replace("'", "''") & "'")
                Return ChrW(&HE000) & (literals.Count - 1) & ChrW(&HE001)
            End Function, IC)
    End Function

    Shared ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
        {"ProductVersion", Version}, {"ProductLevel", "RTM"}, {"Edition", "Express Edition (64-bit)"}, {"EngineEdition", 4},
        {"InstanceName", "SQLEXPRESS"}, {"MachineName", HostName}, {"ServerName", HostName & "\SQLEXPRESS"},
        {"Collation", "SQL_Latin1_General_CP1_CI_AS"}, {"IsIntegratedSecurityOnly", 0}}

    ' The catalog views sys.databases and sysdatabases become a temporary table filled just before the statement runs.
    Const DatabasesView = "\b(?:(?:master\s*\.\s*(?:dbo|sys)?|sys|dbo)\s*\.\s*)?sysdatabases\b|\b(?:master\s*\.\s*)?sys\s*\.\s*databases\b"

    Sub FillDatabasesView(cn As SqliteConnection)
        Run(cn, "CREATE TEMP TABLE sv_databases (name nvarchar, database_id int, dbid int, filename nvarchar, state int, state_desc nvarchar, " &
                "user_access_desc nvarchar, collation_name nvarchar)", 0)
        For Each d In Databases
            Dim row = {d.Name, DbId(d), DbId(d), d.DataPath, 0, "ONLINE", "MULTI_USER", "SQL_Latin1_General_CP1_CI_AS"}
            Run(cn, "INSERT INTO temp.sv_databases VALUES (" & String.Join(", ", row.Select(Function(v) Regex.Replace(Literal(v), "^N'", "'"))) & ")", 0)
        Next
    End Sub

End Class
