''' <summary>
''' Lets the signed-in user change their full name and password. On load, the stored user name and
''' full name are shown from globals. Accept validates the fields, then checks the old password by
''' looking up the user name together with the MD5 hash of the entered old password. Only if that
''' check passes does it save the new full name and new password hash for g_lngIdeUsuario in a
''' transaction on cn. After that it refreshes the global name and the status bar, and closes the
''' form.
''' </summary>
Public Class frmUsuarioSistemaModificar

    ''' <summary>
    ''' Returns True only when all three password fields are filled and the new password matches its
    ''' confirmation; each Exit Function returns the default False after showing a message and
    ''' focusing the field to correct.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtContraseñaAnterior.Text = "" Then
            MsgBox("Debe ingresar la contraseña anterior.", MsgBoxStyle.Information, g_strApp)
            txtContraseñaAnterior.Focus()
            Exit Function
        ElseIf txtContraseña.Text = "" Then
            MsgBox("Debe ingresar la contraseña del usuario.", MsgBoxStyle.Information, g_strApp)
            txtContraseña.Focus()
            Exit Function
        ElseIf txtConfirmarContraseña.Text = "" Then
            MsgBox("Debe confirmar la contraseña del usuario.", MsgBoxStyle.Information, g_strApp)
            txtConfirmarContraseña.Focus()
            Exit Function
        ElseIf txtContraseña.Text <> txtConfirmarContraseña.Text Then
            MsgBox("No coinciden la contraseña.", MsgBoxStyle.Information, g_strApp)
            txtContraseña.Focus()
            Exit Function
        End If
        Return True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If
        On Error GoTo Err_btnAceptar
        ' The user name has single quotes doubled, and the password is compared as an MD5 hash,
        ' the same form the UPDATE below stores.
        If SqlS.f_blnEncontrado("seg_usuario", _
                                 "nom_usuario ='" & Replace(txtNombreUsuarioAnterior.Text, "'", "''") & _
                                 "' AND con_usuario ='" & pg.MD5(txtContraseñaAnterior.Text) & "'", _
                                 "con_usuario", g_strConexion) = False Then
            MsgBox("Los datos anteriores no coiciden, verifíquelos e intente nuevamente.", _
                    MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        g_Transaccion = cn.BeginTransaction
        SqlS.f_intSQL("UPDATE seg_usuario SET nom_completo ='" & Replace(Me.txtUsuarioNombreCompletoNuevo.Text, "'", "''") & _
                      "',con_usuario ='" & pg.MD5(Me.txtContraseña.Text) & _
                      "' WHERE Ide_Usuario =" & g_lngIdeUsuario, cn, g_Transaccion)
        g_Transaccion.Commit()
        ' These change only after Commit, so a failed update leaves the old name displayed.
        g_strNombreCompleto = txtUsuarioNombreCompletoNuevo.Text
        mdisysalmacen.stb.Items.Item("nom_completo").Text = txtUsuarioNombreCompletoNuevo.Text
        Close()
        Exit Sub
Err_btnAceptar:
        ' When pg.f_blnError returns True, the transaction is rolled back and the form stays open.
        If pg.f_blnError("") = True Then
            SqlS.DeshacerTransaccion(g_Transaccion)
            Exit Sub
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub frmUsuarioSistemaModificar_FormClosed(ByVal sender As Object, _
                                                    ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frmUsuarioSistemaModificar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtNombreUsuarioAnterior.Text = g_strNombreUsuario
        txtUsuarioNombreCompletoAnterior.Text = g_strNombreCompleto
        ' A missing image just leaves the button without an icon instead of aborting the load.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("Ok")
        btnCancelar.Image = frmImg.img.Images("Prohibido")
        On Error GoTo 0
    End Sub

End Class
