''' <summary>
''' NOM-50, NOM-51: the main window's own menu items. Its Load runs the licence check, so the window is created (its
''' handle) but never shown, and its menu handlers are run as their clicks run them.
''' </summary>
Public Class VentanaPrincipalTests
    Private Shared Function Principal() As Form
        Sesion.Iniciar()
        Dim m = Global.nomina.My.MyProject.Forms.mdinomina
        Ui.Invoke(m, "CreateHandle")
        Return m
    End Function

    ''' <summary>The status bar shows the session's year, user and full name when the window is shown.</summary>
    <Fact>
    Public Sub BarraDeEstadoMuestraLaSesion()
        Dim textos As String() = Nothing
        Ui.Run(Sub(ans)
                   Dim m = Principal()
                   Ui.Invoke(m, "OnShown", EventArgs.Empty)
                   Dim stb = Ui.Ctl(Of StatusStrip)(m, "stb")
                   textos = {"año", "usuario", "nom_completo"}.Select(Function(n) stb.Items(n).Text).ToArray()
               End Sub, DialogResult.OK, 60)
        Assert.Equal({"Año: 2026", "Usuario: admin", "ADMINISTRADOR DEL SISTEMA"}, textos)
    End Sub

    ''' <summary>NOM-51: Ventana › Cerrar closes every open window; Registro › Salir asks first and ends only on Yes.</summary>
    <Fact>
    Public Sub CerrarVentanasYSalir()
        Dim abiertas = -1, tras = -1, sigue As Boolean, conexion As ConnectionState
        Dim a = Ui.Run(Sub(ans)
                           Dim m = Principal()
                           For Each n In {"frmSeccion", "frmPeriodo"}
                               Dim h = Formularios.Forma(n)
                               h.MdiParent = m
                               h.Show()
                           Next
                           Ui.Pump(200)
                           abiertas = m.MdiChildren.Length
                           Ui.Invoke(m, "CerrarVentana_Click", Nothing, EventArgs.Empty)
                           Ui.Pump(200)
                           tras = m.MdiChildren.Length
                           ans.Answers.Enqueue(DialogResult.No)
                           Ui.Invoke(m, "tsmSalir_Click", Nothing, EventArgs.Empty)
                           Ui.Pump(200)
                           sigue = Not m.IsDisposed AndAlso Variables.cn.State = ConnectionState.Open
                           Ui.Invoke(m, "tsmSalir_Click", Nothing, EventArgs.Empty)
                           Ui.Pump(200)
                           conexion = Variables.cn.State
                       End Sub, DialogResult.Yes, 60)
        Assert.Equal(2, abiertas)
        Assert.Equal(0, tras)
        Assert.True(sigue, "answering No must keep the program open")
        Assert.Equal(ConnectionState.Closed, conexion)
        Assert.Equal(2, a.Messages.Where(Function(x) x = "Desea salir de la aplicación?").Count())
    End Sub

    ''' <summary>
    ''' NOM-50: Ayuda › Buscar Actualizaciones compares the version stamp on the FTP server named in the version row with
    ''' the local one; a newer program is downloaded. Served here by vsftpd on 127.0.0.1. After a download the program
    ''' starts the updater and ends (End), which would end the test run: the updater is set aside during the test.
    ''' </summary>
    <Fact>
    Public Sub BuscaActualizacionesEnElFtp()
        Const Puerto As Integer = 2135
        Dim Ftp As New ServidorFtp(Puerto, "nomina.exe")
        Try
            Dim abierta As Boolean = True
            Dim a = Ui.Run(Sub(r)
                               Dim m = Principal()
                               Sql("REPLACE INTO version (ide_programa, nom_programa, ver_instalada, descargando, ruta_ftp, usuario_ftp, password_ftp, ruta, nom_exe) " &
                                          "VALUES (17, 'Nómina', '1.0.0', 'N', @p0, 'anonymous', 'x', @p1, 'nomina')", Ftp.Url, Ftp.Destino)
                               ' started without arguments, as scripts/start.sh starts it (here the process is the test runner)
                               ServidorFtp.SinArgumentos(GetType(Global.nomina.mdinomina))
                               Ui.Invoke(m, "BuscarActualizacionesToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                               ' a child of the hidden main window is never shown on screen: raise what showing it raises
                               Ui.Invoke(Formularios.Forma("frmActualizacion"), "OnShown", EventArgs.Empty)
                               For i = 1 To 100
                                   If Not m.MdiChildren.Any() Then Exit For
                                   Ui.Pump(100)
                               Next
                               abierta = m.MdiChildren.Any()
                           End Sub, DialogResult.Yes)
            Assert.Contains("Desea buscar Actualizaciones?", a.Messages)
            Assert.False(abierta, "the update window closes when the check is done: " & String.Join(" | ", a.Messages))
            Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "version.txt")))
            Assert.Equal("version nueva", File.ReadAllText(Path.Combine(Ftp.Destino, "nomina.exe")))
        Finally
            Ftp.Dispose()
        End Try
    End Sub
End Class
