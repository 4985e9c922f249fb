' Stand-in for SQL Server Express: the server's half of Windows authentication. The client's SPNEGO token
' holds an NTLM NEGOTIATE; the answer is a SPNEGO NegTokenResp holding an NTLM CHALLENGE; the client's
' AUTHENTICATE is accepted as it comes (only the user name is taken from it).
Public Module Ntlm

    ReadOnly Signature As Byte() = Encoding.ASCII.GetBytes("NTLMSSP" & ChrW(0))
    ReadOnly NtlmOid As Byte() = {&H2B, 6, 1, 4, 1, &H82, &H37, 2, 2, &HA}   ' 1.3.6.1.4.1.311.2.2.10
    ReadOnly Random As Security.Cryptography.RandomNumberGenerator = Security.Cryptography.RandomNumberGenerator.Create()

    ' Where the NTLM message of a type (1, 2, 3) starts inside a token, -1 when it is not there.
    Function Find(token As Byte(), messageType As Integer) As Integer
        For i = 0 To token.Length - 12
            If token(i) = &H4E AndAlso token(i + 8) = messageType AndAlso token.Skip(i).Take(8).SequenceEqual(Signature) Then Return i
        Next
        Return -1
    End Function

    ' The SPNEGO answer to a NEGOTIATE: flags are the client's less OEM, plus TARGET_TYPE_DOMAIN and TARGET_INFO.
    Public Function Challenge(token As Byte()) As Byte()
        Dim at = Find(token, 1)
        If at < 0 Then Return Nothing
        Dim flags = (BitConverter.ToUInt32(token, at + 12) And Not 2UI) Or &H10000UI Or &H800000UI
        Dim domain = "WORKGROUP", computer = HostName.Split("."c)(0).ToUpperInvariant()
        Dim info As New MemoryStream
        Dim pair = Sub(id As Integer, value As Byte())
                       info.Write(BitConverter.GetBytes(CUShort(id)), 0, 2)
                       info.Write(BitConverter.GetBytes(CUShort(value.Length)), 0, 2)
                       info.Write(value, 0, value.Length)
                   End Sub
        pair(2, Encoding.Unicode.GetBytes(domain))                      ' MsvAvNbDomainName
        pair(1, Encoding.Unicode.GetBytes(computer))                    ' MsvAvNbComputerName
        pair(4, Encoding.Unicode.GetBytes(domain.ToLowerInvariant()))   ' MsvAvDnsDomainName
        pair(3, Encoding.Unicode.GetBytes(HostName.ToLowerInvariant())) ' MsvAvDnsComputerName
        pair(7, BitConverter.GetBytes(Date.UtcNow.ToFileTimeUtc()))     ' MsvAvTimestamp
        pair(0, New Byte() {})                                          ' MsvAvEOL
        Dim target = Encoding.Unicode.GetBytes(domain), targetInfo = info.ToArray()
        Dim serverChallenge(7) As Byte
        Random.GetBytes(serverChallenge)
        Dim message As New MemoryStream
        For Each part In {Signature, BitConverter.GetBytes(2), Field(target.Length, 56), BitConverter.GetBytes(flags), serverChallenge,
                          New Byte(7) {}, Field(targetInfo.Length, 56 + target.Length), New Byte() {10, 0, &H63, &H45, 0, 0, 0, 15}, target, targetInfo}
            message.Write(part, 0, part.Length)
        Next
        ' NegTokenResp: negState accept-incomplete, supportedMech NTLM, responseToken the CHALLENGE.
        Dim body = Der(&HA0, Der(&HA, New Byte() {1})).Concat(Der(&HA1, Der(6, NtlmOid))).Concat(Der(&HA2, Der(4, message.ToArray())))
        Return Der(&HA1, Der(&H30, body.ToArray()))
    End Function

    ' A security buffer: length, maximum length, offset.
    Function Field(length As Integer, offset As Integer) As Byte()
        Return BitConverter.GetBytes(CUShort(length)).Concat(BitConverter.GetBytes(CUShort(length))).Concat(BitConverter.GetBytes(offset)).ToArray()
    End Function

    Function Der(tag As Byte, content As Byte()) As Byte()
        Dim n = content.Length
        Dim head = If(n < 128, New Byte() {tag, n}, If(n < 256, New Byte() {tag, &H81, n}, New Byte() {tag, &H82, n >> 8, n And &HFF}))
        Return head.Concat(content).ToArray()
    End Function

    ' DOMAIN\user from an AUTHENTICATE message (domain and user fields at offsets 28 and 36, flags at 60).
    Public Function UserName(token As Byte()) As String
        Dim at = Find(token, 3)
        If at < 0 Then Return Nothing
        Dim encoding = If((BitConverter.ToUInt32(token, at + 60) And 1UI) <> 0, Text.Encoding.Unicode, Text.Encoding.ASCII)
        Dim field = Function(o As Integer) encoding.GetString(token, at + BitConverter.ToInt32(token, at + o + 4), BitConverter.ToUInt16(token, at + o))
        Dim domain = field(28), user = field(36)
        Return If(domain = "", user, domain & "\" & user)
    End Function

End Module
