' Stand-in for SQL Server Express: table storage. Each database's data file (.mdf) is an SQLite database;
' CREATE TABLE / INSERT / UPDATE / DELETE / SELECT are rewritten from T-SQL into SQLite's dialect.
Public Class ResultSet
    Public Names As New List(Of String)
    ' Column kinds: I int (INTN 4), L bigint (INTN 8), B bit, F float (FLTN 8), S nvarchar(4000), M nvarchar(max).
    Public Kinds As New List(Of Char)
    Public Rows As New List(Of Object())

    Public Sub New(ParamArray columns As String())
        For Each c In columns
            Names.Add(c.Substring(2)) : Kinds.Add(c(0))
        Next
    End Sub
End Class

Public Module Store

    Const IC As RegexOptions = RegexOptions.IgnoreCase
    ReadOnly TextTypes As String() = {"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"}
    ReadOnly AsTextTypes As String() = {"date", "time", "datetime", "datetime2", "smalldatetime", "datetimeoffset", "uniqueidentifier",
                                        "sql_variant", "xml", "timestamp", "rowversion", "hierarchyid", "geography", "geometry"}

    Public Function Open(file As String) As SqliteConnection
        MakeFolderFor(file)
        Dim cn As New SqliteConnection("Data Source=" & file & ";Version=3")
        cn.Open()
        Return cn
    End Function

    ' Writes an empty SQLite database (the .mdf) and an empty log file (the .ldf).
    Public Sub CreateFiles(dataFile As String, logFile As String)
        Using cn = Open(dataFile), cmd = cn.CreateCommand()
            cmd.CommandText = "PRAGMA user_version = 1" : cmd.ExecuteNonQuery()
        End Using
        If logFile <> "" Then MakeFolderFor(logFile) : File.WriteAllBytes(logFile, New Byte() {})
    End Sub

    ' Rewrites a masked T-SQL statement (see SqlText.Mask) into SQLite's dialect.
    Public Function Translate(s As String) As String
        s = Regex.Replace(s, "(\[dbo\]|\bdbo)\s*\.\s*", "", IC)
        s = Regex.Replace(s, "\b(TEXTIMAGE_ON|ON)\s+\[PRIMARY\]", "", IC)
        s = Regex.Replace(s, "\bWITH\s*\(\s*(PAD_INDEX|STATISTICS_NORECOMPUTE|IGNORE_DUP_KEY|ALLOW_\w+|FILLFACTOR|OPTIMIZE_\w+|DATA_COMPRESSION|SORT_IN_TEMPDB|DROP_EXISTING|ONLINE|NOLOCK)\b[^)]*\)", "", IC)
        s = Regex.Replace(s, "\((NOLOCK)\)|\b(NON)?CLUSTERED\b|\bCOLLATE\s+\w+", "", IC)
        s = Regex.Replace(s, "(?<![\w@#$])N(?=\uE000)", "")
        s = Regex.Replace(s, "\bCAST\s*\(\s*(\uE000\d+\uE001)\s+AS\s+(date|time|datetime|datetime2|smalldatetime|datetimeoffset|uniqueidentifier)\s*(\(\s*\d+\s*\))?\s*\)", "$1", IC)
        s = Regex.Replace(s, "(\uE001\s*)\+|\+(\s*\uE000)", "$1||$2")
        s = Regex.Replace(s, "\bISNULL\s*\(", "IFNULL(", IC)
        s = Regex.Replace(s, "\bLEN\s*\(", "LENGTH(", IC)
        s = Regex.Replace(s, "\b(GETDATE|SYSDATETIME)\s*\(\s*\)", "datetime('now','localtime')", IC)
        s = Regex.Replace(s, "\b0x([0-9A-Fa-f]*)", "X'$1'")
        s = Regex.Replace(s, "^\s*INSERT(?>\s+)(?!INTO\b)", "INSERT INTO ", IC)
        s = Regex.Replace(s, "^\s*DELETE(?>\s+)(?!FROM\b)", "DELETE FROM ", IC)
        s = Regex.Replace(s, "^\s*TRUNCATE\s+TABLE\b", "DELETE FROM", IC)
        Dim top = Regex.Match(s, "^(\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s*\(?\s*(\d+)\s*\)?", IC)
        If top.Success Then s = top.Groups(1).Value & s.Substring(top.Length) & " LIMIT " & top.Groups(2).Value
        If Regex.IsMatch(s, "^\s*CREATE\s+TABLE\b", IC) Then s = TranslateCreateTable(s)
        Return s
    End Function

    ' Column types become names SQLite and Mono.Data.Sqlite read safely; IDENTITY becomes AUTOINCREMENT.
    Function TranslateCreateTable(s As String) As String
        Dim m = Regex.Match(s, "^\s*CREATE\s+TABLE\s+(.+?)\s*\((.*)\)\s*$", IC Or RegexOptions.Singleline)
        If Not m.Success Then Return s
        Dim items As New List(Of String), depth = 0, start = 0, body = m.Groups(2).Value
        For i = 0 To body.Length
            If i = body.Length OrElse (body(i) = ","c AndAlso depth = 0) Then
                items.Add(body.Substring(start, i - start).Trim()) : start = i + 1
            ElseIf body(i) = "("c Then
                depth += 1
            ElseIf body(i) = ")"c Then
                depth -= 1
            End If
        Next
        Dim hasIdentity = False, out As New List(Of String)
        For Each item In items
            Dim col = Regex.Match(item, "^(\[[^\]]*\]|""[^""]*""|\S+)\s+(\[[^\]]*\]|[A-Za-z_]\w*)\s*(\(\s*[^)]*\))?(.*)$", RegexOptions.Singleline)
            If Regex.IsMatch(item, "^(CONSTRAINT|PRIMARY|UNIQUE|FOREIGN|CHECK|INDEX)\b", IC) OrElse Not col.Success Then
                out.Add(item) : Continue For
            End If
            Dim type = Unquote(col.Groups(2).Value), args = col.Groups(3).Value, rest = col.Groups(4).Value
            Dim identity = Regex.Match(rest, "\bIDENTITY\s*(\(\s*\d+\s*,\s*\d+\s*\))?", IC)
            If identity.Success Then
                hasIdentity = True
                rest = Regex.Replace(rest.Remove(identity.Index, identity.Length), "\bPRIMARY\s+KEY\b", "", IC)
                out.Add(col.Groups(1).Value & " INTEGER PRIMARY KEY AUTOINCREMENT " & rest)
            Else
                Dim name = Regex.Replace(type, "^TEXT_", "", IC).ToLowerInvariant()
                If name = "sysname" Then name = "nvarchar" : args = "(128)"
                If args.IndexOf("max", StringComparison.OrdinalIgnoreCase) >= 0 Then args = ""
                Dim sqliteType = If(AsTextTypes.Contains(name), "TEXT_" & name, name) & args
                If TextTypes.Contains(name) OrElse sqliteType.StartsWith("TEXT_") Then rest &= " COLLATE NOCASE"
                out.Add(col.Groups(1).Value & " " & sqliteType & " " & rest)
            End If
        Next
        If hasIdentity Then out.RemoveAll(Function(x) Regex.IsMatch(x, "^(CONSTRAINT\s+\S+\s+)?PRIMARY\s+KEY\b", IC))
        Return "CREATE TABLE " & m.Groups(1).Value & "(" & String.Join(", ", out) & ")"
    End Function

    ' Runs one SQLite statement; returns its rows (Nothing when it has no columns) and the rows affected.
    Public Function Run(cn As SqliteConnection, sql As String, ByRef rowCount As Integer) As ResultSet
        Try
            Using cmd = cn.CreateCommand()
                cmd.CommandText = sql
                Using reader = cmd.ExecuteReader()
                    If reader.FieldCount = 0 Then rowCount = Math.Max(reader.RecordsAffected, 0) : Return Nothing
                    Dim rs As New ResultSet
                    For i = 0 To reader.FieldCount - 1
                        rs.Names.Add(reader.GetName(i))
                    Next
                    While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        reader.GetValues(row)
                        rs.Rows.Add(row)
                    End While
                    For i = 0 To reader.FieldCount - 1
                        Dim column = i
                        rs.Kinds.Add(KindOf(reader.GetDataTypeName(i), rs.Rows.Select(Function(r) r(column))))
                    Next
                    rowCount = rs.Rows.Count
                    Return rs
                End Using
            End Using
        Catch ex As SqliteException
            Throw Failure(ex)
        End Try
    End Function

    ' The TDS column kind for a declared SQLite type, or from the values when there is none.
    Function KindOf(declared As String, values As IEnumerable(Of Object)) As Char
        Dim d = If(declared, "").ToUpperInvariant()
        Dim present = values.Where(Function(v) v IsNot Nothing AndAlso Not TypeOf v Is DBNull).ToList()
        Dim kind As Char
        If d.StartsWith("TEXT_") OrElse (d = "" AndAlso present.Any(Function(v) TypeOf v Is String OrElse TypeOf v Is Byte())) Then
            kind = "S"c
        ElseIf Regex.IsMatch(d, "FLOAT|REAL|DOUBLE|DECIMAL|NUMERIC|MONEY") OrElse (d = "" AndAlso present.Any(Function(v) TypeOf v Is Double)) Then
            kind = "F"c
        ElseIf d = "BIT" OrElse (d = "" AndAlso present.Count > 0 AndAlso present.All(Function(v) TypeOf v Is Boolean)) Then
            kind = "B"c
        ElseIf d.Contains("INT") OrElse d = "" Then
            kind = If(d.Contains("BIGINT") OrElse present.Any(Function(v) Math.Abs(CDec(v)) > Integer.MaxValue), "L"c, "I"c)
        Else
            kind = "S"c
        End If
        If kind = "S"c AndAlso present.Any(Function(v) AsText(v).Length > 4000) Then kind = "M"c
        Return kind
    End Function

    Public Function AsText(v As Object) As String
        If TypeOf v Is Byte() Then Return "0x" & BitConverter.ToString(DirectCast(v, Byte())).Replace("-", "")
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    ' SQLite's complaints as the errors SQL Server gives for the same mistakes.
    ReadOnly SqliteErrors As (Pattern As String, Number As Integer, Text As String)() = {
        ("^no such table: (?:\w+\.)?(.+)$", 208, "Invalid object name '{0}'."),
        ("^(?:table|index|view) (.+) already exists$", 2714, "There is already an object named '{0}' in the database."),
        ("^no such column: (.+)$", 207, "Invalid column name '{0}'."),
        ("^near ""(.*)"": syntax error$", 102, "Incorrect syntax near '{0}'."),
        ("values for \d+ columns|has \d+ columns but \d+ values", 213, "Column name or number of supplied values does not match table definition."),
        ("^NOT NULL constraint failed: (\w+)\.(\w+)", 515, "Cannot insert the value NULL into column '{1}', table 'dbo.{0}'; column does not allow nulls. INSERT fails."),
        ("^UNIQUE constraint failed: (\w+)\.", 2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo.{0}'.")}

    Public Function Failure(ex As SqliteException) As SqlFail
        Dim message = ex.Message.Split(ControlChars.Lf).Last().Trim()
        For Each e In SqliteErrors
            Dim m = Regex.Match(message, e.Pattern)
            If m.Success Then
                Dim names = m.Groups.Cast(Of Group)().Skip(1).Select(Function(g) g.Value.Trim("["c, "]"c, """"c, "'"c)).ToArray()
                Return New SqlFail(e.Number, String.Format(e.Text, names), If(e.Number = 102, 15, 16))
            End If
        Next
        Return New SqlFail(50000, message)
    End Function

    ' Runs a T-SQL script (a backup's SQL part) into a data file, in one transaction.
    Public Sub RunScript(dataFile As String, script As String)
        Using cn = Open(dataFile)
            Using tx = cn.BeginTransaction()
                For Each st In SqlText.Split(script)
                    If Regex.IsMatch(st.Text, "^(SET|USE|GO|BEGIN|COMMIT|PRINT)\b", IC) Then Continue For
                    Dim literals As New List(Of String)
                    Dim sql = Unmask(Translate(Mask(st.Text, literals)), literals)
                    Run(cn, sql, 0)
                Next
                tx.Commit()
            End Using
        End Using
    End Sub

    ' The tables of a data file as T-SQL: CREATE TABLE, then one INSERT per row, then the indexes.
    Public Function Dump(dataFile As String) As String
        Dim sb As New StringBuilder
        Using cn = Open(dataFile)
            Dim tables = Run(cn, "SELECT name, sql FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite_%' ORDER BY rowid", 0)
            For Each t In tables.Rows
                Dim name = CStr(t(0)), autoinc = CStr(t(1)).ToUpperInvariant().Contains("AUTOINCREMENT")
                Dim info = Run(cn, "PRAGMA table_info('" & name.Replace("'", "''") & "')", 0)
                Dim cols As New List(Of String), keys As New List(Of String)
                For Each c In info.Rows
                    Dim type = Regex.Replace(CStr(c(2)), "^TEXT_", "", IC)
                    Dim isAuto = autoinc AndAlso CLng(c(5)) > 0 AndAlso type.Equals("INTEGER", StringComparison.OrdinalIgnoreCase)
                    If Regex.IsMatch(type, "^(n?varchar|varbinary)$", IC) Then type &= "(max)"
                    Dim typeMatch = Regex.Match(If(isAuto, "int", type.ToLowerInvariant()), "^(\w+)(.*)$")
                    Dim text = "[" & CStr(c(1)) & "] " & If(typeMatch.Success, "[" & typeMatch.Groups(1).Value & "]" & typeMatch.Groups(2).Value, "[nvarchar](max)")
                    If isAuto Then text &= " IDENTITY(1,1)" Else If CLng(c(5)) > 0 Then keys.Add("[" & CStr(c(1)) & "]")
                    text &= If(CLng(c(3)) <> 0 OrElse isAuto, " NOT NULL", " NULL")
                    If Not TypeOf c(4) Is DBNull Then text &= " DEFAULT " & CStr(c(4))
                    cols.Add(text)
                Next
                If keys.Count > 0 Then cols.Add("PRIMARY KEY (" & String.Join(", ", keys) & ")")
                sb.Append("CREATE TABLE [dbo].[").Append(name).Append("](").Append(vbLf).Append(vbTab)
                sb.Append(String.Join("," & vbLf & vbTab, cols)).Append(vbLf).Append(") ON [PRIMARY]").Append(vbLf)
                Dim names = String.Join(", ", info.Rows.Select(Function(c) "[" & CStr(c(1)) & "]"))
                For Each row In Run(cn, "SELECT * FROM [" & name.Replace("]", "]]") & "]", 0).Rows
                    sb.Append("INSERT [dbo].[").Append(name).Append("] (").Append(names).Append(") VALUES (")
                    sb.Append(String.Join(", ", row.Select(Function(v) Literal(v)))).Append(")").Append(vbLf)
                Next
            Next
            For Each ix In Run(cn, "SELECT sql FROM sqlite_master WHERE type = 'index' AND sql IS NOT NULL", 0).Rows
                sb.Append(CStr(ix(0))).Append(vbLf)
            Next
        End Using
        Return sb.ToString()
    End Function

End Module
