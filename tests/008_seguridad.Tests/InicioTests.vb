''' <summary>SEG-01 login, SEG-09 windows, SEG-10 about box, SEG-11 exit.</summary>
Public Class InicioTests

    ''' <summary>
    ''' The checks btnAceptar makes, in its order, on the login as its Shown leaves it (entity chosen,
    ''' connection open); Load's catalogue read is left out here.
    ''' </summary>
    Private Shared Function Ingresar(contraseña As String) As Boolean
        Sesion.Iniciar()
        g_strNombreUsuario = "" : g_intIdeUsuario = 0
        Dim f = Frm.frmInicioSesion2
        f.txtUsuario.Text = USUARIO : f.txtContraseña.Text = contraseña
        Return CBool(Ui.Invoke(f, "f_blnUsuarioActivo")) AndAlso CBool(Ui.Invoke(f, "f_blnUsuarioAdministrador")) AndAlso
            f.f_blnConexionExitosa()
    End Function

    <Fact>
    Public Sub Administrador_Ingresa()
        Dim a = Ui.Run(Sub()
                           Assert.True(Ingresar(CONTRASEÑA))
                           Assert.Equal(USUARIO, g_strNombreUsuario)
                           Assert.Equal(1, g_intIdeUsuario)
                           Ui.Show(Of mdiMenu)(Frm.mdiMenu)                ' what the login opens next
                           Assert.True(Frm.frmUsuario.Visible)
                           Assert.Equal("1.0.0", Valor("SELECT ver_instalada FROM version WHERE ide_programa=16"))
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub ContraseñaErrada_NoIngresa()
        Dim a = Ui.Run(Sub() Assert.False(Ingresar("no-es-la-clave")))
        Assert.Contains("es incorrecta", a.LastMessage)
        Assert.Equal("", g_strNombreUsuario)
    End Sub

    <Fact>
    Public Sub Ventanas_SeOrganizanYSeCierran()
        Sesion.Iniciar()
        Ui.Run(Sub(a)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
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
    <Fact>
    Public Sub BuscarActualizaciones_SinServidorNoDescargaNada()
        Sesion.Iniciar()
        Dim a = Ui.Run(Sub()
                           Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                           Ui.Item(m, "BuscarActualizacionesToolStripMenuItem").PerformClick()
                           Ui.Pump(300)
                           Assert.Empty(m.MdiChildren.Where(Function(c) TypeOf c Is frmActualizacion))
                       End Sub, DialogResult.Yes)
        Assert.Equal({"Desea buscar Actualizaciones?"}, a.Messages)
    End Sub
End Class
