Imports System.Windows.Forms

''' <summary>BRA-01: the login lists the catalogue's company, opens its database and accepts the admin user.</summary>
Public Class InicioSesionTests
    Private Shared Function Abrir() As frmInicioSesion2
        Dim f = Global.bradevex.My.MyProject.Forms.frmInicioSesion2
        Ui.Show(f)
        Dim hasta = Now.AddSeconds(60)
        Do While Ui.Ctl(Of ComboBox)(f, "cboAño").Items.Count = 0 AndAlso Now < hasta
            Ui.Pump(200)
        Loop
        ' The login opens the company database on its own thread: let it end before the test goes on.
        Dim hilo = TryCast(Ui.Member(f, "Hilo"), System.Threading.Thread)
        Do While hilo IsNot Nothing AndAlso hilo.IsAlive AndAlso Now < hasta
            Ui.Pump(200)
        Loop
        Return f
    End Function

    <Fact>
    Public Sub LoginAceptaAdmin()
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir()
                           Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", Ui.Ctl(Of ComboBox)(f, "cboBaseDatos").Text)
                           Assert.Equal(CStr(Sesion.Anno), Ui.Ctl(Of ComboBox)(f, "cboAño").Text)
                           Ui.Ctl(Of TextBox)(f, "txtUsuario").Text = "ADMIN"
                           Ui.Ctl(Of TextBox)(f, "txtContraseña").Text = "admin"
                           ' btnAceptar's checks in its order; the click itself opens mdinomina, whose licence check ends the program.
                           Assert.True(CBool(Ui.Invoke(f, "f_blnDatosCorrectos")))
                           Assert.True(CBool(Ui.Invoke(f, "f_blnUsuarioActivo")))
                           Assert.True(f.f_blnConexionExitosa())
                           Assert.Equal("admin", Variables.g_strNombreUsuario)
                           Assert.Equal(ConnectionState.Open, Variables.cn.State)
                           Assert.Contains("Data Source=127.0.0.1;", Variables.g_strConexion)
                           Assert.Equal(Sesion.Anno, Variables.g_intAño)
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub LoginRechazaContraseñaErrada()
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir()
                           Ui.Ctl(Of TextBox)(f, "txtUsuario").Text = "admin"
                           Ui.Ctl(Of TextBox)(f, "txtContraseña").Text = "otra"
                           Assert.False(f.f_blnConexionExitosa())
                       End Sub)
        Assert.NotEmpty(a.Messages)
    End Sub
End Class
