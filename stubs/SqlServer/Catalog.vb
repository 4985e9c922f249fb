' Stand-in for SQL Server Express: the server catalog, i.e. the databases with their logical and physical
' file names, and the logins. It lives in <data folder>/catalog.txt, one tab-separated line each:
'   DATABASE <name> <data logical> <data physical> <log logical> <log physical>
'   LOGIN <name> <1 enabled | 0 disabled> <password>
' Physical names are kept as the statements gave them (C:\... paths); MapPath gives the real file.
Public Class DbEntry
    Public Name, DataLogical, DataPath, LogLogical, LogPath As String

    Public ReadOnly Property DataFile As String
        Get
            Return Catalog.MapPath(DataPath)
        End Get
    End Property
End Class

Public Class LoginEntry
    Public Name, Password As String
    Public Enabled As Boolean = True
End Class

Public Module Catalog

    ' Every statement and every catalog change runs under this lock, one at a time.
    Public ReadOnly Gate As New Object
    Public ReadOnly Databases As New List(Of DbEntry)
    Public ReadOnly Logins As New List(Of LoginEntry)
    Public DataFolder As String

    ' As the C: drive stand-in does: from "C:\" on, the path continues under CDRIVE_ROOT with "/" for "\".
    Public Function MapPath(windowsPath As String) As String
        Dim i = windowsPath.IndexOf("C:\", StringComparison.OrdinalIgnoreCase)
        If i < 0 Then Return windowsPath
        Dim root = Env("CDRIVE_ROOT", "/").TrimEnd("/"c)
        Return root & "/" & windowsPath.Substring(i + 3).Replace("\"c, "/"c)
    End Function

    Public Function SamePath(a As String, b As String) As Boolean
        Return a <> "" AndAlso b <> "" AndAlso String.Equals(MapPath(a), MapPath(b), StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function FindDb(name As String) As DbEntry
        Return Databases.FirstOrDefault(Function(d) d.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function FindLogin(name As String) As LoginEntry
        Return Logins.FirstOrDefault(Function(l) l.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
    End Function

    ' Database ids as SQL Server numbers them: master 1, user databases from 5 on.
    Public Function DbId(entry As DbEntry) As Integer
        Dim i = Databases.IndexOf(entry)
        Return If(i = 0, 1, i + 4)
    End Function

    Public Sub Load()
        DataFolder = MapPath(Env("SQLSTANDIN_DATA", "C:\Program Files\Microsoft SQL Server\MSSQL\standin"))
        Directory.CreateDirectory(DataFolder)
        Dim file = Path.Combine(DataFolder, "catalog.txt")
        If IO.File.Exists(file) Then
            For Each line In IO.File.ReadAllLines(file, Encoding.UTF8)
                Dim f = line.Split(ControlChars.Tab)
                If f(0) = "DATABASE" AndAlso f.Length >= 6 Then
                    Databases.Add(New DbEntry With {.Name = f(1), .DataLogical = f(2), .DataPath = f(3), .LogLogical = f(4), .LogPath = f(5)})
                ElseIf f(0) = "LOGIN" AndAlso f.Length >= 4 Then
                    Logins.Add(New LoginEntry With {.Name = f(1), .Enabled = f(2) = "1", .Password = String.Join(ControlChars.Tab, f.Skip(3))})
                End If
            Next
        End If
        If FindDb("master") Is Nothing Then
            Databases.Insert(0, New DbEntry With {.Name = "master", .DataLogical = "master", .DataPath = Path.Combine(DataFolder, "master.mdf"),
                                                  .LogLogical = "mastlog", .LogPath = Path.Combine(DataFolder, "mastlog.ldf")})
        End If
        If FindLogin("sa") Is Nothing Then Logins.Add(New LoginEntry With {.Name = "sa", .Password = Env("SQLSTANDIN_SA_PASSWORD", "")})
        Save()
    End Sub

    Public Sub Save()
        Dim lines As New List(Of String)
        For Each d In Databases
            lines.Add(String.Join(ControlChars.Tab, "DATABASE", d.Name, d.DataLogical, d.DataPath, d.LogLogical, d.LogPath))
        Next
        For Each l In Logins
            lines.Add(String.Join(ControlChars.Tab, "LOGIN", l.Name, If(l.Enabled, "1", "0"), l.Password))
        Next
        File.WriteAllLines(Path.Combine(DataFolder, "catalog.txt"), lines, New UTF8Encoding(False))
    End Sub

    ' Creates the folder of a file about to be written.
    Public Sub MakeFolderFor(file As String)
        Dim folder = Path.GetDirectoryName(file)
        If folder <> "" Then Directory.CreateDirectory(folder)
    End Sub

End Module
