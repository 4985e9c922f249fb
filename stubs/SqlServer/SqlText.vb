' Stand-in for SQL Server Express: T-SQL text handling. A batch is split into statements, string literals
' are masked while statements are rewritten, and @parameters are replaced by literals.
Public Class Statement
    Public Text As String
    Public Line As Integer
End Class

Public Module SqlText

    ' A name: [bracketed], "quoted", N'literal' (a substituted parameter) or a bare word.
    Public Const NamePattern As String = "(\[(?:[^\]]|\]\])*\]|""[^""]*""|N?'(?:[^']|'')*'|[\w@#$]+)"
    Public Const LiteralPattern As String = "(N?'(?:[^']|'')*')"
    Const Opts As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    ReadOnly SplitWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "USE", "SET", "CREATE", "DROP", "ALTER", "RESTORE", "BACKUP", "INSERT", "DELETE", "UPDATE", "SELECT",
        "EXEC", "EXECUTE", "SP_PASSWORD", "DECLARE", "TRUNCATE", "BEGIN", "COMMIT", "ROLLBACK", "PRINT"}
    ReadOnly LineStart As New Regex("\G[ \t\r]*([A-Za-z_]+)([ \t\r]*(?=\n|$))?")

    Public Function Matches(text As String, pattern As String, ByRef m As Match) As Boolean
        m = Regex.Match(text, "^\s*" & pattern, Opts)
        Return m.Success
    End Function

    ' Statements end at ";", at "GO" alone on a line, and before a line whose first word starts a
    ' statement (outside parentheses). Comments are dropped, line breaks kept for line numbers.
    Public Function Split(batch As String) As List(Of Statement)
        Dim list As New List(Of Statement), cur As New StringBuilder
        Dim line = 1, startLine = 1, depth = 0, i = 0, atLineStart = True
        Dim flush = Sub()
                        Dim text = cur.ToString()
                        If text.Trim() <> "" Then
                            Dim lead = text.Length - text.TrimStart().Length
                            list.Add(New Statement With {.Text = text.Trim(), .Line = startLine + text.Substring(0, lead).Count(Function(ch) ch = vbLf)})
                        End If
                        cur.Clear() : startLine = line
                    End Sub
        While i < batch.Length
            If atLineStart Then
                atLineStart = False
                Dim m = LineStart.Match(batch, i)
                If m.Success AndAlso depth = 0 Then
                    Dim word = m.Groups(1).Value
                    If word.Equals("GO", StringComparison.OrdinalIgnoreCase) AndAlso m.Groups(2).Success Then
                        flush() : i += m.Length : Continue While
                    ElseIf SplitWords.Contains(word) AndAlso StartsStatement(word, cur.ToString()) Then
                        flush()
                    End If
                End If
            End If
            Dim c = batch(i)
            Dim nextC = If(i + 1 < batch.Length, batch(i + 1), ChrW(0))
            If c = "'"c OrElse c = "["c OrElse c = """"c Then
                Dim piece = batch.Substring(i, QuotedEnd(batch, i) - i)
                cur.Append(piece) : line += piece.Count(Function(ch) ch = vbLf) : i += piece.Length
                Continue While
            ElseIf c = "-"c AndAlso nextC = "-"c Then
                While i < batch.Length AndAlso batch(i) <> vbLf : i += 1 : End While
                Continue While
            ElseIf c = "/"c AndAlso nextC = "*"c Then
                Dim j = batch.IndexOf("*/", i + 2)
                If j < 0 Then j = batch.Length - 2
                Dim lines = batch.Substring(i, j + 2 - i).Count(Function(ch) ch = vbLf)
                cur.Append(" "c).Append(vbLf, lines) : line += lines : i = j + 2
                Continue While
            ElseIf c = ";"c Then
                flush() : depth = 0 : i += 1 : Continue While
            End If
            If c = "("c Then depth += 1
            If c = ")"c Then depth = Math.Max(0, depth - 1)
            If c = vbLf Then line += 1 : atLineStart = True
            cur.Append(c) : i += 1
        End While
        flush()
        Return list
    End Function

    ' Whether a statement keyword at the start of a line begins a new statement, given the text so far.
    Function StartsStatement(word As String, sofar As String) As Boolean
        Dim head = sofar.Trim()
        If head = "" Then Return False
        Dim startsWith = Function(w As String) Regex.IsMatch(head, "^" & w & "\b", RegexOptions.IgnoreCase)
        Select Case word.ToUpperInvariant()
            Case "SELECT", "EXEC", "EXECUTE"
                If startsWith("INSERT") AndAlso Not Regex.IsMatch(head, "\bVALUES\b", RegexOptions.IgnoreCase) Then Return False
                If Regex.IsMatch(head, "\b(UNION|ALL|EXCEPT|INTERSECT|AS)$", RegexOptions.IgnoreCase) OrElse startsWith("WITH") Then Return False
            Case "SET"
                If startsWith("UPDATE") AndAlso Not Regex.IsMatch(head, "\bSET\b", RegexOptions.IgnoreCase) Then Return False
            Case "INSERT", "UPDATE", "DELETE"
                If startsWith("WITH") Then Return False
        End Select
        Return True
    End Function

    ' The end of a 'literal', [name] or "name" starting at i (a doubled closing character is escaped).
    Function QuotedEnd(text As String, i As Integer) As Integer
        Dim close = If(text(i) = "["c, "]"c, text(i)), j = i + 1
        While j < text.Length
            If text(j) = close Then
                If j + 1 < text.Length AndAlso text(j + 1) = close Then j += 1 Else Return j + 1
            End If
            j += 1
        End While
        Return text.Length
    End Function

    ' Replaces each string literal by a marker (U+E000 index U+E001) so that rewriting cannot touch it.
    Public Function Mask(text As String, literals As List(Of String)) As String
        Dim sb As New StringBuilder, i = 0
        While i < text.Length
            Dim c = text(i)
            If c = "'"c OrElse c = "["c OrElse c = """"c Then
                Dim piece = text.Substring(i, QuotedEnd(text, i) - i)
                If c = "'"c Then
                    sb.Append(ChrW(&HE000)).Append(literals.Count).Append(ChrW(&HE001)) : literals.Add(piece)
                Else
                    sb.Append(piece)
                End If
                i += piece.Length
            Else
                sb.Append(c) : i += 1
            End If
        End While
        Return sb.ToString()
    End Function

    Public Function Unmask(text As String, literals As List(Of String)) As String
        Return Regex.Replace(text, "\uE000(\d+)\uE001", Function(m) literals(CInt(m.Groups(1).Value)))
    End Function

    ' Replaces @name (not @@name, not inside literals or brackets) by the value's literal.
    Public Function Substitute(text As String, values As Dictionary(Of String, String)) As String
        If values.Count = 0 OrElse text.IndexOf("@"c) < 0 Then Return text
        Dim literals As New List(Of String)
        Dim masked = Regex.Replace(Mask(text, literals), "(?<![\w@#$])@[\w#$]+",
            Function(m)
                Dim value As String = Nothing
                Return If(values.TryGetValue(m.Value, value), value, m.Value)
            End Function)
        Return Unmask(masked, literals)
    End Function

    ' The @variables a statement uses: not @@functions, nor those in literals, nor "@name =" arguments.
    Public Function Variables(text As String) As IEnumerable(Of String)
        Return Regex.Matches(Mask(text, New List(Of String)), "(?<![\w@#$\[])@[\w#$]+(?![\w#$]|\s*=)").Cast(Of Match)().Select(Function(m) m.Value)
    End Function

    ' The T-SQL literal of a value.
    Public Function Literal(value As Object) As String
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return "NULL"
        If TypeOf value Is String OrElse TypeOf value Is Guid Then Return "N'" & value.ToString().Replace("'", "''") & "'"
        If TypeOf value Is Boolean Then Return If(CBool(value), "1", "0")
        If TypeOf value Is Date Then Return "'" & CDate(value).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture) & "'"
        If TypeOf value Is Byte() Then Return "0x" & BitConverter.ToString(DirectCast(value, Byte())).Replace("-", "")
        If TypeOf value Is Double Then Return CDbl(value).ToString("R", CultureInfo.InvariantCulture)
        Return Convert.ToString(value, CultureInfo.InvariantCulture)
    End Function

    ' The value of a name or literal: [a]]b] gives a]b, N'it''s' gives it's.
    Public Function Unquote(token As String) As String
        token = token.Trim()
        If token.StartsWith("[") AndAlso token.EndsWith("]") Then Return token.Substring(1, token.Length - 2).Replace("]]", "]")
        If token.StartsWith("""") AndAlso token.EndsWith("""") AndAlso token.Length >= 2 Then Return token.Substring(1, token.Length - 2)
        If token.StartsWith("N'", StringComparison.OrdinalIgnoreCase) Then token = token.Substring(1)
        If token.StartsWith("'") AndAlso token.EndsWith("'") AndAlso token.Length >= 2 Then Return token.Substring(1, token.Length - 2).Replace("''", "'")
        Return token
    End Function

End Module
