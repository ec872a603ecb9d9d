''' <summary>
''' Form that looks up an article by the code typed in txtCodigoAnterior and writes a new client
''' code and name onto that article. Each text change in txtCodigoAnterior runs a lookup that fills
''' the current and new name boxes. Accepting validates the four boxes, asks for confirmation, and
''' runs one UPDATE inside a transaction on the shared connection cn. If f_blnError reports a
''' failure, DeshacerTransaccion is called on that transaction.
''' </summary>
Public Class frmArticuloActualizarCodigo
    Public g_strCodigoRemitente As String

    ''' <summary>
    ''' Exit Function returns the Boolean default False, so only the final Return yields True.
    ''' txtNombre is filled only by a successful lookup, so an empty name means the code was not
    ''' found, and focus goes back to the code box.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtCodigoAnterior.Text = "" Then
            MsgBox("Debe ingresar una factura que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
            txtCodigoAnterior.Focus()
            Exit Function
        End If
        If txtNombre.Text = "" Then
            MsgBox("Debe ingresar una factura que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
            txtCodigoAnterior.Focus()
            Exit Function
        End If
        If txtNuevoNombre.Text = "" Then
            MsgBox("Debe ingresar el nombre del cliente.", MsgBoxStyle.Information, g_strApp)
            txtNuevoNombre.Focus()
            Exit Function
        End If
        If txtCodigoActual.Text = "" Then
            MsgBox("Debe ingresar el codigo del cliente.", MsgBoxStyle.Information, g_strApp)
            txtCodigoActual.Focus()
            Exit Function
        End If
        Return True
    End Function

    Private Sub GuardarRegistro()
        ' Commit follows the statement, so an exception from f_intSQL skips it and reaches the
        ' caller's handler with the transaction still open.
        g_Transaccion = cn.BeginTransaction
        ' Quotes are doubled so the SQL literal stays closed, e.g. O'Neil becomes O''Neil.
        f_intSQL("UPDATE alm_articulo SET cod_ter_cliente = '" & Replace(Me.txtCodigoActual.Text, "'", "''") & "', nit_cliente = '" & Replace(Me.txtNuevoNombre.Text, "'", "''") & "', " &
            "nom_cliente = '" & Replace(Me.txtNuevoNombre.Text, "'", "''") & "', rep_legal = '" & Replace(Me.txtNuevoNombre.Text, "'", "''") & "' " &
                                    "WHERE cod_articulo = '" & Replace(Me.txtCodigoAnterior.Text, "'", "''") & "'", cn, g_Transaccion)
        g_Transaccion.Commit()

        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then
            Exit Sub
        End If
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        On Error GoTo Err_btnAceptar_Click
        GuardarRegistro()

' Execution also falls through here after a normal save, so the rollback depends only on
' f_blnError's result.
Err_btnAceptar_Click:
        If f_blnError() Then DeshacerTransaccion(g_Transaccion)
    End Sub

    Private Sub frmArticuloActualizarCodigo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmArticuloActualizarCodigo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Missing images are ignored so the form still loads.
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images("Ok")
        Me.btnCancelar.Image = frmImg.img.Images("Prohibido")
        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BuscarRegistro()
        Dim ly_DataTable As DataTable
        On Error GoTo Err_ConsultarRegistro
        ly_DataTable = f_dtDataTable("SELECT * FROM alm_articulo WHERE cod_articulo ='" & Replace(Me.txtCodigoAnterior.Text, "'", "''") & "'", g_strConexion)
        If ly_DataTable.Rows.Count > 0 Then
            ' If the stored code differs from the typed text, this assignment raises TextChanged
            ' and starts another lookup.
            Me.txtCodigoAnterior.Text = ly_DataTable.Rows(0)("cod_articulo")
            Me.txtNombre.Text = ly_DataTable.Rows(0)("nom_articulo")
            Me.txtNuevoNombre.Text = ly_DataTable.Rows(0)("nom_articulo")
        Else
            ' Clearing the names makes validation reject an unknown code.
            Me.txtNombre.Text = ""
            Me.txtNuevoNombre.Text = ""
        End If
Err_ConsultarRegistro:
        f_blnError()
    End Sub

    Private Sub txtCodigoAnterior_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoAnterior.TextChanged
        ' A query runs on every keystroke.
        If txtCodigoAnterior.Text <> "" Then
            Call BuscarRegistro()
        End If
    End Sub

End Class
