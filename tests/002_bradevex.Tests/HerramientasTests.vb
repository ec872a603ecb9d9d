''' <summary>Tools and help (BRA-49, BRA-50, BRA-51).</summary>
Public Class HerramientasTests
    <Fact>
    Public Sub ModificarDatosDeUsuario()
        Sql("INSERT IGNORE INTO seg_usuario (ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES (292, 'prueba92', 'USUARIO PRUEBA', MD5('clave1'), 'N', 'S')")
        Sql("UPDATE seg_usuario SET con_usuario = MD5('clave1'), nom_completo = 'USUARIO PRUEBA' WHERE ide_usuario = 292")
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           Variables.g_strNombreUsuario = "prueba92" : Variables.g_lngIdeUsuario = 292 : Variables.g_intIdeUsuario = 292
                           Variables.g_strNombreCompleto = "USUARIO PRUEBA"
                           AlAbrir(Of frmUsuarioSistemaModificar)(ans, Sub(d)
                                                                          d.txtNombreUsuarioAnterior.Text = "prueba92"
                                                                          Ui.Ctl(Of TextBox)(d, "txtContraseñaAnterior").Text = "clave1"
                                                                          d.txtUsuarioNombreCompletoNuevo.Text = "USUARIO PRUEBA NUEVO"
                                                                          Ui.Ctl(Of TextBox)(d, "txtContraseña").Text = "clave2"
                                                                          Ui.Ctl(Of TextBox)(d, "txtConfirmarContraseña").Text = "clave2"
                                                                      End Sub)
                           Formas.frmUsuarioSistemaModificar.ShowDialog()
                       End Sub)
        Assert.True(1 = CInt(Valor("SELECT COUNT(*) FROM seg_usuario WHERE ide_usuario = 292 AND nom_completo = 'USUARIO PRUEBA NUEVO' AND con_usuario = MD5('clave2')")),
                    String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>The main window's status bar shows the session's year, user and full name when the window is shown.</summary>
    <Fact>
    Public Sub BarraDeEstadoMuestraLaSesion()
        Dim textos As String() = Nothing
        Ui.Run(Sub(ans)
                   Dim m = Iniciar()
                   Ui.Invoke(m, "OnShown", EventArgs.Empty)
                   textos = {"año", "usuario", "nom_completo"}.Select(Function(n) m.stb.Items(n).Text).ToArray()
               End Sub)
        Assert.Equal({"Año: 2026", "Usuario: admin", "ADMINISTRADOR DEL SISTEMA"}, textos)
    End Sub

    <Fact>
    Public Sub AcercaDeMuestraLaEntidad()
        Dim entidad As String = ""
        Ui.Run(Sub(ans)
                   Iniciar()
                   Variables.g_strNombreEntidad = "COMERCIALIZADORA DEL VALLE DE PRUEBAS"
                   ans.OnForm = Function(f)
                                    entidad = Ui.Ctl(Of Label)(f, "lblEntidad").Text
                                    Return False
                                End Function
                   Formas.frmAcercaDe.ShowDialog()
               End Sub)
        Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", entidad)
    End Sub

    ''' <summary>
    ''' BRA-51: Ayuda › Buscar Actualizaciones compares the version stamp on the FTP server the version row names with the
    ''' local one and downloads the newer program (served here by vsftpd on 127.0.0.1).
    ''' </summary>
    <Fact>
    Public Sub BuscarActualizaciones()
        Const Puerto As Integer = 2133
        Dim Ftp As New ServidorFtp(Puerto, "bradevex.exe", "bradevex.pdb", "bradevex.xml", "bradevex.vshost.exe")
        Try
            Sql("DELETE FROM version WHERE ide_programa = 17")
            Sql("INSERT INTO version (ide_programa, nom_programa, ver_instalada, ruta, ruta_ftp, usuario_ftp, password_ftp, descargando, nom_exe) VALUES (17, 'Nómina', '1.0.0', @p0, @p1, 'anonymous', 'x', 'N', 'bradevex')",
                Ftp.Destino, Ftp.Url)
            Dim a = Ui.Run(Sub(ans)
                               Dim m = Iniciar()
                               ' Started without arguments, as a user starts it (here the process is the test runner).
                               ServidorFtp.SinArgumentos(GetType(Global.bradevex.mdinomina))
                               Clic(m, "BuscarActualizacionesToolStripMenuItem")
                               ' The menu makes the window an MDI child of the main window, which stays hidden here (its Load
                               ' holds the licence check) and keeps it hidden: it is shown on its own, as Abrir does.
                               Formas.frmActualizacion.Dispose()
                               Dim f = Ui.Show(Formas.frmActualizacion)
                               For i = 1 To 100
                                   If f.IsDisposed Then Exit For
                                   Ui.Pump(100)
                               Next
                           End Sub, DialogResult.Yes)
            Assert.Contains("Desea buscar Actualizaciones?", a.Messages)
            Assert.Contains("version.txt", IO.File.ReadAllText(Ftp.Registro))
            Assert.Equal("version nueva", IO.File.ReadAllText(IO.Path.Combine(Ftp.Destino, "bradevex.exe")))
        Finally
            Ftp.Dispose()
            Sql("DELETE FROM version WHERE ide_programa = 17")
        End Try
    End Sub

    ''' <summary>The first start writes the install path into program 17's version row, the one the update check reads.</summary>
    <Fact>
    Public Sub PrimerInicioGuardaLaRutaDeInstalacion()
        Sql("DELETE FROM version WHERE ide_programa = 17")
        Try
            Ui.Run(Sub()
                       Dim m = Iniciar()
                       Ui.Invoke(m, "Actualizalugarinstalacion")
                       Ui.Invoke(m, "Actualizar_Version")
                   End Sub)
            Assert.EndsWith("actualizacion", Convert.ToString(Valor("SELECT ruta FROM version WHERE ide_programa = 17")))
        Finally
            Sql("DELETE FROM version WHERE ide_programa = 17 OR (ide_programa IS NULL AND ruta LIKE '%actualizacion')")
        End Try
    End Sub

    <Fact>
    Public Sub CompletarCerosDejaElTextoMasLargo()
        Assert.Equal("12345", pg.f_strCompletarCeros("12345", 3))
        Assert.Equal("0045", pg.f_strCompletarCeros("45", 4))
    End Sub

    <Fact>
    Public Sub FechaDeUnaVariableDate()
        Assert.Equal("'20260305'", pg.f_dtmFecha(New Date(2026, 3, 5)))
    End Sub
End Class
