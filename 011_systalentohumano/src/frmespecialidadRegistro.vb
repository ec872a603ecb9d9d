''' <summary>
''' Adds a specialty (especialidad). g_strEnviar brings the code typed on the CV and takes back the
''' code saved; it is left as it came when the dialog is cancelled.
''' </summary>
Public Class frmespecialidadRegistro
    ''' <summary>
    ''' The caller sets this before the form is shown, and Load copies it into txtCodigo. Only a
    ''' committed insert overwrites it with the trimmed code.
    ''' </summary>
    Friend g_strEnviar As String

    Private Sub frmespecialidadRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmespecialidadRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any error in these assignments is skipped, and On Error GoTo 0 restores normal handling
        ' afterwards.
        On Error Resume Next
        btnAceptar.Image = My.Resources.guardar16
        btnCancelar.Image = My.Resources.cancelar16
        txtCodigo.Text = g_strEnviar
        On Error GoTo 0
    End Sub

    Private Function f_blnDatosCorrectos() As Boolean
        If txtCodigo.Text.Trim = "" Then
            MsgBox("Debe ingresar el código de la especialidad.", vbInformation, g_strApp)
            txtCodigo.Focus()
        ElseIf txtNombre.Text.Trim = "" Then
            MsgBox("Debe ingresar el nombre de la especialidad.", vbInformation, g_strApp)
            txtNombre.Focus()
        Else
            ' A match on either code or name rejects the entry; for example, a new code with a
            ' name already stored still counts as registered. The values go in as parameters, so
            ' quotes need no doubling.
            Dim cmd As New SqlCommand("SELECT COUNT(*) FROM especialidad WHERE cod_especialidad = @cod_especialidad OR nom_especialidad = @nom_especialidad", cn)
            cmd.Parameters.AddWithValue("@cod_especialidad", txtCodigo.Text.Trim)
            cmd.Parameters.AddWithValue("@nom_especialidad", txtNombre.Text.Trim)
            If CInt(cmd.ExecuteScalar()) > 0 Then
                MsgBox("La especialidad ya se encuentra registrada.", vbInformation, g_strApp)
                txtCodigo.Focus()
            Else
                Return True
            End If
        End If
        ' Every failed check falls through to this line.
        Return False
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        On Error GoTo fallo
        If Not f_blnDatosCorrectos() Then Exit Sub
        g_Tran = cn.BeginTransaction
        Dim cmd As New SqlCommand("INSERT INTO especialidad(ide_especialidad, cod_especialidad, nom_especialidad) VALUES(@ide_especialidad, @cod_especialidad, @nom_especialidad)", cn, g_Tran)
        ' The id is the current maximum plus one, read inside the same transaction just before the
        ' insert; CLng turns the returned string into a number.
        cmd.Parameters.AddWithValue("@ide_especialidad", CLng(SqlS.f_strMaximoMas1("especialidad", "ide_especialidad", cn, g_Tran)))
        cmd.Parameters.AddWithValue("@cod_especialidad", txtCodigo.Text.Trim)
        cmd.Parameters.AddWithValue("@nom_especialidad", txtNombre.Text.Trim)
        cmd.ExecuteNonQuery()
        g_Tran.Commit()
        g_strEnviar = txtCodigo.Text.Trim
        Me.Close()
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
