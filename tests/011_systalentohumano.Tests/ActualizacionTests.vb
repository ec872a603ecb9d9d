''' <summary>
''' TH-11: Ayuda › Buscar Actualizaciones… reads the version row of the program, compares the stamp on the FTP server
''' with the local one and downloads the newer program. Served here by vsftpd on 127.0.0.1.
''' </summary>
Public Class ActualizacionTests
    Private Const Puerto As Integer = 2136

    <Fact>
    Public Sub BuscaActualizacionEnElFtp()
        Sesion.Iniciar()
        Dim Ftp As New ServidorFtp(Puerto, "systalentohumano.exe")
        Try
            Dim a = Ui.Run(Sub(r)
                               Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                               ' Started without arguments, as the README starts it (here the process is the test runner).
                               ServidorFtp.SinArgumentos(GetType(mdiMenu))
                               Using c As New SqlClient.SqlCommand("UPDATE version SET descargando = 'N', ruta_ftp = @ftp, usuario_ftp = 'anonymous', password_ftp = 'x', ruta = @ruta, nom_exe = 'systalentohumano' WHERE ide_programa = 22", cn)
                                   c.Parameters.AddWithValue("@ftp", Ftp.Url) : c.Parameters.AddWithValue("@ruta", Ftp.Destino)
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
            Assert.Contains("version.txt", File.ReadAllText(Ftp.Registro))      ' the stamp was read from the server
            Assert.Equal("version nueva", File.ReadAllText(Path.Combine(Ftp.Destino, "systalentohumano.exe")))
        Finally
            Ftp.Dispose()
            Ejecutar("UPDATE version SET descargando = NULL, ruta_ftp = NULL WHERE ide_programa = 22")
        End Try
    End Sub
End Class
