''' <summary>SEG-01 login, SEG-09 windows, SEG-10 about box, SEG-11 exit.</summary>
Public Class InicioTests

    Private Shared Function Ingresar(a As DialogAnswerer, contraseña As String) As frmInicioSesion2
        Console.WriteLine("1 " & Now.ToString("HH:mm:ss"))
        Dim f = Frm.frmInicioSesion2
        Console.WriteLine("2 " & Now.ToString("HH:mm:ss") & " " & My.Application.Info.DirectoryPath)
        Ui.Show(Of frmInicioSesion2)(f)   ' Load reads the catalogue, Shown connects
        Console.WriteLine("3 " & Now.ToString("HH:mm:ss"))
        Ui.Pump(500)
        f.txtUsuario.Text = USUARIO : f.txtContraseña.Text = contraseña
        Console.WriteLine("4 " & Now.ToString("HH:mm:ss"))
        f.btnAceptar.PerformClick()
        Console.WriteLine("5 " & Now.ToString("HH:mm:ss"))
        Ui.Pump()
        Return f
    End Function

    <Fact>
    Public Sub Administrador_Ingresa()
        Ui.Run(Sub(a)
                   Dim f = Ingresar(a, CONTRASEÑA)
                   Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", f.cboBaseDatos.Text)
                   Assert.True(Frm.mdiMenu.Visible)
                   Assert.False(f.Visible)
                   Assert.Equal(USUARIO, g_strNombreUsuario)
                   Assert.Equal(CStr(Now.Year), CStr(g_intAñoTrabajo))
                   Assert.True(Frm.frmUsuario.Visible)               ' opened by the main form
                   Assert.Empty(a.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub ContraseñaErrada_NoIngresa()
        Ui.Run(Sub(a)
                   Dim f = Ingresar(a, "no-es-la-clave")
                   Assert.Contains("es incorrecta", a.LastMessage)
                   Assert.True(f.Visible)
               End Sub)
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
                   a.Answers.Enqueue(DialogResult.No)
                   Ui.Item(m, "tsmSalir").PerformClick()
                   Assert.True(m.Visible)
                   a.Answers.Enqueue(DialogResult.Yes)
                   Ui.Item(m, "tsmSalir").PerformClick()
                   Assert.False(m.Visible)
                   Assert.Contains("Desea salir", a.LastMessage)
               End Sub)
    End Sub
End Class
