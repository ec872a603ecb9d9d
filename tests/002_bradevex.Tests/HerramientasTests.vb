Imports System.Windows.Forms

''' <summary>Tools and help (BRA-49, BRA-50).</summary>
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
End Class
