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
        Dim Ftp As New ServidorFtp(Puerto, "almacen.exe")
        Try
            Ejecutar("INSERT INTO version (ide_programa, nom_programa, ver_instalada) SELECT 14, 'Almacen', '1.0.0' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM version WHERE ide_programa = 14)")
            Using c As New SqlClient.SqlCommand("UPDATE version SET descargando = 'N', ruta_ftp = @ftp, usuario_ftp = 'anonymous', password_ftp = 'x', ruta = @ruta, nom_exe = 'almacen' WHERE ide_programa = 14", cn)
                c.Parameters.AddWithValue("@ftp", Ftp.Url) : c.Parameters.AddWithValue("@ruta", Ftp.Destino)
                c.ExecuteNonQuery()
            End Using
            Dim a = Ui.Run(Sub(r)
                               ' Started without arguments, as the program is started (here the process is the test runner).
                               ServidorFtp.SinArgumentos(GetType(mdisysalmacen))
                               Dim m = Frm.mdisysalmacen
                               Ui.Invoke(m, "CreateHandle")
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
            Assert.True(a.Messages.Contains("Desea buscar Actualizaciones?") AndAlso File.Exists(Path.Combine(Ftp.Destino, "almacen.exe")), String.Join(" | ", a.Messages))
            Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "version.txt")))
            Assert.Equal("version nueva", File.ReadAllText(Path.Combine(Ftp.Destino, "almacen.exe")))
        Finally
            Ftp.Dispose()
            Ejecutar("UPDATE version SET descargando = NULL, ruta_ftp = NULL WHERE ide_programa = 14")
        End Try
    End Sub
End Class
