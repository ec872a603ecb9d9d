''' <summary>
''' Sets the state (est_tercero) of the person frmActivaTerceroNomina selected: Activo '1',
''' Pensionado '2', Retirado '3', Otro none. Answers OK once saved.
''' </summary>
Public Class frmActivaTerceroNominaRegistro

    Private Sub frmActivaTerceroNominaRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposing on close means the next use of the default instance builds a fresh form with
        ' nothing selected.
        Me.Dispose()
    End Sub

    Private Sub frmActivaTerceroNominaRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.guardar16
        btnCancelar.Image = My.Resources.cancelar16
        On Error GoTo 0
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If cboEstado.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar el estado.", vbInformation, g_strApp)
            cboEstado.Focus()
            Exit Sub
        End If
        On Error GoTo fallo
        g_Tran = cn.BeginTransaction
        Dim cmd As New SqlCommand("UPDATE tercero SET est_tercero = @est_tercero WHERE cod_ter = @cod_ter", cn, g_Tran)
        ' Indices 0 to 2 store '1' to '3' (for example, index 1 stores '2'), and index 3 stores
        ' NULL.
        cmd.Parameters.AddWithValue("@est_tercero", If(cboEstado.SelectedIndex < 3, CObj(CStr(cboEstado.SelectedIndex + 1)), DBNull.Value))
        cmd.Parameters.AddWithValue("@cod_ter", txtCodigo.Text)
        cmd.ExecuteNonQuery()
        g_Tran.Commit()
        Me.DialogResult = DialogResult.OK
        Exit Sub
' On failure DialogResult stays unset, so the form remains open, and the transaction is rolled
' back only when f_blnError returns True.
fallo:
        If pg.f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
End Class
