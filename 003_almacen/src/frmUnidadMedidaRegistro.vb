''' <summary>
''' Form for entering or editing a unit of measure (code, DIAN code, name) and saving it to the
''' unidad_medida table. On Aceptar it checks the required fields and asks for confirmation. It then
''' rejects duplicates and runs an INSERT or UPDATE inside the shared g_Transaccion, chosen by
''' g_blnEditando, and commits and closes the form. Errors raised while saving jump to a handler
''' that can roll that transaction back.
''' </summary>
Public Class frmUnidadMedidaRegistro
    Inherits System.Windows.Forms.Form

    Friend g_intRow As Integer
    Friend g_strIdeMunicipio As String

    Private Function f_blnDatosCorrectos() As Boolean

        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el código de la unidad de medida.", MsgBoxStyle.Information, g_strApp)
            txtCodigo.Focus()
            ' Return Nothing in a Boolean function yields False, so the caller treats an empty
            ' code as invalid.
            Return Nothing
        End If

        If txtUnidadMedida.Text = "" Then
            MsgBox("Debe ingresar el nombre de la unidad de medida.", MsgBoxStyle.Information, g_strApp)
            txtUnidadMedida.Focus()
            Return Nothing
        End If

        Return True
    End Function

    Private Sub GuardarUnidadMedida()

        Dim blnMensaje As Boolean = True

        ' g_blnEditando picks the path: False inserts a new row, while Case blnMensaje, which is
        ' always True here, updates the row keyed by the code.
        Select Case g_blnEditando

            Case False

                ' Single quotes are doubled before text goes into SQL literals; for example O'Neil
                ' becomes O''Neil. These early exits return before any transaction is begun, so
                ' nothing is left open.
                If f_blnEncontrado("unidad_medida", "cod_unidad_medida='" + Replace(txtCodigo.Text, "'", "''") + "'", "cod_unidad_medida", g_strConexion) Then
                    Call MsgBox("El código de la unidad de medida ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub
                End If

                If f_blnEncontrado("unidad_medida", "nom_unidad_medida='" + Replace(txtUnidadMedida.Text, "'", "''") + "'", "nom_unidad_medida", g_strConexion) Then
                    Call MsgBox("La unidad de medida ya se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                    txtUnidadMedida.Focus()
                    Exit Sub
                End If

                g_Transaccion = cn.BeginTransaction()
                Call f_intSQL("INSERT INTO unidad_medida(cod_unidad_medida, cod_dian, nom_unidad_medida) VALUES('" + Replace(txtCodigo.Text, "'", "''") + "','" + Replace(txtdian.Text, "'", "''") + "','" + Replace(txtUnidadMedida.Text, "'", "''") + "')", cn, g_Transaccion)

            Case blnMensaje

                ' When editing, a name counts as a duplicate only if a different code holds it, so
                ' saving a row with its own unchanged name passes.
                If f_blnEncontrado("unidad_medida", "nom_unidad_medida='" + Replace(txtUnidadMedida.Text, "'", "''") + "' AND cod_unidad_medida <>'" + Replace(txtCodigo.Text, "'", "''") + "'", "cod_unidad_medida", g_strConexion) Then
                    MsgBox("La unidad de medida se encuentra registrada con otro código.", MsgBoxStyle.Information, g_strApp)
                    txtUnidadMedida.Focus()
                    Exit Sub
                End If

                g_Transaccion = cn.BeginTransaction()
                Call f_intSQL("UPDATE unidad_medida SET nom_unidad_medida = '" + Replace(txtUnidadMedida.Text, "'", "''") + "', cod_dian = '" + Replace(txtdian.Text, "'", "''") + "' WHERE cod_unidad_medida ='" + Replace(txtCodigo.Text, "'", "''") + "'", cn, g_Transaccion)

        End Select

        ' Both branches begin g_Transaccion before reaching this point, so the commit covers
        ' exactly one INSERT or UPDATE.
        g_Transaccion.Commit()
        Me.Close()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' Errors from saving or from frmUnidadMedida.LlenarUnidadMedida jump to L0; a normal run
        ' also falls through to L0.
        On Error GoTo L0

        Call GuardarUnidadMedida()

        Call frmUnidadMedida.LlenarUnidadMedida()

L0:
        Dim strMsgError As String = ""
        ' The rollback of g_Transaccion runs only when f_blnError returns True.
        If f_blnError(strMsgError) Then
            Call SqlS.DeshacerTransaccion(g_Transaccion)
        End If

    End Sub

    Private Sub frmUnidadMedidaRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Me.Dispose()

    End Sub

    Private Sub frmUnidadMedidaRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any error while assigning the button images is ignored, so the form still loads without
        ' them.
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images("ok")
        Me.btnCancelar.Image = frmImg.img.Images("prohibido")
        On Error GoTo 0

        On Error GoTo L0
L0:

        Dim strMsgError As String = ""
        If f_blnError(strMsgError) Then
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
