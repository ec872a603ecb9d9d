Imports System.IO

''' <summary>
''' ALM-42: Ayuda › Buscar Actualizaciones compares the version stamp on the FTP server named in the program's version
''' row (14) with the local one and downloads the newer program; served by vsftpd on 127.0.0.1. With the program
''' downloaded the form starts the updater (out/sys_act_mod) and ends the process (End), which would end the test
''' runner: the updater is set aside during the test, so the form takes its path for a missing updater.
''' </summary>
Public Class ActualizacionTests
    Private Const Puerto As Integer = 2134

    <Fact>
    Public Sub BuscarActualizaciones_DescargaLaVersionMasNueva()
        Sesion.Iniciar()
        Dim n = Unico()
        Dim Dir = Path.Combine(Path.GetTempPath(), "alm42-" & n)
        Dim Raiz = Path.Combine(Dir, "ftp"), Destino = Path.Combine(Dir, "destino"), Vacio = Path.Combine(Dir, "vacio")
        For Each d In {Raiz, Destino, Vacio}
            Directory.CreateDirectory(d)
        Next
        Dim Actualizador = Path.Combine(Path.GetDirectoryName(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)), "sys_act_mod", "sys_act_mod.exe")
        File.WriteAllText(Path.Combine(Raiz, "version.txt"), "2030-01-01 10:00:00")
        File.WriteAllText(Path.Combine(Raiz, "almacen.exe"), "version nueva " & n)
        File.WriteAllText(Path.Combine(Dir, "vsftpd.conf"), String.Join(vbLf, {"listen=YES", "listen_address=127.0.0.1", "listen_port=" & Puerto,
            "anonymous_enable=YES", "local_enable=NO", "anon_root=" & Raiz, "ftp_username=daemon", "nopriv_user=nobody",
            "secure_chroot_dir=" & Vacio, "background=NO", "seccomp_sandbox=NO", "pasv_min_port=40300", "pasv_max_port=40400"}) & vbLf)
        Dim Ftp = Process.Start(New ProcessStartInfo("vsftpd", Path.Combine(Dir, "vsftpd.conf")) With {.UseShellExecute = False})
        Try
            If File.Exists(Actualizador) Then File.Move(Actualizador, Actualizador & ".aparte")
            Threading.Thread.Sleep(500)
            Ejecutar("INSERT INTO version (ide_programa, nom_programa, ver_instalada) SELECT 14, 'Almacen', '1.0.0' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM version WHERE ide_programa = 14)")
            Ejecutar("UPDATE version SET descargando = 'N', ruta_ftp = 'ftp://127.0.0.1:" & Puerto & "/', usuario_ftp = 'anonymous', password_ftp = 'x', ruta = '" & Destino & "', nom_exe = 'almacen' WHERE ide_programa = 14")
            Dim a = Ui.Run(Sub(r)
                               ' Started without arguments, as the program is started (here the process is the test runner).
                               Dim App = Ui.Member(Ui.TypeOfProgram(GetType(mdisysalmacen), "MyProject"), "Application")
                               App.GetType().GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                   SetValue(App, New ObjectModel.ReadOnlyCollection(Of String)(New String() {}), Nothing)
                               Dim m = Frm.mdisysalmacen
                               Assert.NotEqual(IntPtr.Zero, m.Handle)
                               Ui.Item(m, "BuscarActualizacionesToolStripMenuItem").PerformClick()
                               ' The window opens as a child of the main form, which is not shown (its Load ends at the licence
                               ' check): it is moved to a shown stand-in parent, where it runs as on the main form.
                               Dim f = m.MdiChildren.Single()
                               Abrir(f)
                               For i = 1 To 100
                                   If f.IsDisposed OrElse Not f.Visible Then Exit For
                                   Ui.Pump(100)
                               Next
                           End Sub, DialogResult.Yes)
            Assert.True(a.Messages.Contains("Desea buscar Actualizaciones?") AndAlso File.Exists(Path.Combine(Destino, "almacen.exe")), String.Join(" | ", a.Messages))
            Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "version.txt")))
            Assert.Equal("version nueva " & n, File.ReadAllText(Path.Combine(Destino, "almacen.exe")))
        Finally
            Ftp.Kill()
            If File.Exists(Actualizador & ".aparte") Then File.Move(Actualizador & ".aparte", Actualizador)
            Ejecutar("UPDATE version SET descargando = NULL, ruta_ftp = NULL WHERE ide_programa = 14")
        End Try
    End Sub
End Class
