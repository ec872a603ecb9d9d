' Adds or edits a row of table alm_grupo (code, name, deterioration value), choosing insert or
' update from the shared g_blnEditando flag. Accept validates the two required boxes, asks for
' confirmation, then saves inside a transaction opened on the shared connection cn and refreshes
' the list in frmGrupo. A duplicate code or name rolls the transaction back and keeps the form
' open. A successful save commits and closes the form, which disposes itself on close.
Imports FirebirdSql.Data.FirebirdClient
Public Class frmGrupoRegistro
    Friend g_intRow As Integer
    Friend g_lngCodTipoIngreso As Int64

    ''' <summary>
    ''' Returns True only when code and name are both non-empty; at the first empty box it shows a
    ''' message, focuses that box and ends returning the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Me.txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el código del grupo.", MsgBoxStyle.Information, g_strApp)
            Me.txtCodigo.Focus()
        ElseIf Me.txtGrupo.Text = "" Then
            MsgBox("Debe ingresar el grupo.", MsgBoxStyle.Information, g_strApp)
            Me.txtGrupo.Focus()
        Else
            Return True

        End If
    End Function

    Private Sub GuardarGrupo()
        Dim Cerrar As Boolean = True


        ' The transaction opens before the duplicate checks, so every early Exit Sub must roll it
        ' back; the checks themselves query through g_strConexion, not this transaction.
        g_Transaccion = cn.BeginTransaction

        Select Case g_blnEditando
            Case False
                ' Single quotes are doubled so a value like O'Neil becomes O''Neil and stays a
                ' valid SQL literal.
                If f_blnEncontrado("alm_grupo", "cod_grupo='" & Replace(Me.txtCodigo.Text, "'", "''") & "'", "cod_grupo", g_strConexion) = True Then
                    MsgBox("El código del grupo ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    Me.txtCodigo.Focus()
                    DeshacerTransaccion(g_Transaccion)
                    Exit Sub
                End If

                If f_blnEncontrado("alm_grupo", "nom_grupo='" & Replace(Me.txtGrupo.Text, "'", "''") & "'", "nom_grupo", g_strConexion) = True Then
                    MsgBox("El grupo ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    Me.txtGrupo.Focus()
                    DeshacerTransaccion(g_Transaccion)
                    Exit Sub
                End If

                ' Str writes the number with a period as decimal separator and a leading space
                ' when non-negative.
                f_intSQL("INSERT INTO alm_grupo (cod_grupo, por_deterioro, nom_grupo) VALUES('" & Replace(Me.txtCodigo.Text, "'", "''") & "','" & Str(txtdeterioro.Text) & "','" & Replace(Me.txtGrupo.Text, "'", "''") & "')", cn, g_Transaccion)

            Case True
                ' When editing, the code is the key and is not checked; only the name is compared
                ' against rows with a different code, so keeping the same name passes.
                If f_blnEncontrado("alm_grupo", "nom_grupo='" & Replace(Me.txtGrupo.Text, "'", "''") & "' AND cod_grupo <>'" & Replace(Me.txtCodigo.Text, "'", "''") & "'", "cod_grupo", g_strConexion) = True Then
                    MsgBox("El grupo ya se encuentra registrado con otro código.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    Me.txtGrupo.Focus()
                    DeshacerTransaccion(g_Transaccion)
                    Exit Sub
                End If

                f_intSQL("UPDATE alm_grupo SET nom_grupo = '" & Replace(Me.txtGrupo.Text, "'", "''") & "', por_deterioro = '" & Str(txtdeterioro.Text) & "' WHERE cod_grupo ='" & Replace(Me.txtCodigo.Text, "'", "''") & "'", cn, g_Transaccion)
        End Select

        g_Transaccion.Commit()
        Me.Close()

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        Dim g_strMsg As String

        If f_blnDatosCorrectos() = False Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Errors in the save or in the list refresh jump to L0; success also falls through to L0,
        ' and the rollback runs only when f_blnError reports an error.
        On Error GoTo L0
        GuardarGrupo()
        frmGrupo.LlenarGrupo()
L0:
        g_strMsg = ""
        If f_blnError(g_strMsg) = True Then DeshacerTransaccion(g_Transaccion)
    End Sub

    Private Sub frmGrupoRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmGrupoRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A missing image is skipped so it cannot stop the form from loading.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")

        On Error GoTo 0

        Dim g_strMsg As String

        On Error GoTo L0
' L0 directly follows the handler setup, so f_blnError runs on every load.
L0:
        g_strMsg = ""
        f_blnError(g_strMsg)
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
