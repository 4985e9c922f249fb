' Stand-in for SQL Server Express: the value of an RPC parameter (TYPE_INFO, then the value) as a .NET value.
' SqlClient sends the nullable types (INTN, BITN, FLTN, DATETIMN, ...), strings, binaries and decimals.
Public Module RpcValue

    Public Function Read(d As Byte(), ByRef p As Integer) As Object
        Dim type = d(p)
        p += 1
        Dim n As Integer
        Select Case type
            Case &H26, &H68, &H6D, &H6F, &H24   ' INTN, BITN, FLTN, DATETIMN, GUID: max length, length
                n = d(p + 1) : p += 2
            Case &H6A, &H6C   ' DECIMALN, NUMERICN: max length, precision, scale, length, sign, magnitude
                Dim scale = d(p + 2)
                n = d(p + 3) : p += 4
                If n = 0 Then Return DBNull.Value
                Dim magnitude(15) As Byte
                Array.Copy(d, p + 1, magnitude, 0, n - 1)
                Dim value As New Decimal(BitConverter.ToInt32(magnitude, 0), BitConverter.ToInt32(magnitude, 4), BitConverter.ToInt32(magnitude, 8), d(p) = 0, scale)
                p += n
                Return value
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD   ' NVARCHAR, NCHAR, VARCHAR, CHAR, VARBINARY, BINARY
                Dim max = BitConverter.ToUInt16(d, p)
                p += If(type = &HA5 OrElse type = &HAD, 2, 7)
                Dim raw As Byte()
                If max = &HFFFF Then
                    raw = ReadPlp(d, p)
                Else
                    n = BitConverter.ToUInt16(d, p) : p += 2
                    raw = If(n = &HFFFF, Nothing, d.Skip(p).Take(n).ToArray())
                    If n <> &HFFFF Then p += n
                End If
                Return Decode(type, raw)
            Case &H63, &H23, &H22   ' NTEXT, TEXT, IMAGE: 4-byte max length, [collation], 4-byte length
                p += If(type = &H22, 4, 9)
                n = BitConverter.ToInt32(d, p) : p += 4
                If n = -1 Then Return DBNull.Value
                p += n
                Return Decode(type, d.Skip(p - n).Take(n).ToArray())
            Case Else
                Throw New SqlFail(8016, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Parameter type 0x" & type.ToString("X2") & " is not supported by the stand-in.")
        End Select
        If n = 0 Then Return DBNull.Value
        Dim v = Fixed(type, d, p, n)
        p += n
        Return v
    End Function

    Function Fixed(type As Byte, d As Byte(), p As Integer, n As Integer) As Object
        Select Case type
            Case &H68 : Return d(p) <> 0
            Case &H24 : Return New Guid(d.Skip(p).Take(16).ToArray())
            Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(d, p)), BitConverter.ToDouble(d, p))
            Case &H6F
                If n = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, p)).AddMinutes(BitConverter.ToUInt16(d, p + 2))
                Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(d, p)).AddMilliseconds(BitConverter.ToUInt32(d, p + 4) * 10.0 / 3)
            Case Else
                Select Case n
                    Case 1 : Return CInt(d(p))
                    Case 2 : Return CInt(BitConverter.ToInt16(d, p))
                    Case 4 : Return BitConverter.ToInt32(d, p)
                    Case Else : Return BitConverter.ToInt64(d, p)
                End Select
        End Select
    End Function

    ' PLP (max types): 8-byte total length (all ones = NULL), then chunks of 4-byte length + data, ending with 0.
    Function ReadPlp(d As Byte(), ByRef p As Integer) As Byte()
        Dim total = BitConverter.ToUInt64(d, p)
        p += 8
        If total = UInt64.MaxValue Then Return Nothing
        Dim data As New MemoryStream
        Do
            Dim n = BitConverter.ToInt32(d, p)
            p += 4
            If n = 0 Then Return data.ToArray()
            data.Write(d, p, n) : p += n
        Loop
    End Function

    Function Decode(type As Byte, raw As Byte()) As Object
        If raw Is Nothing Then Return DBNull.Value
        Select Case type
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(raw)
            Case &HA7, &HAF, &H23 : Return Encoding.GetEncoding(1252).GetString(raw)
            Case Else : Return raw
        End Select
    End Function

End Module
