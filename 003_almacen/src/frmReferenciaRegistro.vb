''' <summary>
''' Form for adding a new reference or renaming an existing one in alm_referencia. The shared flag
''' g_blnEditando picks insert or update. Accept checks the name, asks for confirmation, saves
''' inside a transaction and closes the form. It then reloads whichever list opened it.
''' </summary>
Public Class frmReferenciaRegistro
    Friend g_intRow As Integer
    Friend g_strIdeMunicipio As String

    ''' <summary>
    ''' Returns True only when a reference name was typed. Otherwise it shows a message, moves focus
    ''' to the box and falls through to the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtReferencia.Text = "" Then
            MsgBox("Debe ingresar el nombre de la referencia.", vbInformation, g_strApp)
            txtReferencia.Focus()
        Else
            Return True
        End If
    End Function
    Private Sub GuardarReferencia()
        Dim blnEditar As Boolean = True
        If g_blnEditando = False Then
            ' The new code is taken from the table before the duplicate checks run, so the code
            ' check below uses this generated value.
            txtCodigo.Text = SqlS.f_strMaximoMas1("alm_referencia", "cod_referencia", cn, g_Transaccion)

            If SqlS.f_blnEncontrado("alm_referencia", "cod_referencia='" & txtCodigo.Text & "'", "cod_referencia", g_strConexion) = True Then
                MsgBox("El código de la referencia ya se encuentra registrado.", vbInformation, g_strApp)
                txtCodigo.Focus()
                Return
            End If
            ' Single quotes are doubled so a name like O'Hara becomes O''Hara inside the SQL
            ' literal.
            If SqlS.f_blnEncontrado("alm_referencia", "nom_referencia='" & Replace(txtReferencia.Text, "'", "''") & "'", "nom_referencia", g_strConexion) = True Then
                MsgBox("La referencia ya se encuentra registrada.", vbInformation, g_strApp)
                txtReferencia.Focus()
                Return
            End If
            g_Transaccion = cn.BeginTransaction
            SqlS.f_intSQL("INSERT INTO alm_referencia(cod_referencia, nom_referencia) VALUES('" & txtCodigo.Text & "','" & Replace(txtReferencia.Text, "'", "''") & "')", cn, g_Transaccion)
        Else
            ' blnEditar is always True, so this branch runs whenever the form is editing.
            If g_blnEditando = blnEditar Then
                ' The record's own code is excluded, so saving an unchanged name does not count as
                ' a duplicate.
                If SqlS.f_blnEncontrado("alm_referencia", "nom_referencia='" & Replace(txtReferencia.Text, "'", "''") & "' AND cod_referencia <>'" & txtCodigo.Text & "'", "cod_referencia", g_strConexion) = True Then
                    MsgBox("La referencia se encuentra registrada con otro código.", vbInformation, g_strApp)
                    txtReferencia.Focus()
                    Return
                End If
                g_Transaccion = cn.BeginTransaction
                SqlS.f_intSQL("UPDATE alm_referencia SET nom_referencia = '" & Replace(txtReferencia.Text, "'", "''") & "' WHERE cod_referencia =" & txtCodigo.Text, cn, g_Transaccion)
            End If

        End If
        ' Reached only after one of the branches above has begun a transaction. The validation
        ' Returns leave before this line.
        g_Transaccion.Commit()
        Me.Close()
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub
        ' Any error while saving or refreshing jumps to L0. The success path also falls through to
        ' L0, and the transaction is rolled back only when f_blnError reports an error.
        On Error GoTo L0
        GuardarReferencia()

        ' A Tag of "1" means the form was opened from article registration, so that form's combo
        ' is refilled with the new reference.
        If txtCodigo.Tag = "1" Then
            frmArticuloRegistro.cboReferencia.Items.Clear()
            SqlS.LlenarObjeto("alm_referencia", "nom_referencia", "cod_referencia", "", "", frmArticuloRegistro.cboReferencia, g_strConexion, -1)
        Else
            frmReferencia.LlenarReferencia()
        End If
L0:
        If f_blnError() Then SqlS.DeshacerTransaccion(g_Transaccion)

    End Sub

    Private Sub frmReferenciaRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmReferenciaRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors while loading the button images are ignored, so a missing image does not stop the
        ' form from opening.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")
        On Error GoTo 0
        On Error GoTo L0
L0:     If f_blnError() Then Exit Sub
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
