' Stand-in for the product's updater sys_act_mod.exe, a separate program that is not in the repository.
' frmActualizacion (001, 002, 003, 007, 008, 009, 011) downloads the newer program by FTP into the folder of
' version.ruta as <version.nom_exe>.exe, then starts <exe dir>\..\sys_act_mod\sys_act_mod.exe with the one argument
' "*<installed exe path>*<version.ruta>*sys_apolo.gdb" and ends. This stand-in does only what the callers need:
' it waits for the caller to end, copies the downloaded program over the installed one and starts it again.
Module Program
    Function Main(args As String()) As Integer
        ' The callers pass no quotes, so a path with spaces arrives split in several arguments.
        Dim Partes = String.Join(" ", args).Split("*"c).Where(Function(p) p.Trim() <> "").ToArray()
        If Partes.Length < 2 Then
            Console.Error.WriteLine("uso: sys_act_mod *<programa instalado>*<carpeta de la descarga>*<catalogo>")
            Return 2
        End If
        Dim Instalado = Ruta(Partes(0)), Carpeta = Ruta(Partes(1))
        Dim Nuevo = Path.Combine(Carpeta, Path.GetFileName(Instalado))
        If Not File.Exists(Nuevo) Then
            ' The download is named by version.nom_exe: take the newest program in the folder.
            Nuevo = New DirectoryInfo(Carpeta).GetFiles("*.exe").OrderByDescending(Function(f) f.LastWriteTime).Select(Function(f) f.FullName).FirstOrDefault()
        End If
        If Nuevo Is Nothing Then
            Console.Error.WriteLine("sys_act_mod: no hay programa descargado en " & Carpeta)
            Return 1
        End If
        Dim Limite = DateTime.Now.AddMinutes(2)
        While EnEjecucion(Instalado) AndAlso DateTime.Now < Limite
            Threading.Thread.Sleep(250)
        End While
        File.Copy(Nuevo, Instalado, True)
        Process.Start(New ProcessStartInfo(Instalado) With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(Instalado)})
        Return 0
    End Function

    ''' <summary>The callers write Windows paths (backslashes); elsewhere they become the system's separator.</summary>
    Private Function Ruta(p As String) As String
        p = p.Trim()
        If Path.DirectorySeparatorChar <> "\"c Then p = p.Replace("\"c, Path.DirectorySeparatorChar)
        Return Path.GetFullPath(p)
    End Function

    ''' <summary>
    ''' Whether another process runs the program: its command line names the program's path, or (under Mono, where the
    ''' process is mono and may have been started in the program's folder) it is the caller, our parent, naming the file.
    ''' </summary>
    Private Function EnEjecucion(Programa As String) As Boolean
        Dim Yo = Process.GetCurrentProcess().Id, Padre = -1
        If File.Exists("/proc/self/stat") Then
            Dim Estado = File.ReadAllText("/proc/self/stat")
            Padre = CInt(Estado.Substring(Estado.LastIndexOf(")"c) + 2).Split(" "c)(1))
        End If
        For Each p In Process.GetProcesses()
            If p.Id = Yo Then Continue For
            Try
                Dim Linea = If(File.Exists("/proc/" & p.Id & "/cmdline"), File.ReadAllText("/proc/" & p.Id & "/cmdline"), p.MainModule.FileName)
                If Linea.IndexOf(Programa, StringComparison.OrdinalIgnoreCase) >= 0 Then Return True
                If p.Id = Padre AndAlso Linea.IndexOf(Path.GetFileName(Programa), StringComparison.OrdinalIgnoreCase) >= 0 Then Return True
            Catch
            End Try
        Next
        Return False
    End Function
End Module
