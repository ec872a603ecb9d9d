''' <summary>
''' Renames a group's code and name in table alm_grupo. Typing an existing code triggers a lookup
''' that fills the current and proposed names. Confirming validates the four fields, asks the user,
''' then runs the duplicate check and the UPDATE inside a transaction on cn; errors while saving
''' lead to one exit that can roll it back.
''' </summary>
Public Class frmGrupoActualizarCodigo

    Private Function f_blnDatosCorrectos() As Boolean
        ' Returns True only when all four fields are filled; every other branch shows a message
        ' and falls through to the default False.
        If txtCodigoAnterior.Text = "" Then
            MsgBox("Debe ingresar un código que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
            txtCodigoAnterior.Focus()
        ElseIf txtNombre.Text = "" Then
            MsgBox("Debe ingresar un código que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
            txtCodigoAnterior.Focus()
        ElseIf txtNuevoNombre.Text = "" Then
            MsgBox("Debe ingresar el nombre del grupo.", MsgBoxStyle.Information, g_strApp)
            txtNuevoNombre.Focus()
        ElseIf txtCodigoActual.Text = "" Then
            MsgBox("Debe ingresar el nuevo código del grupo.", MsgBoxStyle.Information, g_strApp)
            txtCodigoActual.Focus()
        Else
            Return True
        End If
    End Function

    Private Sub GuardarRegistro()
        g_Transaccion = cn.BeginTransaction()
        ' The check is skipped when g_blnEditando is set. Otherwise keeping the old code, e.g. old
        ' "A1" and new "A1" to change only the name, counts as taken and is rejected. Quotes are
        ' doubled, so x'y is sent as x''y.
        If f_blnEncontrado("alm_grupo", "cod_grupo = '" & Replace(txtCodigoActual.Text, "'", "''") & "'", "cod_grupo", g_strConexion) = True And Not g_blnEditando Then
            MsgBox("El código ya se encuentra asignado a otro grupo.", MsgBoxStyle.Information, g_strApp)
            txtCodigoActual.Focus()
            g_Transaccion.Rollback()
            Exit Sub
        End If
        f_intSQL("UPDATE alm_grupo SET cod_grupo = '" & Replace(txtCodigoActual.Text, "'", "''") & "', nom_grupo = '" & Replace(txtNuevoNombre.Text, "'", "''") & "' WHERE cod_grupo = '" & Replace(txtCodigoAnterior.Text, "'", "''") & "'", cn, g_Transaccion)
        g_Transaccion.Commit()
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo Err_Renamed
        GuardarRegistro()
Salir:
        ' Any error from GuardarRegistro jumps here, and DeshacerTransaccion undoes the open
        ' transaction when f_blnError reports one.
        If f_blnError("") Then Call DeshacerTransaccion(g_Transaccion)
        Exit Sub
Err_Renamed:
        GoTo Salir
    End Sub

    Private Sub frmGrupoActualizarCodigo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmGrupoActualizarCodigo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Image loading failures are ignored so the form still opens without icons.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("Ok")
        btnCancelar.Image = frmImg.img.Images("Prohibido")
        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BuscarRegistro()
        Dim dtDatos As DataTable

        On Error GoTo Err_Renamed
        dtDatos = f_dtDataTable("SELECT * FROM alm_grupo WHERE cod_grupo ='" & Replace(txtCodigoAnterior.Text, "'", "''") & "'", g_strConexion)
        If dtDatos.Rows.Count > 0 Then
            txtCodigoAnterior.Text = dtDatos.Rows(0).Item("cod_grupo")
            txtNombre.Text = dtDatos.Rows(0).Item("nom_grupo")
            txtNuevoNombre.Text = dtDatos.Rows(0).Item("nom_grupo")
        Else
            txtNombre.Text = ""
            txtNuevoNombre.Text = ""
        End If
Salir:
        If f_blnError("") Then Exit Sub
        Exit Sub
Err_Renamed:
        GoTo Salir
    End Sub

    Private Sub txtCodigoAnterior_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoAnterior.TextChanged
        ' Queries on every keystroke. An emptied field keeps the previous names, but validation
        ' still stops on the empty code.
        If txtCodigoAnterior.Text <> "" Then BuscarRegistro()
    End Sub
End Class
