''' <summary>CFG-00: the login lists the catalogue's companies, connects, checks the user and opens the main form.</summary>
Public Class InicioSesionTests
    Private Shared Function Login(Usuario As String, Clave As String, ByRef Mdi As Form) As DialogAnswerer
        Dim Resultado As Form = Nothing
        Dim a = Ui.Run(Sub(r)
                           Dim f = Ui.Show(Forma("frmInicioSesion2"))
                           Dim Años = Ui.Ctl(Of ComboBox)(f, "cboAño")
                           For i = 1 To 300
                               If Años.Items.Count > 0 Then Exit For
                               Ui.Pump(100)
                           Next
                           Texto(f, "txtUsuario").Text = Usuario
                           Texto(f, "txtContraseña").Text = Clave
                           Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                           Ui.Pump(500)
                           Resultado = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Name = "mdisysconfiguracion" AndAlso x.Visible)
                       End Sub, DialogResult.OK)
        Mdi = Resultado
        Return a
    End Function

    <Fact>
    Public Sub AdminEntraConLaEmpresaDelCatalogo()
        Dim Mdi As Form = Nothing
        Dim a = Login("ADMIN", "admin", Mdi)
        Assert.True(Mdi IsNot Nothing, "main form not shown: " & String.Join(" | ", a.Messages))
        Assert.Equal("admin", CStr(Ui.GetGlobal(Programa, "g_strNombreUsuario")))
        Assert.Equal("sys_empresa", CStr(Ui.GetGlobal(Programa, "g_strBaseDatos")))
        Assert.Equal(2026, CInt(Ui.GetGlobal(Programa, "g_intAñoTrabajo")))
        Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", CStr(Ui.GetGlobal(Programa, "g_strNombreEntidad")))
    End Sub

    <Fact>
    Public Sub ContraseñaErradaNoEntra()
        Dim Mdi As Form = Nothing
        Dim a = Login("admin", "otra", Mdi)
        Assert.Null(Mdi)
        Assert.Contains("La contraseña de ADMIN es incorrecta.", a.Messages)
    End Sub
End Class
