' Stand-in for SQL Server Express: the TDS tokens of a server reply, sent as packets of the agreed size.
Public Class Reply

    ' SQL_Latin1_General_CP1_CI_AS: LCID 0x0409, case/accent/width/kana flags 0xD0, sort id 52.
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    ReadOnly buffer As New MemoryStream
    Dim tokenStart As Long

    Public Sub B(v As Integer)
        buffer.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub U32(v As Long)
        U16(CInt(v And &HFFFF)) : U16(CInt((v >> 16) And &HFFFF))
    End Sub
    Public Sub U64(v As Long)
        U32(v And &HFFFFFFFFL) : U32((v >> 32) And &HFFFFFFFFL)
    End Sub
    Public Sub Bytes(data As Byte())
        buffer.Write(data, 0, data.Length)
    End Sub
    Public Sub BVarChar(s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ' A token with a 2-byte length: the length is filled in by EndToken.
    Sub BeginToken(type As Integer)
        B(type) : tokenStart = buffer.Length : U16(0)
    End Sub

    Sub EndToken()
        Dim length = CInt(buffer.Length - tokenStart - 2)
        buffer.Position = tokenStart : U16(length) : buffer.Position = buffer.Length
    End Sub

    Public Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        BeginToken(&HE3) : B(type) : BVarChar(newValue) : BVarChar(If(oldValue, "")) : EndToken()
    End Sub

    Public Sub CollationChange()
        BeginToken(&HE3) : B(7) : B(Collation.Length) : Bytes(Collation) : B(0) : EndToken()
    End Sub

    ' ERROR (0xAA) or INFO (0xAB): number, state, class, message, server, procedure, line.
    Public Sub Message(isError As Boolean, number As Integer, severity As Integer, text As String, line As Integer)
        BeginToken(If(isError, &HAA, &HAB))
        U32(number) : B(1) : B(severity)
        U16(text.Length) : Bytes(Encoding.Unicode.GetBytes(text))
        BVarChar(HostName & "\SQLEXPRESS") : BVarChar("") : U32(line)
        EndToken()
    End Sub

    Public Sub LoginAck()
        BeginToken(&HAD)
        B(1) : Bytes(New Byte() {&H74, 0, 0, 4}) : BVarChar("Microsoft SQL Server") : Bytes(New Byte() {15, 0, &H7, &HD0})
        EndToken()
    End Sub

    Public Sub Sspi(token As Byte())
        B(&HED) : U16(token.Length) : Bytes(token)
    End Sub

    ' DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF): status (1 more, 2 error, 0x10 count, 0x20 attention).
    Public Sub Done(token As Integer, status As Integer, count As Long)
        B(token) : U16(status) : U16(0) : U64(count)
    End Sub

    Public Sub ReturnStatus(value As Integer)
        B(&H79) : U32(value)
    End Sub

    ' COLMETADATA then one ROW per row: INTN 4/8, BITN, FLTN 8, NVARCHAR(4000) or NVARCHAR(MAX).
    Public Sub Rows(rs As ResultSet)
        B(&H81) : U16(rs.Names.Count)
        For i = 0 To rs.Names.Count - 1
            U32(0) : U16(1)
            Select Case rs.Kinds(i)
                Case "I"c : B(&H26) : B(4)
                Case "L"c : B(&H26) : B(8)
                Case "B"c : B(&H68) : B(1)
                Case "F"c : B(&H6D) : B(8)
                Case "M"c : B(&HE7) : U16(&HFFFF) : Bytes(Collation)
                Case Else : B(&HE7) : U16(8000) : Bytes(Collation)
            End Select
            BVarChar(rs.Names(i))
        Next
        For Each row In rs.Rows
            B(&HD1)
            For i = 0 To rs.Names.Count - 1
                Dim v = row(i), kind = rs.Kinds(i)
                If v Is Nothing OrElse TypeOf v Is DBNull Then
                    If kind = "S"c Then U16(&HFFFF) Else If kind = "M"c Then U64(-1) Else B(0)
                    Continue For
                End If
                Select Case kind
                    Case "I"c : B(4) : U32(Convert.ToInt32(v))
                    Case "L"c : B(8) : U64(Convert.ToInt64(v))
                    Case "B"c : B(1) : B(If(Convert.ToBoolean(v), 1, 0))
                    Case "F"c : B(8) : Bytes(BitConverter.GetBytes(Convert.ToDouble(v, CultureInfo.InvariantCulture)))
                    Case "M"c
                        Dim data = Encoding.Unicode.GetBytes(AsText(v))
                        U64(data.Length)
                        If data.Length > 0 Then U32(data.Length) : Bytes(data)
                        U32(0)
                    Case Else
                        Dim data = Encoding.Unicode.GetBytes(AsText(v))
                        U16(data.Length) : Bytes(data)
                End Select
            Next
        Next
    End Sub

    ' Sends what was written as packets: type, status (1 = last), length, SPID, packet number, window.
    Public Sub Send(stream As Stream, packetSize As Integer, spid As Integer)
        Dim data = buffer.ToArray(), offset = 0, number = 1
        buffer.SetLength(0)
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - offset)
            Dim last = offset + n >= data.Length
            stream.Write(New Byte() {4, If(last, 1, 0), (n + 8) >> 8, (n + 8) And &HFF, spid >> 8, spid And &HFF, number And &HFF, 0}, 0, 8)
            stream.Write(data, offset, n)
            offset += n : number += 1
        Loop Until offset >= data.Length
        stream.Flush()
    End Sub

End Class
