''' <summary>
''' New or edited row of seg_programa; g_blnEditando (set by frmPrograma) tells which.
''' </summary>
Public Class frmProgramaRegistro

    Private Sub frmProgramaRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmProgramaRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A missing or failing resource image only leaves the button without a picture.
        On Error Resume Next
        btnAceptar.Image = My.Resources.guardar
        btnCancelar.Image = My.Resources.cancelar
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The checks stop at the first failure, which gets a message and focus. True is returned only
    ''' when all checks pass.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Not IsNumeric(txtIdePrograma.Text) Then
            MsgBox("Debe ingresar el código numérico del programa.", 64 + 0, g_strApp)
            txtIdePrograma.Focus()
        ElseIf txtPrograma.Text.Trim = "" Then
            MsgBox("Debe ingresar el nombre del programa.", 64 + 0, g_strApp)
            txtPrograma.Focus()
        ElseIf Not g_blnEditando AndAlso SqlS.f_blnEncontrado("seg_programa", "ide_programa =" & CLng(txtIdePrograma.Text), "ide_programa", g_strConexion) Then
            MsgBox("El código del programa ya se encuentra registrado.", 64 + 0, g_strApp)
            txtIdePrograma.Focus()
        Else
            Return True
        End If
        Return False
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        On Error GoTo fallo
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' The transaction sits on the shared cn. On error, fallo rolls back only when
        ' pg.f_blnError returns True.
        g_Tran = cn.BeginTransaction
        ' The UPDATE changes only the name and leaves the code as the row key. The INSERT writes
        ' both values.
        Dim cmd As New SqlCommand(If(g_blnEditando,
            "UPDATE seg_programa SET nom_programa = @nom_programa WHERE ide_programa = @ide_programa",
            "INSERT INTO seg_programa(ide_programa, nom_programa) VALUES(@ide_programa, @nom_programa)"), cn, g_Tran)
        cmd.Parameters.AddWithValue("@ide_programa", CLng(txtIdePrograma.Text))
        cmd.Parameters.AddWithValue("@nom_programa", txtPrograma.Text.Trim)
        cmd.ExecuteNonQuery()
        g_Tran.Commit()
        frmPrograma.LlenarPrograma()
        If g_blnEditando Then
            Me.Close()
        Else
            ' After an insert the form stays open with empty boxes, so several programs can be
            ' entered in a row.
            txtIdePrograma.Text = "" : txtPrograma.Text = ""
            txtIdePrograma.Focus()
        End If
        Exit Sub
fallo:
        If pg.f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
