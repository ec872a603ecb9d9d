''' <summary>ALM-00: the login lists the catalogue's company (sys_apolo.gdb), opens its database and accepts admin.</summary>
Public Class InicioSesionTests
    Private Shared Function Abrir() As frmInicioSesion
        If cnFb.State = ConnectionState.Open Then cnFb.Close()     ' a login opens it once per run of the program
        Dim f = Ui.Show(Frm.frmInicioSesion)
        f.cboBaseDatos.SelectedIndex = 0
        Ui.Pump()
        If f.cboAño.Items.Count > 0 Then f.cboAño.SelectedIndex = 0
        Return f
    End Function

    <Fact>
    Public Sub Login_AceptaAdminYDejaLaSesion()
        Dim a = Ui.Run(Sub()
                           Dim f = Abrir()
                           Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", f.cboBaseDatos.Text)
                           Assert.Equal(CStr(Anno), f.cboAño.Text)
                           f.txtUsuario.Text = USUARIO : f.txtContraseña.Text = CONTRASEÑA
                           ' btnAceptar's checks, in its order (the click then opens mdisysalmacen, whose licence check ends the program)
                           Assert.True(CBool(Ui.Invoke(f, "f_blnDatosCorrectos")))
                           Assert.True(f.f_blnConexionExitosa())
                           Assert.Equal(1, g_lngIdeUsuario)
                           Assert.Equal(ConnectionState.Open, cn.State)
                           Assert.Contains("Data Source=127.0.0.1;Initial Catalog=gerencie;", g_strConexion1)
                           Assert.Equal(Anno, g_intAñoTrabajo)
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub Login_RechazaContraseñaErrada()
        Dim a = Ui.Run(Sub()
                           Dim f = Abrir()
                           f.txtUsuario.Text = USUARIO : f.txtContraseña.Text = "otra"
                           Assert.False(f.f_blnConexionExitosa())
                       End Sub)
        Assert.Contains("El usuario no se encuentra registrado.", a.Messages)
    End Sub
End Class
