''' <summary>
''' Sets the customer-points settings of the company (configuracion.aplica_puntos 'S'/'N',
''' base_calculo and puntos). Opened by frmpuntos (Nuevo and Modificar); the single configuracion
''' row is updated either way.
''' </summary>
Public Class frmpuntosRegistro
    ''' <summary>
    ''' Opens the transaction on the shared cn and keeps it in g_Tran, so the ErrBtnAceptar handler
    ''' in btnAceptar_Click can roll it back. An error here skips Commit and Close and leaves the
    ''' form open.
    ''' </summary>
    Private Sub GuardarPuntos()
        g_Tran = cn.BeginTransaction
        ' The filter updates every configuracion row whose cod_entidad is not '0', and nothing
        ' checks how many rows change.
        Dim cmd As New SqlCommand("UPDATE configuracion SET aplica_puntos = @aplica_puntos, base_calculo = @base_calculo, puntos = @puntos WHERE cod_entidad <> '0'", cn, g_Tran)
        cmd.Parameters.AddWithValue("@aplica_puntos", IIf(rbtsi.Checked, "S", "N"))
        cmd.Parameters.AddWithValue("@base_calculo", pg.f_Val(txtCargo.Text))
        cmd.Parameters.AddWithValue("@puntos", pg.f_Val(txtnivel.Text))
        cmd.ExecuteNonQuery()
        g_Tran.Commit()
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Exit Function returns the default False, so the result is True only when both fields hold
    ''' text. A value of only spaces is not treated as empty.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtCargo.Text = "" Then
            MsgBox("Debe ingresar la base de calculo.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, My.Application.Info.ProductName)
            txtCargo.Focus()
            Exit Function
        ElseIf txtnivel.Text = "" Then
            MsgBox("Debe ingresar los puntos.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, My.Application.Info.ProductName)
            txtnivel.Focus()
            Exit Function
        End If
        Return True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        On Error GoTo ErrBtnAceptar
        GuardarPuntos()
' Both the success path and any error raised in GuardarPuntos fall through to this label. The
' rollback depends only on what pg.f_blnError reports.
ErrBtnAceptar:
        Dim strErrMsg As String = ""
        If pg.f_blnError(strErrMsg) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmpuntosRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Public Sub frmpuntosRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0
        AddHandler txtCargo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCargo.LostFocus, AddressOf pg.LostFocus
        AddHandler txtnivel.GotFocus, AddressOf pg.GotFocus
        AddHandler txtnivel.LostFocus, AddressOf pg.LostFocus
    End Sub
End Class
