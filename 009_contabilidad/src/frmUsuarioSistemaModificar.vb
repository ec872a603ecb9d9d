Public Class frmUsuarioSistemaModificar

    Private Function f_blnDatosCorrectos() As Boolean
        If txtContraseñaAnterior.Text = "" Then
            MsgBox("Debe ingresar la contraseña anterior.", MsgBoxStyle.Information, g_strApp)
            txtContraseñaAnterior.Focus()
            Exit Function
        End If

        If txtContraseña.Text = "" Then
            MsgBox("Debe ingresar la contraseña del usuario.", MsgBoxStyle.Information, g_strApp)
            txtContraseña.Focus()
            Exit Function
        End If

        If txtConfirmarContraseña.Text = "" Then
            MsgBox("Debe confirmar la contraseña del usuario.", MsgBoxStyle.Information, g_strApp)
            txtConfirmarContraseña.Focus()
            Exit Function
        End If
        If txtContraseña.Text <> txtConfirmarContraseña.Text Then
            MsgBox("No coinciden la contraseña.", MsgBoxStyle.Information, g_strApp)
            txtContraseña.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub

        On Error GoTo SalidaError

        If Not SqlS.f_blnEncontrado("seg_usuario", "Nom_Usuario ='" & Replace(txtNombreUsuarioAnterior.Text, "'", "''") & "' AND Con_Usuario ='" & pg.MD5(txtContraseñaAnterior.Text) & "'", "con_usuario", g_strConexion) Then
            MsgBox("Los datos anteriores no coiciden, verifíquelos e intente nuevamente.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        g_Tran = cn.BeginTransaction

        SqlS.f_intSQL("UPDATE seg_usuario SET nom_completo ='" & Replace(txtUsuarioNombreCompletoNuevo.Text, "'", "''") & "',con_usuario ='" & pg.MD5(txtContraseña.Text) & "' WHERE ide_usuario ='" & g_lngIdeUsuario & "'", cn, g_Tran)

        g_Tran.Commit()

        g_strNombreCompleto = txtUsuarioNombreCompletoNuevo.Text
        mdiContabilidad.stb.Items.Item("nom_completo").Text = g_strNombreCompleto

        Me.Close()

        Exit Sub

SalidaError:
        Dim l_strMensajeError As String
        If pg.f_blnError(l_strMensajeError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmUsuarioSistemaModificar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmUsuarioSistemaModificar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtNombreUsuarioAnterior.Text = g_strNombreUsuario
        txtUsuarioNombreCompletoAnterior.Text = g_strNombreCompleto
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
    End Sub
End Class
