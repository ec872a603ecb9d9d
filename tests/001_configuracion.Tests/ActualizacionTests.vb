Imports System.IO

''' <summary>
''' CFG-16: Ayuda › Buscar Actualizaciones… compares the version stamp on the FTP server named in the version
''' row with the local one and downloads the newer program. Served here by vsftpd on 127.0.0.1.
''' With the newer program downloaded the form starts the updater (out/sys_act_mod, stubs/sysactmod) and ends the
''' process (End), which would end the test runner: the updater is set aside during the test, so the form takes its
''' own path for a missing updater and what can be followed in-process (the download) is checked.
''' </summary>
Public Class ActualizacionTests
    Private Const Puerto As Integer = 2131

    <Fact>
    Public Sub DescargaLaVersionMasNuevaDelFtp()
        Dim Dir = Path.Combine(Path.GetTempPath(), "cfg16-" & Codigo())
        Dim Raiz = Path.Combine(Dir, "ftp"), Destino = Path.Combine(Dir, "destino"), Vacio = Path.Combine(Dir, "vacio")
        For Each d In {Raiz, Destino, Vacio}
            Directory.CreateDirectory(d)
        Next
        Dim Actualizador = Path.Combine(Path.GetDirectoryName(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)), "sys_act_mod", "sys_act_mod.exe")
        File.WriteAllText(Path.Combine(Raiz, "version.txt"), "2030-01-01 10:00:00")
        File.WriteAllText(Path.Combine(Raiz, "configuracion.exe"), "version nueva")
        File.WriteAllText(Path.Combine(Dir, "vsftpd.conf"), String.Join(vbLf, {"listen=YES", "listen_address=127.0.0.1", "listen_port=" & Puerto,
            "anonymous_enable=YES", "local_enable=NO", "anon_root=" & Raiz, "ftp_username=daemon", "nopriv_user=nobody",
            "secure_chroot_dir=" & Vacio, "background=NO", "seccomp_sandbox=NO", "pasv_min_port=40100", "pasv_max_port=40200"}) & vbLf)
        Dim Ftp = Process.Start(New ProcessStartInfo("vsftpd", Path.Combine(Dir, "vsftpd.conf")) With {.UseShellExecute = False})
        Try
            If File.Exists(Actualizador) Then File.Move(Actualizador, Actualizador & ".aparte")
            Threading.Thread.Sleep(500)
            Dim a = Ui.Run(Sub(r)
                               Dim Mdi = Iniciar()
                               ' Started without arguments, as scripts/start.sh starts it (here the process is the test runner).
                               Dim App = Ui.Member(Ui.TypeOfProgram(Programa, "MyProject"), "Application")
                               App.GetType().GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                   SetValue(App, New ObjectModel.ReadOnlyCollection(Of String)(New String() {}), Nothing)
                               Ejecutar("UPDATE version SET descargando = 'N', ruta_ftp = @p0, usuario_ftp = 'anonymous', password_ftp = 'x', ruta = @p1, nom_exe = 'configuracion' WHERE ide_programa = 18",
                                        "ftp://127.0.0.1:" & Puerto & "/", Destino)
                               Clic(Mdi, "BuscarActualizacionesToolStripMenuItem")
                               For i = 1 To 100
                                   If Not Mdi.MdiChildren.Any() Then Exit For
                                   Ui.Pump(100)
                               Next
                           End Sub, DialogResult.Yes)
            Assert.Contains("Desea buscar Actualizaciones?", a.Messages)
            Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "version.txt")))
            Assert.Equal("version nueva", File.ReadAllText(Path.Combine(Destino, "configuracion.exe")))
        Finally
            Ftp.Kill()
            If File.Exists(Actualizador & ".aparte") Then File.Move(Actualizador & ".aparte", Actualizador)
            Ejecutar("UPDATE version SET descargando = NULL, ruta_ftp = NULL WHERE ide_programa = 18")
        End Try
    End Sub
End Class
