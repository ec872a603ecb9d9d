''' <summary>
''' Sets the company's NIIF flag (configuracion.norma_niif) to 'S' or 'N' from the SI/NO choice.
''' Opened by frmniif (Nuevo and Modificar); the single configuracion row is updated either way.
''' </summary>
Public Class frmniifregistro
    Private Sub GuardarNorma()
        g_Tran = cn.BeginTransaction
        Dim cmd As New SqlCommand("UPDATE configuracion SET norma_niif = @norma_niif WHERE cod_entidad <> '0'", cn, g_Tran)
        cmd.Parameters.AddWithValue("@norma_niif", IIf(rbtsi.Checked, "S", "N"))
        cmd.ExecuteNonQuery()
        g_Tran.Commit()
        MyBase.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        On Error GoTo ErrBtnAceptar
        GuardarNorma()
ErrBtnAceptar:
        Dim strErrMsg As String = ""
        If pg.f_blnError(strErrMsg) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmniifregistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Public Sub frmniifregistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
    End Sub
End Class
