''' <summary>SEG-01 login, SEG-09 windows, SEG-10 about box, SEG-11 exit.</summary>
Public Class InicioTests

    ''' <summary>
    ''' Starts the program as My.Application does (the login form shown: its Load lists the catalogue's companies,
    ''' its Shown picks the first and connects), types the user and password and clicks Aceptar; gives the login.
    ''' </summary>
    Private Shared Function Ingresar(contraseña As String, ByRef empresas As String()) As frmInicioSesion2
        If cn.State <> ConnectionState.Closed Then cn.Close()
        g_strNombreUsuario = "" : g_intIdeUsuario = 0 : g_strBaseDatos = ""
        Dim f = Ui.Show(Of frmInicioSesion2)(Frm.frmInicioSesion2)
        empresas = f.cboBaseDatos.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
        f.txtUsuario.Text = USUARIO : f.txtContraseña.Text = contraseña
        f.btnAceptar.PerformClick()
        Ui.Pump(300)
        Return f
    End Function

    <Fact>
    Public Sub Administrador_Ingresa()
        Dim empresas As String() = Nothing
        Dim a = Ui.Run(Sub()
                           Dim f = Ingresar(CONTRASEÑA, empresas)
                           Assert.Equal(ConnectionState.Open, cn.State)
                           Assert.False(f.Visible)
                           Assert.True(Frm.mdiMenu.Visible)                       ' what the login opens next
                           Assert.True(Frm.frmUsuario.Visible)
                           Assert.False(Ui.Item(Frm.mdiMenu, "tsmConfiguracion").Visible)     ' user sys's alone
                           Assert.Equal(USUARIO, g_strNombreUsuario)
                           Assert.Equal(1, g_intIdeUsuario)
                           Assert.Equal("sys_empresa", g_strBaseDatos)
                           Assert.Equal("1.0.0", Valor("SELECT ver_instalada FROM version WHERE ide_programa=16"))
                       End Sub)
        Assert.Equal({"COMERCIALIZADORA DEL VALLE DE PRUEBAS"}, empresas)
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub ContraseñaErrada_NoIngresa()
        Dim empresas As String() = Nothing
        Dim a = Ui.Run(Sub()
                           Dim f = Ingresar("no-es-la-clave", empresas)
                           Assert.True(f.Visible)
                           Assert.False(Frm.mdiMenu.Visible)
                       End Sub)
        Assert.Contains("es incorrecta", a.LastMessage)
        Assert.Equal("", g_strNombreUsuario)
    End Sub

    <Fact>
    Public Sub Ventanas_SeOrganizanYSeCierran()
        Sesion.Iniciar(SYS)
        Ui.Run(Sub(a)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Assert.True(Ui.Item(m, "tsmVentana").Visible)
                   Ui.Item(m, "tsmProgramas").PerformClick()
                   Assert.Equal(2, m.MdiChildren.Length)
                   Ui.Item(m, "tsmCascada").PerformClick()
                   Ui.Item(m, "tsmMosaicoVertical").PerformClick()
                   Ui.Item(m, "tsmCerrarVentana").PerformClick()
                   Ui.Pump()
                   Assert.Empty(m.MdiChildren)
               End Sub)
    End Sub

    <Fact>
    Public Sub AcercaDe_MuestraElPrograma()
        Sesion.Iniciar()
        Ui.Run(Sub(a)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Dim texto = ""
                   a.OnForm = Function(d)
                                  If TypeOf d IsNot frmAbout Then Return False
                                  texto = DirectCast(d, frmAbout).lblProducto.Text & " " & DirectCast(d, frmAbout).lblVersion.Text
                                  Return False
                              End Function
                   Ui.Item(m, "tsmAcercaDe").PerformClick()
                   Assert.Equal("Seguridad Versión: 1.0.0.0", texto)
               End Sub)
    End Sub

    <Fact>
    Public Sub Salir_CierraElProgramaTrasConfirmar()
        Sesion.Iniciar()
        Ui.Run(Sub(a)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Ui.Item(m, "tsmSalir").PerformClick()
                   Assert.False(m.Visible)
                   Assert.Contains("Desea salir", a.LastMessage)
               End Sub, DialogResult.Yes)
    End Sub
    ''' <summary>
    ''' SEG-08: Configuración › Buscar Actualizaciones compares the version stamp on the FTP server of the version row
    ''' (vsftpd on 127.0.0.1 here) with the local one and downloads the newer program into version.ruta. The form then
    ''' starts the updater (out/sys_act_mod) and ends the process, which would end the test runner: the updater is set
    ''' aside during the test, so the form takes its own path for a missing updater and the download is checked.
    ''' </summary>
    <Fact>
    Public Sub BuscarActualizaciones_DescargaLaVersionMasNueva()
        Const PUERTO As Integer = 2132
        Dim ftp As New ServidorFtp(PUERTO, "seguridad.exe")
        Try
            Sesion.Iniciar(SYS)
            Dim a = Ui.Run(Sub()
                               Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                               Assert.True(Ui.Item(m, "tsmConfiguracion").Visible)
                               ' Started without arguments, as scripts/start.sh starts it (here the process is the test runner).
                               ServidorFtp.SinArgumentos(GetType(mdiMenu))
                               Using cmd As New SqlClient.SqlCommand("UPDATE version SET descargando = 'N', ruta_ftp = @ftp, usuario_ftp = 'anonymous', password_ftp = 'x', ruta = @ruta, nom_exe = 'seguridad' WHERE ide_programa = 16", cn)
                                   cmd.Parameters.AddWithValue("@ftp", ftp.Url)
                                   cmd.Parameters.AddWithValue("@ruta", ftp.Destino)
                                   cmd.ExecuteNonQuery()
                               End Using
                               Ui.Item(m, "BuscarActualizacionesToolStripMenuItem").PerformClick()
                               For i = 1 To 100
                                   If Not m.MdiChildren.Any() OrElse m.MdiChildren.All(Function(c) TypeOf c IsNot frmActualizacion) Then Exit For
                                   Ui.Pump(100)
                               Next
                           End Sub, DialogResult.Yes)
            Assert.Equal({"Desea buscar Actualizaciones?"}, a.Messages)
            Assert.Equal("version nueva", IO.File.ReadAllText(IO.Path.Combine(ftp.Destino, "seguridad.exe")))
        Finally
            ftp.Dispose()
            Ejecutar("UPDATE version SET descargando = NULL, ruta_ftp = NULL WHERE ide_programa = 16")
        End Try
    End Sub
End Class
