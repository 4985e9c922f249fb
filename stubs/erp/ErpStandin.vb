' Stands in for the ERP's programs (Allerel_SistemasGESTOR.exe, UpdateBanco.exe) that the installer starts
' after an update: it only leaves a trace that it started. It appends one line, its name (the file name it was
' started as), the local time and its arguments, to the file named by ERP_TRACE (default /tmp/erp-trace.log).
Module ErpStandin
    Function Main(args As String()) As Integer
        ' Mono keeps a Windows path as the program was started with it (C:\...\X.exe): take the name after either separator.
        Dim name = IO.Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location.Split("/"c, "\"c).Last())
        Dim trace = Environment.GetEnvironmentVariable("ERP_TRACE")
        If String.IsNullOrEmpty(trace) Then trace = "/tmp/erp-trace.log"
        Dim line = name & vbTab & DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss.fffzzz") & vbTab & String.Join(" ", args)
        Dim bytes = Text.Encoding.UTF8.GetBytes(line.TrimEnd() & vbLf)
        ' The installer starts two of these at once: a lock on the file's first byte keeps their lines whole.
        For tentativa = 1 To 250
            Try
                Using fs As New IO.FileStream(trace, IO.FileMode.OpenOrCreate, IO.FileAccess.Write, IO.FileShare.ReadWrite)
                    fs.Lock(0, 1)
                    fs.Seek(0, IO.SeekOrigin.End)
                    fs.Write(bytes, 0, bytes.Length)
                    fs.Flush()
                    fs.Unlock(0, 1)
                End Using
                Return 0
            Catch ex As IO.IOException
                Threading.Thread.Sleep(20)
            End Try
        Next
        Return 1
    End Function
End Module
