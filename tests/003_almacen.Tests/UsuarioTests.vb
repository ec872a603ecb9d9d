''' <summary>ALM-39: Actualizar datos de usuario: with the old password right, the full name and the password
''' (the program's MD5) change; with the old password wrong, nothing changes.</summary>
Public Class UsuarioTests
    <Fact>
    Public Sub DatosDeUsuario_CambiaNombreYContraseñaSoloConLaAnterior()
        Sesion.Iniciar()
        Dim n = Unico()
        Ejecutar("INSERT INTO seg_usuario (ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES (" & n & ", 'u" & n & "', 'ANTES', '" & pg.MD5("vieja") & "', 'N', 'S')")
        g_strNombreUsuario = "u" & n : g_lngIdeUsuario = n : g_strNombreCompleto = "ANTES"
        Try
            For Each anterior In {"errada", "vieja"}
                Dim a = Ui.Run(Sub(ans)
                                   ans.OnForm = Dialogo(Of frmUsuarioSistemaModificar)(Sub(f)
                                                                                           f.txtContraseñaAnterior.Text = anterior
                                                                                           f.txtUsuarioNombreCompletoNuevo.Text = "DESPUES"
                                                                                           f.txtContraseña.Text = "nueva" : f.txtConfirmarContraseña.Text = "nueva"
                                                                                           f.btnAceptar.PerformClick()
                                                                                           If Not f.IsDisposed Then f.Close()
                                                                                       End Sub)
                                   Frm.frmUsuarioSistemaModificar.ShowDialog()
                               End Sub)
                If anterior = "errada" Then
                    Assert.Contains("Los datos anteriores no coiciden, verifíquelos e intente nuevamente.", a.Messages)
                    Assert.Equal("ANTES/" & pg.MD5("vieja"), Valor("SELECT CONCAT(nom_completo, '/', con_usuario) FROM seg_usuario WHERE ide_usuario=" & n))
                End If
            Next
            Assert.Equal("DESPUES/" & pg.MD5("nueva"), Valor("SELECT CONCAT(nom_completo, '/', con_usuario) FROM seg_usuario WHERE ide_usuario=" & n))
            Assert.Equal("DESPUES", g_strNombreCompleto)
        Finally
            Sesion.Iniciar()
        End Try
    End Sub
End Class
