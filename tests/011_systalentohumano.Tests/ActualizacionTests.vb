Imports System.IO

''' <summary>
''' TH-11: Ayuda › Buscar Actualizaciones… reads the version row of the program, compares the stamp on the FTP server
''' with the local one and downloads the newer program. Served here by vsftpd on 127.0.0.1.
''' </summary>
Public Class ActualizacionTests
    Private Const Puerto As Integer = 2136

    <Fact>
    Public Sub BuscaActualizacionEnElFtp()
        Sesion.Iniciar()
        Dim Dir = Path.Combine(Path.GetTempPath(), "th11-" & Unico())
        Dim Raiz = Path.Combine(Dir, "ftp"), Destino = Path.Combine(Dir, "destino"), Vacio = Path.Combine(Dir, "vacio")
        For Each d In {Raiz, Destino, Vacio}
            Directory.CreateDirectory(d)
        Next
        ' After a download the program starts the updater and ends (End), which would end the test run: the updater is set
        ' aside during the test, so the program takes its own path for a missing updater and the download is followed.
        Dim Actualizador = Path.Combine(Path.GetDirectoryName(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)), "sys_act_mod", "sys_act_mod.exe")
        File.WriteAllText(Path.Combine(Raiz, "version.txt"), "2030-01-01 10:00:00")
        File.WriteAllText(Path.Combine(Raiz, "systalentohumano.exe"), "version nueva")
        File.WriteAllText(Path.Combine(Dir, "vsftpd.conf"), String.Join(vbLf, {"listen=YES", "listen_address=127.0.0.1", "listen_port=" & Puerto,
            "anonymous_enable=YES", "local_enable=NO", "anon_root=" & Raiz, "ftp_username=daemon", "nopriv_user=nobody",
            "secure_chroot_dir=" & Vacio, "background=NO", "seccomp_sandbox=NO", "pasv_min_port=40300", "pasv_max_port=40400",
            "xferlog_enable=YES", "vsftpd_log_file=" & Path.Combine(Dir, "ftp.log")}) & vbLf)
        Dim Ftp = Process.Start(New ProcessStartInfo("vsftpd", Path.Combine(Dir, "vsftpd.conf")) With {.UseShellExecute = False})
        Try
            If File.Exists(Actualizador) Then File.Move(Actualizador, Actualizador & ".aparte")
            Threading.Thread.Sleep(500)
            Dim a = Ui.Run(Sub(r)
                               Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                               ' Started without arguments, as the README starts it (here the process is the test runner).
                               Dim App = Ui.Member(Ui.TypeOfProgram(GetType(mdiMenu), "MyProject"), "Application")
                               App.GetType().GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                   SetValue(App, New ObjectModel.ReadOnlyCollection(Of String)(New String() {}), Nothing)
                               Using c As New SqlClient.SqlCommand("UPDATE version SET descargando = 'N', ruta_ftp = @ftp, usuario_ftp = 'anonymous', password_ftp = 'x', ruta = @ruta, nom_exe = 'systalentohumano' WHERE ide_programa = 22", cn)
                                   c.Parameters.AddWithValue("@ftp", "ftp://127.0.0.1:" & Puerto & "/") : c.Parameters.AddWithValue("@ruta", Destino)
                                   c.ExecuteNonQuery()
                               End Using
                               Ui.Item(m, "BuscarActualizacionesToolStripMenuItem").PerformClick()
                               For i = 1 To 100
                                   If Not m.MdiChildren.Any() Then Exit For
                                   Ui.Pump(100)
                               Next
                               Assert.Empty(m.MdiChildren)
                           End Sub, DialogResult.Yes)
            Assert.Equal({"Desea buscar Actualizaciones?"}, a.Messages)
            Assert.Contains("version.txt", File.ReadAllText(Path.Combine(Dir, "ftp.log")))      ' the stamp was read from the server
            Assert.Equal("version nueva", File.ReadAllText(Path.Combine(Destino, "systalentohumano.exe")))
        Finally
            Ftp.Kill()
            If File.Exists(Actualizador & ".aparte") Then File.Move(Actualizador & ".aparte", Actualizador)
            Ejecutar("UPDATE version SET descargando = NULL, ruta_ftp = NULL WHERE ide_programa = 22")
        End Try
    End Sub
End Class
