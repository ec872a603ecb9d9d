''' <summary>Start: the login lists the catalogue's company, opens its database and accepts the admin user.</summary>
Public Class InicioSesionTests
    ''' <summary>
    ''' Abrir shows the login's default instance and pumps messages in 200 ms steps until cboAño has
    ''' items. It gives up after 60 s, and the assertions that follow then fail on an empty combo.
    ''' </summary>
    Private Shared Function Abrir() As frmInicioSesion2
        Dim f = Global.contabilidad.My.MyProject.Forms.frmInicioSesion2
        Ui.Show(f)
        Dim hasta = Now.AddSeconds(60)
        Do While Ui.Ctl(Of ComboBox)(f, "cboAño").Items.Count = 0 AndAlso Now < hasta
            Ui.Pump(200)
        Loop
        Return f
    End Function

    <Fact>
    Public Sub LoginAceptaAdminYDejaLaSesion()
        Dim a = Ui.Run(Sub()
                           Dim f = Abrir()
                           Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", Ui.Ctl(Of ComboBox)(f, "cboBaseDatos").Text)
                           Assert.Equal(CStr(Anno), Ui.Ctl(Of ComboBox)(f, "cboAño").Text)
                           Ui.Ctl(Of TextBox)(f, "txtUsuario").Text = "admin"
                           Ui.Ctl(Of TextBox)(f, "txtContraseña").Text = "admin"
                           ' btnAceptar's checks, in its order (the click then opens mdiContabilidad, whose licence check ends the program)
                           Assert.True(CBool(Ui.Invoke(f, "f_blnDatosCorrectos")))
                           ' The checks run in btnAceptar's order, because f_blnConexionExitosa
                           ' relies on the user already found. It sets the session globals
                           ' asserted next.
                           Assert.True(CBool(Ui.Invoke(f, "f_blnUsuarioActivo")))
                           Assert.True(f.f_blnConexionExitosa())
                           Assert.Equal("admin", mdlVariable.g_strNombreUsuario)
                           Assert.Equal(ConnectionState.Open, mdlVariable.cn.State)
                           Assert.Equal(Anno, mdlVariable.g_intAñoActual)
                           ' The assertion requires that the built connection string does not
                           ' contain that fragment.
                           Assert.DoesNotContain("203.0.113", mdlVariable.g_strConexion1)
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub
End Class
