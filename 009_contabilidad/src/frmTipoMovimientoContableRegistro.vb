' Registers or edits an accounting movement type in CON_TIPO_MOVIMIENTO. The save button first
' validates the input with f_blnDatosCorrectos, then asks for confirmation, then runs an INSERT or
' an UPDATE inside a transaction on the shared connection cn. The global flag g_blnEditando, which
' must be set before the form opens, picks the duplicate checks, the SQL statement, and whether
' the form closes or clears after saving. Rows are tied to the working year g_intAñoTrabajo, and
' after the commit the listing form frmTipoMovimientoContable is told to search again.
Imports SySObjects
Public Class frmTipoMovimientoContableRegistro

#Region "Variables"

    Dim strCodigoContableInteres As String


#End Region

    Private Sub frmTipoMovimientoContableRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only by reaching the final Return. Every failed check shows a message, focuses
    ''' the offending box and falls out of the function with the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim blnCorrecto As Boolean = True
        If txtCod.TextLength = 0 Then
            MsgBox("Digite el código para el comprobante.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, g_strApp)
            txtCod.Focus()
        ElseIf txtNom.TextLength = 0 Then
            MsgBox("Digite el nombre para el comprobante.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, g_strApp)
            txtNom.Focus()
        ElseIf txtCon.TextLength = 0 Then
            MsgBox("Digite el consecutivo para el comprobante.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, g_strApp)
            txtCon.Focus()
        ElseIf pg.f_Val(txtCon.Text) < 0 Then
            MsgBox("El consecutivo no puede ser negativo.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, g_strApp)
            txtCon.Focus()
        Else
            If Not g_blnEditando Then
                ' In new mode both the code and the name must be absent from the table. Single
                ' quotes are doubled so the typed text stays inside the SQL literal.
                If f_blnEncontrado("con_tipo_movimiento", "cod_tmc='" & Replace(txtCod.Text, "'", "''") & "'", "cod_tmc", cn, Nothing) Then
                    MsgBox("La cuenta ya se encuentra registrada en la base de datos.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, g_strApp)
                    txtCod.Focus()
                    Exit Function
                ElseIf f_blnEncontrado("con_tipo_movimiento", "nom_tmc='" & Replace(txtNom.Text, "'", "''") & "'", "nom_tmc", cn, Nothing) Then
                    MsgBox("EL nombre de la cuanta ya se encuentra registrada en la base de datos.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, g_strApp)
                    txtNom.Focus()
                    Exit Function
                End If
            Else
                Select Case g_blnEditando
                    Case True
                        ' When editing, the code is fixed, so only the name is checked, and the
                        ' row being edited is excluded by requiring a different cod_tmc.
                        If f_blnEncontrado("con_tipo_movimiento", "nom_tmc='" & Replace(txtNom.Text, "'", "''") & "' AND cod_tmc<>'" & Replace(txtCod.Text, "'", "''") & "'", "nom_tmc", cn, Nothing) Then
                            MsgBox("EL nombre de la cuanta ya se encuentra registrada en la base de datos con otro código.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, g_strApp)
                            txtNom.Focus()
                            Exit Function
                        End If
                End Select
            End If
            Return True
        End If
    End Function

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' Code and name are uppercased after validation, so the uppercased values are what get
        ' written.
        txtCod.Text = txtCod.Text.ToUpper
        txtNom.Text = txtNom.Text.ToUpper

        If MsgBox("¿Desea guardar los cambios realizados?.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, g_strApp) = MsgBoxResult.No Then Exit Sub
        Try
            pgb.Value = 0
            pgb.Maximum = 100
            pgb.Visible = True
            ' g_Tran is shared with f_intSQL, and the catch block rolls it back through
            ' DeshacerTransaccion.
            g_Tran = cn.BeginTransaction
            pgb.Value = 40
            Select Case g_blnEditando
                Case False
                    ' Checkbox states are stored as "S" or "N". The year is appended unquoted as a
                    ' number.
                    f_intSQL("INSERT INTO CON_TIPO_MOVIMIENTO (cod_tmc, nom_tmc, des_tmc, con_tmc, tradicional, mov_niif, anno) VALUES('" & Replace(txtCod.Text, "'", "''") & "','" & Replace(txtNom.Text, "'", "''") & "','" & Replace(txtDes.Text, "'", "''") & "','" & Replace(txtCon.Text, "'", "''") & "','" & IIf(chktradicional.Checked = True, "S", "N") & "','" & IIf(chkniif.Checked = True, "S", "N") & "'," & g_intAñoTrabajo & ");", cn, g_Tran)
                Case True
                    ' The update matches on both code and working year, so a code registered under
                    ' another year is left untouched.
                    f_intSQL("UPDATE CON_TIPO_MOVIMIENTO SET nom_tmc='" & Replace(txtNom.Text, "'", "''") & "',con_tmc='" & Replace(txtCon.Text, "'", "''") & "',des_tmc='" & Replace(txtDes.Text, "'", "''") & "', tradicional =" & "'" & IIf(chktradicional.Checked = True, "S", "N") & "', " & "mov_niif ='" & IIf(chkniif.Checked = True, "S", "N") & "' " & " WHERE cod_tmc='" & Replace(txtCod.Text, "'", "''") & "' and anno = " & g_intAñoTrabajo & ";", cn, g_Tran)
            End Select
            pgb.Value = 100
            g_Tran.Commit()
            pgb.Visible = False
            ' Calls the listing form's search handler directly so its grid shows the saved row.
            frmTipoMovimientoContable.btnBuscar_Click(Nothing, Nothing)
            MsgBox("Información almacenada con éxito.", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, g_strApp)
            ' After an edit the form closes. After an insert the fields are cleared for the next
            ' entry, and the checkboxes keep their state.
            If g_blnEditando Then
                Me.Close()
            Else
                txtCod.Text = String.Empty
                txtCon.Text = String.Empty
                txtDes.Text = String.Empty
                txtNom.Text = String.Empty
                txtCod.Focus()
            End If
        Catch ex As Exception
            ' The progress bar is hidden and the transaction rolled back only when pg.f_blnError
            ' returns True.
            If pg.f_blnError("") Then
                pgb.Visible = False
                DeshacerTransaccion(g_Tran)
            End If
        End Try
    End Sub


    Private Sub frmTipoMovimientoContableRegistro_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A missing image key does not stop the form from loading.
        On Error Resume Next
        btnGuardar.Image = frmImg.img.Images("guardar")
        btnCancelar.Image = frmImg.img.Images("cerrar")
    End Sub
End Class
