''' <summary>VAL-00: the login lists the catalogue's company and its years, accepts admin and shows the main form.</summary>
Public Class InicioSesionTests
    ''' <summary>
    ''' Returns the login form with the test company picked in the database combo, so each test
    ''' starts from the same catalogue entry. FindStringExact gives -1 when the name is missing, and
    ''' that leaves no company selected.
    ''' </summary>
    Private Shared Function Abrir() As frmInicioSesion
        If cnFb.State <> ConnectionState.Closed Then cnFb.Close() ' a login earlier in this process left it open
        Dim f = Frm.frmInicioSesion
        Ui.Show(f)
        Dim cbo = Ui.Ctl(Of ComboBox)(f, "cboBaseDatos")
        cbo.SelectedIndex = cbo.FindStringExact("COMERCIALIZADORA DEL VALLE DE PRUEBAS")
        Ui.Pump()
        Return f
    End Function

    <Fact>
    Public Sub LoginAbreElMenuPrincipalConLaSesion()
        Dim a = Ui.Run(Sub()
                           Dim f = Abrir()
                           ' Once the company is chosen, the year combo must already show the
                           ' working year, before any credentials are typed.
                           Assert.Equal(CStr(Anno), Ui.Ctl(Of ComboBox)(f, "cboAño").Text)
                           Ui.Ctl(Of TextBox)(f, "txtUsuario").Text = "admin"
                           Ui.Ctl(Of TextBox)(f, "txtContraseña").Text = "admin"
                           Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                           Ui.Pump()
                           Dim m = Frm.mdisysfacturacion
                           Assert.True(m.Visible)
                           ' Assert.Same checks identity: the global ts must be the main form's
                           ' own tool strip instance.
                           Assert.Same(m.tsBarra, ts)
                           Assert.Equal(Anno, g_intAñoTrabajo)
                           Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", g_strNombreEntidad)
                           Assert.Equal("admin", m.stb.Items("usuario").Text)
                       End Sub)
        ' Unlike the rejected-password test below, a successful login must record no messages
        ' during the run.
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub LoginRechazaContraseñaErrada()
        Dim a = Ui.Run(Sub()
                           Dim f = Abrir()
                           Ui.Ctl(Of TextBox)(f, "txtUsuario").Text = "admin"
                           Ui.Ctl(Of TextBox)(f, "txtContraseña").Text = "otra"
                           Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                           ' After a wrong password the main form must stay hidden. The rejection
                           ' text is checked once the run has ended.
                           Assert.False(Frm.mdisysfacturacion.Visible)
                       End Sub)
        Assert.Contains("El usuario no se encuentra registrado.", a.Messages)
    End Sub
End Class
