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
        Dim Ftp As New ServidorFtp(Puerto, "configuracion.exe")
        Try
            Dim a = Ui.Run(Sub(r)
                               Dim Mdi = Iniciar()
                               ' Started without arguments, as scripts/start.sh starts it (here the process is the test runner).
                               ServidorFtp.SinArgumentos(Programa)
                               Ejecutar("UPDATE version SET descargando = 'N', ruta_ftp = @p0, usuario_ftp = 'anonymous', password_ftp = 'x', ruta = @p1, nom_exe = 'configuracion' WHERE ide_programa = 18",
                                        Ftp.Url, Ftp.Destino)
                               Clic(Mdi, "BuscarActualizacionesToolStripMenuItem")
                               For i = 1 To 100
                                   If Not Mdi.MdiChildren.Any() Then Exit For
                                   Ui.Pump(100)
                               Next
                           End Sub, DialogResult.Yes)
            Assert.Contains("Desea buscar Actualizaciones?", a.Messages)
            Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "version.txt")))
            Assert.Equal("version nueva", File.ReadAllText(Path.Combine(Ftp.Destino, "configuracion.exe")))
        Finally
            Ftp.Dispose()
            Ejecutar("UPDATE version SET descargando = NULL, ruta_ftp = NULL WHERE ide_programa = 18")
        End Try
    End Sub

    ''' <summary>A version row without an FTP address: the check has nothing to download and the form closes.</summary>
    <Fact>
    Public Sub SinDireccionFtpNoDescargaYCierra()
        Dim Abierta As Boolean = True
        Try
            Dim a = Ui.Run(Sub(r)
                               Dim Mdi = Iniciar()
                               ServidorFtp.SinArgumentos(Programa)
                               Ejecutar("UPDATE version SET descargando = 'N', ruta_ftp = NULL WHERE ide_programa = 18")
                               Clic(Mdi, "BuscarActualizacionesToolStripMenuItem")
                               For i = 1 To 50
                                   If Not Mdi.MdiChildren.Any() Then Exit For
                                   Ui.Pump(100)
                               Next
                               Abierta = Mdi.MdiChildren.Any()
                           End Sub, DialogResult.Yes)
            Assert.Contains("Desea buscar Actualizaciones?", a.Messages)
            Assert.Empty(a.Forms)
            Assert.False(Abierta)
        Finally
            Ejecutar("UPDATE version SET descargando = NULL, ruta_ftp = NULL WHERE ide_programa = 18")
        End Try
    End Sub
End Class
