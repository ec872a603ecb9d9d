''' <summary>
''' Renames a subgroup by changing its code and name in alm_subgrupo. While txtCodigoAnterior is
''' non-empty, each edit looks up that code and fills the current and editable names. Accepting
''' validates the four fields, asks for confirmation, then runs one UPDATE inside a transaction on
''' the shared connection cn. That transaction is kept in g_Transaccion so the error handler in
''' btnAceptar_Click can undo it.
''' </summary>
Public Class frmSubgrupoActualizarCodigo

    ''' <summary>
    ''' Checks run in order, so only the first empty field is reported; an empty txtNombre means the
    ''' lookup found no row, hence focus returns to the old-code box.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtCodigoAnterior.Text = "" Then
            MsgBox("Debe ingresar un código que se encuentre registrado.", vbInformation, g_strApp)
            txtCodigoAnterior.Focus()
        ElseIf txtNombre.Text = "" Then
            MsgBox("Debe ingresar un código que se encuentre registrado.", vbInformation, g_strApp)
            txtCodigoAnterior.Focus()
        ElseIf txtNuevoNombre.Text = "" Then
            MsgBox("Debe ingresar el nombre del subgrupo.", vbInformation, g_strApp)
            txtNuevoNombre.Focus()
        ElseIf txtCodigoActual.Text = "" Then
            MsgBox("Debe ingresar el nuevo código del subgrupo.", vbInformation, g_strApp)
            txtCodigoActual.Focus()
        Else
            f_blnDatosCorrectos = True
        End If
    End Function

    Private Sub GuardarRegistro()
        g_Transaccion = cn.BeginTransaction()
        ' The duplicate check is skipped whenever g_blnEditando is True; otherwise, reusing the
        ' old code (old "A1", new "A1") finds the existing row and is rejected.
        If SqlS.f_blnEncontrado("alm_subgrupo", "cod_subgrupo = '" & Replace(txtCodigoActual.Text, "'", "''") & "'", "cod_subgrupo", g_strConexion) And Not g_blnEditando Then
            MsgBox("El código ya se encuentra asignado a otro subgrupo.", vbInformation, g_strApp)
            g_Transaccion.Rollback()
            txtCodigoActual.Focus()
        Else
            ' Matching on the old code lets the key itself change; single quotes are doubled in
            ' every value.
            SqlS.f_intSQL("UPDATE alm_subgrupo SET cod_subgrupo = '" & Replace(txtCodigoActual.Text, "'", "''") & "', nom_subgrupo = '" & Replace(txtNuevoNombre.Text, "'", "''") & "' WHERE cod_subgrupo = '" & Replace(txtCodigoAnterior.Text, "'", "''") & "'", cn, g_Transaccion)
            g_Transaccion.Commit()
            Me.Close()
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then
            Exit Sub
        ElseIf MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        On Error GoTo RecuperarError

        GuardarRegistro()

' Success also falls through to this label, so rollback depends only on pg.f_blnError returning
' True.
RecuperarError:
        Dim strMensaje As String = ""
        If pg.f_blnError(strMensaje) Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub frmSubgrupoActualizarCodigo_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmSubgrupoActualizarCodigo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Missing images are ignored, leaving the buttons without icons.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images.Item("Ok")
        btnCancelar.Image = frmImg.img.Images.Item("Prohibido")

        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BuscarRegistro()
        Dim dtDatos As DataTable
        On Error GoTo RecuperarError
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM alm_subgrupo WHERE cod_subgrupo ='" & Replace(txtCodigoAnterior.Text, "'", "''") & "'", g_strConexion)

        If dtDatos.Rows.Count > 0 Then
            txtCodigoAnterior.Text = dtDatos.Rows(0)("cod_subgrupo")
            txtNombre.Text = dtDatos.Rows(0)("nom_subgrupo")
            txtNuevoNombre.Text = dtDatos.Rows(0)("nom_subgrupo")
        Else
            ' Clearing both names makes validation reject an unregistered code.
            txtNombre.Text = ""
            txtNuevoNombre.Text = ""
        End If

RecuperarError:
        Dim strMensaje As String = ""
        pg.f_blnError(strMensaje)
    End Sub

    Private Sub txtCodigoAnterior_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigoAnterior.TextChanged
        ' Emptying the box skips the lookup, so previously loaded names stay visible.
        If txtCodigoAnterior.Text <> "" Then
            BuscarRegistro()
        End If
    End Sub

End Class
