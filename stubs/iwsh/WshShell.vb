' Stand-in for the Windows Script Host object model's shortcut objects (IWshRuntimeLibrary, a Windows COM library):
' WshShell.CreateShortcut gives a shortcut whose Save writes a small desktop-entry text file at the shortcut's path.

Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        ReadOnly Property FullName As String
        Property TargetPath As String
        Property WorkingDirectory As String
        Property Description As String
        Property IconLocation As String
        Property WindowStyle As Integer
        Sub Save()
    End Interface

    Public Class WshShell
        ''' <summary>A shortcut to be written at pathLink by its Save (nothing is written before).</summary>
        Public Function CreateShortcut(pathLink As String) As Object
            Return New WshShortcut(pathLink)
        End Function
    End Class

    Public Class WshShortcut
        Implements IWshShortcut

        Public Sub New(fullName As String)
            _FullName = fullName
        End Sub

        Public ReadOnly Property FullName As String Implements IWshShortcut.FullName
        Public Property TargetPath As String = "" Implements IWshShortcut.TargetPath
        Public Property WorkingDirectory As String = "" Implements IWshShortcut.WorkingDirectory
        Public Property Description As String = "" Implements IWshShortcut.Description
        Public Property IconLocation As String = "" Implements IWshShortcut.IconLocation
        Public Property WindowStyle As Integer = 1 Implements IWshShortcut.WindowStyle

        Public Sub Save() Implements IWshShortcut.Save
            Dim dir As String = Path.GetDirectoryName(FullName)
            If Not String.IsNullOrEmpty(dir) Then Directory.CreateDirectory(dir)
            Dim sb As New StringBuilder()
            sb.AppendLine("[Desktop Entry]")
            sb.AppendLine("Type=Application")
            sb.AppendLine("Name=" & Path.GetFileNameWithoutExtension(FullName))
            sb.AppendLine("Comment=" & Description)
            sb.AppendLine("Exec=mono """ & TargetPath & """")
            sb.AppendLine("Path=" & WorkingDirectory)
            sb.AppendLine("Icon=" & IconLocation)
            sb.AppendLine("X-WindowStyle=" & WindowStyle)
            File.WriteAllText(FullName, sb.ToString(), New UTF8Encoding(False))
        End Sub
    End Class

End Namespace
