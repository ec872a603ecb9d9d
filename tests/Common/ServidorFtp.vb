''' <summary>
''' The FTP server of an update check (frmActualizacion), for one test: vsftpd on 127.0.0.1 at the given port serves a
''' stamp newer than any local one (version.txt) and the given program files ("version nueva"); Destino is the version
''' row's ruta as the programs write it (their folder & "\actualizacion", which the install layout holds), Registro the
''' server's transfer log. After a download the programs start the updater
''' and end (End), which would end the test run: while this lives the updater (out/sys_act_mod) is set aside, so the
''' program takes its own path for a missing updater and the download can be followed.
''' </summary>
Public NotInheritable Class ServidorFtp
    Implements IDisposable

    Public ReadOnly Property Url As String
    Public ReadOnly Property Destino As String
    Public ReadOnly Property Registro As String
    Private ReadOnly m_Ftp As Process
    Private ReadOnly m_Archivos As String()
    Private ReadOnly m_Actualizador As String =
        Path.Combine(Path.GetDirectoryName(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)), "sys_act_mod", "sys_act_mod.exe")

    Public Sub New(Puerto As Integer, ParamArray Archivos As String())
        Dim Dir = Path.Combine(Path.GetTempPath(), "ftp" & Puerto & "-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Dim Raiz = Path.Combine(Dir, "ftp"), Vacio = Path.Combine(Dir, "vacio")
        Url = "ftp://127.0.0.1:" & Puerto & "/" : Registro = Path.Combine(Dir, "vsftpd.log")
        Destino = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "\actualizacion"
        m_Archivos = Archivos
        For Each d In {Raiz, Vacio}
            Directory.CreateDirectory(d)
        Next
        File.WriteAllText(Path.Combine(Raiz, "version.txt"), "2030-01-01 10:00:00")
        For Each a In Archivos
            File.WriteAllText(Path.Combine(Raiz, a), "version nueva")
        Next
        Dim Pasivo = 40000 + (Puerto Mod 100) * 100
        File.WriteAllText(Path.Combine(Dir, "vsftpd.conf"), String.Join(vbLf, {"listen=YES", "listen_address=127.0.0.1", "listen_port=" & Puerto,
            "anonymous_enable=YES", "local_enable=NO", "anon_root=" & Raiz, "ftp_username=daemon", "nopriv_user=nobody",
            "secure_chroot_dir=" & Vacio, "background=NO", "seccomp_sandbox=NO", "pasv_min_port=" & Pasivo, "pasv_max_port=" & (Pasivo + 99),
            "xferlog_enable=YES", "vsftpd_log_file=" & Registro}) & vbLf)
        m_Ftp = Process.Start(New ProcessStartInfo("vsftpd", Path.Combine(Dir, "vsftpd.conf")) With {.UseShellExecute = False})
        If File.Exists(m_Actualizador) Then File.Move(m_Actualizador, m_Actualizador & ".aparte")
        Threading.Thread.Sleep(500)
    End Sub

    ''' <summary>Makes the program's command line empty, as a user starts it (in a test the process is the runner's).</summary>
    Public Shared Sub SinArgumentos(Programa As Type)
        Dim App = Ui.Member(Ui.TypeOfProgram(Programa, "MyProject"), "Application")
        App.GetType().GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            SetValue(App, New ObjectModel.ReadOnlyCollection(Of String)(New String() {}), Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Ftp.Kill()
        For Each a In m_Archivos
            File.Delete(Path.Combine(Destino, a))
        Next
        If File.Exists(m_Actualizador & ".aparte") Then File.Move(m_Actualizador & ".aparte", m_Actualizador)
    End Sub
End Class
