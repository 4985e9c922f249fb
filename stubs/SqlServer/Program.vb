' Stand-in for SQL Server Express (instance SQLEXPRESS): start-up, the SQL Browser and the TCP listener.
'
'   mono SqlServerStandin.exe                        serve (Browser on UDP 1434, TDS on TCP)
'   mono SqlServerStandin.exe --backup <file.bak> <LogicalData> <LogicalLog> [sql-file]
'                                                     write a backup in the stand-in's format (see Backup.vb)
'
' Environment: SQLSTANDIN_PORT (TCP port, 1433), SQLSTANDIN_BROWSER_PORT (UDP port, 1434),
' SQLSTANDIN_SA_PASSWORD (first password of sa, empty = no SQL login until one is set),
' SQLSTANDIN_DATA (catalog folder), CDRIVE_ROOT (folder that stands for C:\, "/").
Public Module Program

    Public ReadOnly HostName As String = Dns.GetHostName()
    Public Const Version As String = "15.0.2000.5"
    Public ReadOnly VersionText As String =
        "Microsoft SQL Server 2019 (RTM) - " & Version & " (X64) " & vbLf & vbTab & "Sep 24 2019 13:48:23 " & vbLf &
        vbTab & "Copyright (C) 2019 Microsoft Corporation" & vbLf & vbTab & "Express Edition (64-bit) (stand-in)" & vbLf

    Public Function Env(name As String, fallback As String) As String
        Dim v = Environment.GetEnvironmentVariable(name)
        Return If(String.IsNullOrEmpty(v), fallback, v)
    End Function

    Public Sub Log(text As String)
        SyncLock Console.Out
            Console.WriteLine(Date.Now.ToString("HH:mm:ss.fff") & " " & text)
        End SyncLock
    End Sub

    Function Main(args As String()) As Integer
        If args.Length >= 4 AndAlso args(0) = "--backup" Then Return WriteBackupFromCommandLine(args)
        Catalog.Load()
        Dim port = CInt(Env("SQLSTANDIN_PORT", "1433"))
        Dim browser As New Thread(Sub() RunBrowser(port, CInt(Env("SQLSTANDIN_BROWSER_PORT", "1434")))) With {.IsBackground = True}
        browser.Start()
        RunListener(port)
        Return 0
    End Function

    ' --backup <file.bak> <LogicalData> <LogicalLog> [sql-file]: the files get the physical names that
    ' a SQL Server 2019 Express would record.
    Function WriteBackupFromCommandLine(args As String()) As Integer
        Const Folder = "C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\"
        Dim bak As New BackupFile
        bak.Files.Add(New BackupFile.Entry With {.Type = "D", .Logical = args(2), .Physical = Folder & args(2) & ".mdf"})
        bak.Files.Add(New BackupFile.Entry With {.Type = "L", .Logical = args(3), .Physical = Folder & args(3) & ".ldf"})
        bak.Sql = If(args.Length > 4, File.ReadAllText(args(4)), "")
        MakeFolderFor(MapPath(args(1)))
        bak.Write(MapPath(args(1)))
        Console.WriteLine("backup written: " & args(1))
        Return 0
    End Function

    ' SQL Server Resolution Protocol: 02/03 (all instances) or 04 + instance name answer 05, length, text.
    Sub RunBrowser(tcpPort As Integer, udpPort As Integer)
        Dim answer = "ServerName;" & HostName & ";InstanceName;SQLEXPRESS;IsClustered;No;Version;" & Version & ";tcp;" & tcpPort & ";;"
        Dim text = Encoding.ASCII.GetBytes(answer)
        Dim packet = New Byte() {5, CByte(text.Length And &HFF), CByte(text.Length >> 8)}.Concat(text).ToArray()
        Dim udp As New UdpClient(New IPEndPoint(IPAddress.Any, udpPort))
        Log("SQL Browser on UDP " & udpPort)
        Do
            Try
                Dim remote As IPEndPoint = Nothing
                Dim request = udp.Receive(remote)
                If request.Length = 0 Then Continue Do
                Dim instance = Encoding.ASCII.GetString(request, 1, request.Length - 1).TrimEnd(ChrW(0))
                If request(0) = 2 OrElse request(0) = 3 OrElse
                   (request(0) = 4 AndAlso instance.Equals("SQLEXPRESS", StringComparison.OrdinalIgnoreCase)) Then
                    udp.Send(packet, packet.Length, remote)
                End If
            Catch ex As SocketException
            End Try
        Loop
    End Sub

    ' TDS on every address (IPv6 and IPv4 where the system allows both), one thread per connection.
    Sub RunListener(port As Integer)
        Dim listener As New TcpListener(IPAddress.IPv6Any, port)
        Try
            listener.Server.DualMode = True
        Catch ex As Exception
            listener = New TcpListener(IPAddress.Any, port)
        End Try
        listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        listener.Start()
        Log("SQL Server Express stand-in on TCP " & port & ", data in " & Catalog.DataFolder)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim connection As New TdsConnection(client)
            Dim worker As New Thread(AddressOf connection.Run) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

End Module
