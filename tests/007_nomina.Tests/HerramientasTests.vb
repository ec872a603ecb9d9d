''' <summary>NOM-49: Herramientas › Modificar datos de usuario changes the name and the password of the session's user.</summary>
Public Class HerramientasTests
    ''' <summary>
    ''' Runs the user-modification dialog inside Ui.Run, answering with DialogResult.OK and passing
    ''' 60 as its last argument. It returns the answerer, so callers can check the messages it
    ''' collected while the dialog ran.
    ''' </summary>
    Private Shared Function Cambiar(Anterior As String, Nueva As String) As DialogAnswerer
        Return Ui.Run(Sub(ans)
                          Sesion.Iniciar()
                          ' REPLACE resets user 77 to a known row whose stored password is
                          ' MD5('clave1'), so each test starts from the same hash whatever an
                          ' earlier run left.
                          Sql("REPLACE INTO seg_usuario (ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) " &
                                     "VALUES (77, 'prueba007', 'USUARIO DE PRUEBA', MD5('clave1'), 'N', 'S')")
                          ' The session globals are pointed at user 77, so the form edits that row
                          ' rather than the user that Sesion.Iniciar logged in.
                          Variables.g_strNombreUsuario = "prueba007" : Variables.g_strNombreCompleto = "USUARIO DE PRUEBA"
                          Variables.g_intIdeUsuario = 77 : Variables.g_lngIdeUsuario = 77
                          ' The handler is registered before ShowDialog, because ShowDialog blocks
                          ' until the dialog closes.
                          AlDialogo(ans, Sub(dlg)
                                             Ui.Ctl(Of TextBox)(dlg, "txtUsuarioNombreCompletoNuevo").Text = "USUARIO RENOMBRADO"
                                             ' The new password is typed in both boxes so the
                                             ' confirmation always matches; only Anterior decides
                                             ' whether the change is accepted.
                                             Ui.Ctl(Of TextBox)(dlg, "txtContraseñaAnterior").Text = Anterior
                                             Ui.Ctl(Of TextBox)(dlg, "txtContraseña").Text = Nueva
                                             Ui.Ctl(Of TextBox)(dlg, "txtConfirmarContraseña").Text = Nueva
                                             Clic(dlg, "btnAceptar")
                                         End Sub)
                          Formularios.Forma("frmUsuarioSistemaModificar").ShowDialog()
                      End Sub, DialogResult.OK, 60)
    End Function

    <Fact>
    Public Sub CambiaNombreYContraseña()
        Dim a = Cambiar("clave1", "clave2")
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM seg_usuario WHERE ide_usuario = 77 AND con_usuario = MD5('clave2') AND nom_completo = 'USUARIO RENOMBRADO'")))
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub RechazaContraseñaAnteriorErrada()
        Dim a = Cambiar("otra", "clave2")
        ' A wrong old password gives this message, and the next assertion shows the stored hash is
        ' still that of clave1.
        Assert.Contains("Los datos anteriores no coiciden, verifíquelos e intente nuevamente.", a.Messages)
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM seg_usuario WHERE ide_usuario = 77 AND con_usuario = MD5('clave1')")))
    End Sub
End Class
