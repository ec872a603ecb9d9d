''' <summary>ALM-39: Actualizar datos de usuario: with the old password right, the full name and the password
''' (the program's MD5) change and the main window's status bar shows the new name; with the old password wrong,
''' nothing changes.</summary>
Public Class UsuarioTests
    <Fact>
    Public Sub DatosDeUsuario_CambiaNombreYContraseñaSoloConLaAnterior()
        Sesion.Iniciar()
        Dim n = Unico()
        ' The user gets id n and full name ANTES; the stored password is the value the hash
        ' function returns for "vieja".
        Ejecutar("INSERT INTO seg_usuario (ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES (@p0, @p1, 'ANTES', @p2, 'N', 'S')", n, "u" & n, pg.MD5("vieja"))
        ' The session globals are moved to that user so the form edits this user's record.
        g_strNombreUsuario = "u" & n : g_lngIdeUsuario = n : g_strNombreCompleto = "ANTES"
        Try
            ' The wrong password is tried first, and the record must stay as seeded, so the right
            ' password is tried on unchanged data.
            For Each anterior In {"errada", "vieja"}
                Dim barra As String = Nothing
                Dim a = Ui.Run(Sub(ans)
                                   ans.OnForm = Dialogo(Of frmUsuarioSistemaModificar)(Sub(f)
                                                                                           f.txtContraseñaAnterior.Text = anterior
                                                                                           f.txtUsuarioNombreCompletoNuevo.Text = "DESPUES"
                                                                                           f.txtContraseña.Text = "nueva" : f.txtConfirmarContraseña.Text = "nueva"
                                                                                           f.btnAceptar.PerformClick()
                                                                                           ' A rejected attempt may leave the dialog open;
                                                                                           ' closing it lets ShowDialog return.
                                                                                           If Not f.IsDisposed Then f.Close()
                                                                                       End Sub)
                                   Frm.frmUsuarioSistemaModificar.ShowDialog()
                                   ' The status bar text is read from this thread's main form
                                   ' instance.
                                   barra = Frm.mdisysalmacen.stb.Items("nom_completo").Text
                               End Sub)
                If anterior = "errada" Then
                    ' The message text is matched exactly as the program shows it.
                    Assert.Contains("Los datos anteriores no coiciden, verifíquelos e intente nuevamente.", a.Messages)
                    Assert.Equal("ANTES/" & pg.MD5("vieja"), Valor("SELECT CONCAT(nom_completo, '/', con_usuario) FROM seg_usuario WHERE ide_usuario=@p0", n))
                Else
                    Assert.Empty(a.Messages)
                    Assert.Equal("DESPUES", barra)
                End If
            Next
            ' After both attempts, only the one with the right password has taken effect.
            Assert.Equal("DESPUES/" & pg.MD5("nueva"), Valor("SELECT CONCAT(nom_completo, '/', con_usuario) FROM seg_usuario WHERE ide_usuario=@p0", n))
            Assert.Equal("DESPUES", g_strNombreCompleto)
        Finally
            ' The admin session globals are restored for the tests that follow.
            Sesion.Iniciar()
        End Try
    End Sub
End Class
