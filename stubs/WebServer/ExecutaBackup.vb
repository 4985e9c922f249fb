' Stands in for the vendor's web servers (update package, backup API, backup files, downloads).
' The backup API's table Executa_backup: loaded on each request from <data>/Executa_backup.tsv into an
' in-memory SQLite database, where the posted SELECT runs. Only one SELECT statement that reads
' Executa_backup and nothing else is run; SQLite's own query plan (EXPLAIN) tells which tables it reads.
'
' Executa_backup.tsv: UTF-8, tab-separated, first line the column names (any order, any subset of
' ID, cnpj_cliente, data_backup, nome_backup, CHAVE_DE_RESTAURACAO, situacao); '\N' is NULL; an empty
' ID is numbered by SQLite; blank lines and lines starting with '#' are skipped. No file: an empty table.
' Text compares without regard to case (COLLATE NOCASE), as a MySQL table does by default.
Public Class RefusedQueryException
    Inherits Exception
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class

Module ExecutaBackup

    Public ReadOnly Columns As String() = {"ID", "cnpj_cliente", "data_backup", "nome_backup", "CHAVE_DE_RESTAURACAO", "situacao"}

    Function RunSelect(dataDir As String, posted As String) As String
        Dim sql = OneStatement(posted)
        If Not Regex.IsMatch(sql, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then Throw New RefusedQueryException("only SELECT statements are accepted")
        Using db As New SqliteConnection("Data Source=:memory:")
            db.Open()
            Execute(db, "CREATE TABLE Executa_backup (ID INTEGER PRIMARY KEY, cnpj_cliente TEXT COLLATE NOCASE, " &
                        "data_backup TEXT COLLATE NOCASE, nome_backup TEXT COLLATE NOCASE, " &
                        "CHAVE_DE_RESTAURACAO TEXT COLLATE NOCASE, situacao TEXT COLLATE NOCASE)")
            Load(db, Path.Combine(dataDir, "Executa_backup.tsv"))
            CheckReadsOnlyTheTable(db, sql)
            Dim rows As New JArray()
            Using cmd As New SqliteCommand(sql, db), rd = cmd.ExecuteReader()
                While rd.Read()
                    Dim row As New JObject()
                    For i = 0 To rd.FieldCount - 1
                        row(rd.GetName(i)) = If(rd.IsDBNull(i), JValue.CreateNull(), New JValue(rd.GetValue(i)))
                    Next
                    rows.Add(row)
                End While
            End Using
            Return rows.ToString(Newtonsoft.Json.Formatting.None)
        End Using
    End Function

    ' The text up to the first ';' outside quotes and comments; anything but blanks, comments and ';' after it is refused.
    Private Function OneStatement(sql As String) As String
        Dim i = 0, endOfFirst = -1
        Do While i < sql.Length
            Dim c = sql(i)
            If c = "'"c OrElse c = """"c OrElse c = "`"c OrElse c = "["c Then
                Dim close = If(c = "["c, "]"c, c)
                Dim j = sql.IndexOf(close, i + 1)
                If j < 0 Then Throw New RefusedQueryException("unterminated quote")
                i = j + 1 ' a doubled quote is two strings side by side here: the same for this scan
                If endOfFirst >= 0 Then Throw New RefusedQueryException("only one statement is accepted")
            ElseIf c = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                Dim j = sql.IndexOf(vbLf, i)
                i = If(j < 0, sql.Length, j + 1)
            ElseIf c = "/"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "*"c Then
                Dim j = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(j < 0, sql.Length, j + 2)
            ElseIf c = ";"c Then
                If endOfFirst < 0 Then endOfFirst = i
                i += 1
            Else
                If endOfFirst >= 0 AndAlso Not Char.IsWhiteSpace(c) Then Throw New RefusedQueryException("only one statement is accepted")
                i += 1
            End If
        Loop
        Return If(endOfFirst >= 0, sql.Substring(0, endOfFirst), sql).Trim()
    End Function

    ' SQLite's plan for the statement may open Executa_backup and its own scratch tables, nothing else.
    Private Sub CheckReadsOnlyTheTable(db As SqliteConnection, sql As String)
        Dim root As Long
        Using cmd As New SqliteCommand("SELECT rootpage FROM sqlite_master WHERE name = 'Executa_backup'", db)
            root = CLng(cmd.ExecuteScalar())
        End Using
        Dim readsIt = False
        Using cmd As New SqliteCommand("EXPLAIN " & sql, db), rd = cmd.ExecuteReader()
            While rd.Read()
                Dim op = CStr(rd("opcode"))
                Select Case op
                    Case "OpenRead", "ReopenIdx"
                        If CLng(rd("p2")) <> root Then Throw New RefusedQueryException("only the table Executa_backup may be read")
                        readsIt = True
                    Case "OpenEphemeral", "OpenAutoindex", "OpenPseudo", "OpenDup", "SorterOpen"
                    Case Else
                        If op.StartsWith("Open") OrElse {"VOpen", "VCreate", "VDestroy", "VUpdate", "ParseSchema", "Destroy", "Clear",
                                                          "CreateBtree", "Insert", "Delete", "IdxInsert", "IdxDelete"}.Contains(op) Then
                            Throw New RefusedQueryException("statement does more than read Executa_backup (" & op & ")")
                        End If
                End Select
            End While
        End Using
        If Not readsIt Then Throw New RefusedQueryException("only SELECTs on Executa_backup are accepted")
    End Sub

    Private Sub Load(db As SqliteConnection, file As String)
        If Not IO.File.Exists(file) Then Return
        Dim lines = IO.File.ReadAllLines(file, Encoding.UTF8)
        If lines.Length = 0 Then Return
        Dim header = lines(0).Split(ControlChars.Tab).Select(Function(h) h.Trim()).ToArray()
        For Each h In header
            If Not Columns.Contains(h, StringComparer.OrdinalIgnoreCase) Then Throw New InvalidDataException(file & ": unknown column '" & h & "'")
        Next
        Using tx = db.BeginTransaction(),
              cmd As New SqliteCommand("INSERT INTO Executa_backup (" & String.Join(", ", header) & ") VALUES (" &
                                       String.Join(", ", header.Select(Function(h, i) "@p" & i)) & ")", db, tx)
            For n = 1 To lines.Length - 1
                Dim line = lines(n).TrimEnd(ControlChars.Cr)
                If line.Trim() = "" OrElse line.StartsWith("#") Then Continue For
                Dim fields = line.Split(ControlChars.Tab)
                cmd.Parameters.Clear()
                For i = 0 To header.Length - 1
                    Dim v As Object = If(i < fields.Length, fields(i), "")
                    If CStr(v) = "\N" OrElse (CStr(v) = "" AndAlso header(i).Equals("ID", StringComparison.OrdinalIgnoreCase)) Then v = DBNull.Value
                    cmd.Parameters.AddWithValue("@p" & i, v)
                Next
                cmd.ExecuteNonQuery()
            Next
            tx.Commit()
        End Using
    End Sub

    Private Sub Execute(db As SqliteConnection, sql As String)
        Using cmd As New SqliteCommand(sql, db)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
