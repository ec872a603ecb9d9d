''' <summary>
''' Renames an article's code, and optionally its name, across the warehouse tables, after the user
''' enters the current code and the replacement values. Typing in txtCodigoAnterior triggers
''' BuscarRegistro, which loads the matching article's name into both name boxes or clears them.
''' btnAceptar then validates, asks for confirmation and runs GuardarRegistro. GuardarRegistro
''' rewrites the master row and every dependent table inside one transaction on cn, and closes the
''' form only after the commit.
''' </summary>
Public Class frmArticuloActualizarCodigo
    Public g_strCodigoRemitente As String
    ''' <summary>
    ''' Each failed check shows a message, focuses a box and leaves through Exit Function, so the
    ''' function returns the Boolean default False; only full success reaches Return True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If txtCodigoAnterior.Text = "" Then
            MsgBox("Debe ingresar un código que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
            txtCodigoAnterior.Focus()
            Exit Function
        End If

        ' txtNombre is filled only by a successful lookup, so an empty name here means the typed
        ' code matched no article.
        If txtNombre.Text = "" Then
            MsgBox("Debe ingresar un código que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
            txtCodigoAnterior.Focus()
            Exit Function
        End If

        If txtNuevoNombre.Text = "" Then
            MsgBox("Debe ingresar el nombre del artículo.", MsgBoxStyle.Information, g_strApp)
            txtNuevoNombre.Focus()
            Exit Function
        End If

        If txtCodigoActual.Text = "" Then
            MsgBox("Debe ingresar el nuevo código del artículo.", MsgBoxStyle.Information, g_strApp)
            txtCodigoActual.Focus()
            Exit Function
        End If

        Return True
    End Function

    ''' <summary>
    ''' Doubles single quotes so the text can sit inside a single-quoted SQL literal, e.g. A'B
    ''' becomes A''B.
    ''' </summary>
    Private Function EscaparTexto(texto As String) As String
        Return Replace(texto, "'", "''")
    End Function

    Private Sub GuardarRegistro()
        ' All updates share g_Transaccion, so the master row and its references change together or
        ' not at all.
        g_Transaccion = cn.BeginTransaction
        ' The master row is the only place the name changes; the following statements only repoint
        ' cod_articulo from the old value to the new one in each referencing table.
        f_intSQL("UPDATE alm_articulo SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "', nom_articulo = '" & EscaparTexto(txtNuevoNombre.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_articulo_orden_egreso_tipo_contabilidad SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_articulo_orden_ingreso_tipo_contabilidad SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_articulo_provedor SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_articulo_serial SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_articulo_vna_contabilidad SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_cotizacion_detalle SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_factura_detalle SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_factura_detalle1 SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_kardex SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_lista_detalle SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_orden_compra_detalle SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_orden_egreso_detalle SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_orden_ingreso_detalle SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        f_intSQL("UPDATE alm_remision_detalle SET cod_articulo = '" & EscaparTexto(txtCodigoActual.Text) & "' WHERE cod_articulo = '" & EscaparTexto(txtCodigoAnterior.Text) & "'", cn, g_Transaccion)
        ' Commit comes before Close, so the form stays open if any statement fails before this
        ' point.
        g_Transaccion.Commit()
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' An error raised inside GuardarRegistro jumps to L0 here, because GuardarRegistro has no
        ' handler of its own.
        On Error GoTo L0
        GuardarRegistro()
        Exit Sub
L0:     Dim l_strError As String = ""

        If f_blnError(l_strError) = True Then
            ' The still-open transaction is handed to DeshacerTransaccion only when f_blnError
            ' returns True.
            DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub frmArticuloActualizarCodigo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form once it closes, whether through Cancelar or after a successful save.
        Me.Dispose()
    End Sub

    Private Sub frmArticuloActualizarCodigo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Errors are ignored here so that missing images in frmImg do not stop the form from
        ' loading.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("Ok")
        btnCancelar.Image = frmImg.img.Images("Prohibido")
        On Error GoTo 0

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BuscarRegistro()
        On Error GoTo L0
        Dim dtDatos As DataTable

        ' This lookup uses g_strConexion rather than cn, so it runs outside the save transaction.
        dtDatos = f_dtDataTable("SELECT * FROM alm_articulo WHERE cod_articulo ='" & EscaparTexto(txtCodigoAnterior.Text) & "'", g_strConexion)
        If dtDatos.Rows.Count > 0 Then
            txtCodigoAnterior.Text = dtDatos.Rows(0)("cod_articulo")
            txtNombre.Text = dtDatos.Rows(0)("nom_articulo")
            txtNuevoNombre.Text = dtDatos.Rows(0)("nom_articulo")
        Else
            ' Clearing both names on a miss makes f_blnDatosCorrectos refuse to save an unknown
            ' code.
            txtNombre.Text = ""
            txtNuevoNombre.Text = ""
        End If

        On Error GoTo 0
        Exit Sub
L0:     Dim l_strError As String = ""
        ' A lookup error is only passed to f_blnError, and the name boxes keep whatever they held
        ' before.
        f_blnError(l_strError)
    End Sub

    Private Sub txtCodigoAnterior_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoAnterior.TextChanged
        ' Each keystroke runs a query. An emptied box skips the lookup and leaves the old names
        ' shown, but the first validation check still rejects the empty code.
        If txtCodigoAnterior.Text <> "" Then
            BuscarRegistro()
        End If
    End Sub
End Class
