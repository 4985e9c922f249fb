' Stand-in for the Windows Script Host object model (IWshRuntimeLibrary) and the WScript.Shell
' COM object that CreateObject("Wscript.Shell") makes: only the members the installer calls. A
' shortcut's Save really writes a .lnk file (Shell Link format, target kept as its relative path).
Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property TargetPath As String
        Property WorkingDirectory As String
        Property Description As String
        Property WindowStyle As Integer
        Property IconLocation As String
        ReadOnly Property FullName As String
        Sub Save()
    End Interface

    Public Class WshCollection
        Public Function Item(ByRef index As Object) As Object
            Dim nome As String = CStr(index)
            Dim pasta As Environment.SpecialFolder
            If [Enum].TryParse(nome, True, pasta) Then Return Environment.GetFolderPath(pasta)
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), nome)
        End Function
    End Class

    <ComVisible(True), ProgId("WScript.Shell")>
    Public Class WshShell
        Public ReadOnly Property SpecialFolders As New WshCollection

        Public Function ExpandEnvironmentStrings(texto As String) As String
            Return Environment.ExpandEnvironmentVariables(texto)
        End Function

        Public Function CreateShortcut(caminho As String) As Object
            Return New WshShortcut(caminho)
        End Function
    End Class

    Public Class WshShortcut
        Implements IWshShortcut

        Public Sub New(caminho As String)
            FullName = caminho
        End Sub

        Public Property TargetPath As String = "" Implements IWshShortcut.TargetPath
        Public Property WorkingDirectory As String = "" Implements IWshShortcut.WorkingDirectory
        Public Property Description As String = "" Implements IWshShortcut.Description
        Public Property WindowStyle As Integer = 1 Implements IWshShortcut.WindowStyle
        Public Property IconLocation As String = "" Implements IWshShortcut.IconLocation
        Public ReadOnly Property FullName As String Implements IWshShortcut.FullName

        ' Header (76 bytes), then the StringData the flags announce: name, relative path, working
        ' folder and icon location, each a character count and UTF-16 text.
        Public Sub Save() Implements IWshShortcut.Save
            Const HasName = &H4, HasRelativePath = &H8, HasWorkingDir = &H10, HasIconLocation = &H40, IsUnicode = &H80
            Using w As New BinaryWriter(File.Create(FullName))
                w.Write(&H4C)
                w.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray())
                w.Write(HasName Or HasRelativePath Or HasWorkingDir Or HasIconLocation Or IsUnicode)
                w.Write(0) ' file attributes
                w.Write(New Byte(23) {}) ' creation, access and write times
                w.Write(0) ' file size
                w.Write(0) ' icon index
                w.Write(WindowStyle)
                w.Write(New Byte(11) {}) ' hot key and reserved
                For Each texto In {Description, TargetPath, WorkingDirectory, IconLocation}
                    w.Write(CShort(texto.Length))
                    w.Write(Encoding.Unicode.GetBytes(texto))
                Next
                w.Write(0) ' terminal block
            End Using
        End Sub
    End Class

End Namespace
