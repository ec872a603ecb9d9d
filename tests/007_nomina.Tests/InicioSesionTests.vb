Imports System.Windows.Forms

''' <summary>NOM-01: the login lists the catalogue's company, opens its database and accepts the admin user.</summary>
Public Class InicioSesionTests
    Private Shared Function Abrir(a As DialogAnswerer) As frmInicioSesion2
        Dim f = Global.nomina.My.MyProject.Forms.frmInicioSesion2
        Ui.Show(f)
        Dim hasta = Now.AddSeconds(60)
        Do While Ui.Ctl(Of ComboBox)(f, "cboAño").Items.Count = 0 AndAlso Now < hasta
            Ui.Pump(200)
        Loop
        Return f
    End Function

    <Fact>
    Public Sub LoginAceptaAdminYDejaLaSesion()
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(ans)
                           Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", Ui.Ctl(Of ComboBox)(f, "cboBaseDatos").Text)
                           Assert.Equal(CStr(Sesion.Anno), Ui.Ctl(Of ComboBox)(f, "cboAño").Text)
                           Ui.Ctl(Of TextBox)(f, "txtUsuario").Text = "ADMIN"
                           Ui.Ctl(Of TextBox)(f, "txtContraseña").Text = "admin"
                           ' btnAceptar's checks, in its order (the click then opens mdinomina, whose licence check ends the program)
                           Assert.True(CBool(Ui.Invoke(f, "f_blnDatosCorrectos")))
                           Assert.True(CBool(Ui.Invoke(f, "f_blnUsuarioActivo")))
                           Assert.True(f.f_blnConexionExitosa())
                           Assert.Equal("admin", Variables.g_strNombreUsuario)
                           Assert.Equal(1, Variables.g_intIdeUsuario)
                           Assert.Equal(ConnectionState.Open, Variables.cn.State)
                           Assert.Contains("Data Source=127.0.0.1;", Variables.g_strConexion1)
                           Assert.Equal(Sesion.Anno, Variables.g_intAño)
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub LoginRechazaContraseñaErrada()
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(ans)
                           Ui.Ctl(Of TextBox)(f, "txtUsuario").Text = "admin"
                           Ui.Ctl(Of TextBox)(f, "txtContraseña").Text = "otra"
                           Assert.False(f.f_blnConexionExitosa())
                       End Sub)
        Assert.Contains("La contraseña de ADMIN es incorrecta.", a.Messages)
    End Sub
End Class
