' Looks for executables under a fixed list of subfolders of the application's directory and puts a
' desktop shortcut to each one, then reports how many shortcuts were made.
' CrearAccesosDesdeCarpetas skips folders that don't exist and gathers paths into one list through
' BuscarExeRecursivo. It then passes each path to CrearAccesoDirectoEnEscritorio, which returns
' True only when it writes a new .lnk file.
Imports System.IO
Imports IWshRuntimeLibrary

Module Module1
    Public Sub CrearAccesosDesdeCarpetas()
        Dim basePath As String = My.Application.Info.DirectoryPath
        Dim subCarpetas As New List(Of String) From {"almacen", "contabilidad", "facturacion", "facturcion electronica", "nomina", "configuracion", "seguridad"}
        Dim desktopPath As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim exesEncontrados As New List(Of String)

        ' Recorrer cada subcarpeta
        For Each sub_carpeta In subCarpetas
            Dim fullPath As String = Path.Combine(basePath, sub_carpeta)
            If Directory.Exists(fullPath) Then
                BuscarExeRecursivo(fullPath, exesEncontrados)
            End If
        Next

        ' Crear accesos directos
        Dim creados As Integer = 0
        For Each exe In exesEncontrados
            If CrearAccesoDirectoEnEscritorio(exe, desktopPath) Then creados += 1
        Next

        MessageBox.Show("Se crearon " & creados & " accesos directos en el Escritorio.", "Finalizado", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub BuscarExeRecursivo(carpeta As String, ByRef lista As List(Of String))
        ' AllDirectories also takes executables from nested folders.
        Dim archivos As String() = Directory.GetFiles(carpeta, "*.exe", SearchOption.AllDirectories)
        For Each archivo In archivos
            ' The check uses the lowercased path, so it ignores case, and it drops files such as
            ' App.vshost.exe.
            If Not archivo.ToLower().Contains(".vshost.exe") Then
                lista.Add(archivo)
            End If
        Next
    End Sub

    Private Function CrearAccesoDirectoEnEscritorio(exePath As String, desktopPath As String) As Boolean
        Dim nombreExe As String = Path.GetFileNameWithoutExtension(exePath)
        ' The shortcut is named after the file alone, so almacen\App.exe and nomina\App.exe both
        ' map to App.lnk and only the first is created.
        Dim shortcutPath As String = Path.Combine(desktopPath, nombreExe & ".lnk")

        ' Evitar duplicados
        If File.Exists(shortcutPath) Then Return False

        Dim shell As New WshShell()
        Dim shortcut As IWshShortcut = CType(shell.CreateShortcut(shortcutPath), IWshShortcut)
        shortcut.TargetPath = exePath
        shortcut.WorkingDirectory = Path.GetDirectoryName(exePath)
        ' A value of 1 opens the program in a normal window.
        shortcut.WindowStyle = 1
        shortcut.Description = "Acceso directo a " & nombreExe
        ' The ",0" suffix takes the first icon stored in the executable.
        shortcut.IconLocation = exePath & ",0"
        shortcut.Save()
        Return True
    End Function
End Module
