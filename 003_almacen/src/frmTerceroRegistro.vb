''' <summary>
''' Adds a third party (g_blnEditando False) or updates the one whose code the caller put in
''' txtCodigo (g_blnEditando True).
''' </summary>
Public Class frmTerceroRegistro

    ''' <summary>
    ''' The result stays False unless both checks pass. The identification is checked first, so with
    ''' both fields empty only its message shows.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtIdentificacion.Text = "" Then
            MsgBox("Debe ingresar la identificación del tercero.", vbInformation, g_strApp)
            txtIdentificacion.Focus()
            Exit Function
        ElseIf txtTercero.Text = "" Then
            MsgBox("Debe ingresar la razón social del tercero.", vbInformation, g_strApp)
            txtTercero.Focus()
            Exit Function
        End If
        f_blnDatosCorrectos = True
    End Function

    Private Sub GuardarTercero()
        Dim strSQL As String
        ' The identification is rejected only when another code already holds it. Doubling the
        ' quotes keeps both values usable inside the SQL literals.
        If SqlS.f_blnEncontrado("tercero", "nit_ter='" & Replace(txtIdentificacion.Text, "'", "''") & "' AND cod_ter <>'" & Replace(txtCodigo.Text, "'", "''") & "'", "cod_ter", g_strConexion) Then
            MsgBox("La identificación ya se encuentra registrada.", vbInformation, g_strApp)
            txtIdentificacion.Focus()
            Exit Sub
        End If

        ' The transaction is opened before the new code is obtained, so reading that code and
        ' inserting the row share one transaction.
        g_Transaccion = cn.BeginTransaction
        If g_blnEditando Then
            strSQL = "UPDATE tercero SET nit_ter=@nit, nom_ter=@nom, rep_legal=@rep, dir_ter=@dir, tel_ter=@tel, email=@email WHERE cod_ter=@cod"
        Else
            ' The new code is written into txtCodigo, so @cod below carries it into the insert.
            txtCodigo.Text = SqlS.f_strMaximoMas1("tercero", "cod_ter", cn, g_Transaccion)
            strSQL = "INSERT INTO tercero (cod_ter, nit_ter, nom_ter, rep_legal, dir_ter, tel_ter, email) VALUES (@cod, @nit, @nom, @rep, @dir, @tel, @email)"
        End If
        ' One command serves both statements. @cod filters the update and supplies the key on
        ' insert.
        Using cmd As New SqlClient.SqlCommand(strSQL, cn, g_Transaccion)
            cmd.Parameters.AddWithValue("@cod", txtCodigo.Text)
            cmd.Parameters.AddWithValue("@nit", txtIdentificacion.Text)
            cmd.Parameters.AddWithValue("@nom", txtTercero.Text)
            cmd.Parameters.AddWithValue("@rep", txtRepresentante.Text)
            cmd.Parameters.AddWithValue("@dir", txtDireccion.Text)
            cmd.Parameters.AddWithValue("@tel", txtTelefono.Text)
            cmd.Parameters.AddWithValue("@email", txtEmail.Text)
            cmd.ExecuteNonQuery()
        End Using
        ' After the commit the form closes, and FormClosed then disposes it.
        g_Transaccion.Commit()
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub

        ' A normal save also reaches Salir, so the rollback depends only on what pg.f_blnError
        ' reports.
        On Error GoTo Salir
        GuardarTercero()
Salir:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmTerceroRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing image does not stop the form from loading.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")
    End Sub

    ''' <summary>
    ''' Disposing on close means the form instance cannot be shown again.
    ''' </summary>
    Private Sub frmTerceroRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
