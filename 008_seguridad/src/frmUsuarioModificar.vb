''' <summary>
''' Changes the user name and full name of the user frmUsuario selected (m_strIde_Usuario).
''' </summary>
Public Class frmUsuarioModificar
    ''' <summary>
    ''' This is the key of the user being changed. frmUsuario fills it before showing the form, and
    ''' both the duplicate query and the UPDATE's WHERE use it.
    ''' </summary>
    Friend m_strIde_Usuario As String

    Private Sub frmUsuarioModificar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmUsuarioModificar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.guardar
        btnCancelar.Image = My.Resources.cancelar
        On Error GoTo 0
    End Sub

    Private Function f_blnDatosCorrectos() As Boolean
        If txtUsuarioNuevo.Text.Trim = "" Then
            MsgBox("Debe ingresar el nombre del usuario.", 64 + 0, g_strApp)
            txtUsuarioNuevo.Focus()
        ElseIf txtNombreCompletoNuevo.Text.Trim = "" Then
            MsgBox("Debe ingresar el nombre completo del usuario.", 64 + 0, g_strApp)
            txtNombreCompletoNuevo.Focus()
        Else
            ' Stored names and the input are compared in lower case, and the user's own row is
            ' excluded. Example: renaming "ana" to "ANA" matches only that user's row, which is
            ' excluded, so the count is 0 and the change is allowed. This query runs on cn outside
            ' any transaction.
            Dim cmd As New SqlCommand("SELECT COUNT(*) FROM seg_usuario WHERE lower(nom_usuario) = @nom_usuario AND ide_usuario <> @ide_usuario", cn)
            cmd.Parameters.AddWithValue("@nom_usuario", txtUsuarioNuevo.Text.Trim.ToLower)
            cmd.Parameters.AddWithValue("@ide_usuario", m_strIde_Usuario)
            If CInt(cmd.ExecuteScalar()) > 0 Then
                MsgBox("El nombre de usuario ya se encuentra registrado.", 64 + 0, g_strApp)
                txtUsuarioNuevo.Focus()
            Else
                Return True
            End If
        End If
        Return False
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        On Error GoTo fallo
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' The validation query has already finished, so only the UPDATE runs inside g_Tran. Errors
        ' go to fallo, which rolls back when pg.f_blnError returns True.
        g_Tran = cn.BeginTransaction
        Dim cmd As New SqlCommand("UPDATE seg_usuario SET nom_usuario = @nom_usuario, nom_completo = @nom_completo WHERE ide_usuario = @ide_usuario", cn, g_Tran)
        cmd.Parameters.AddWithValue("@nom_usuario", txtUsuarioNuevo.Text.Trim)
        cmd.Parameters.AddWithValue("@nom_completo", txtNombreCompletoNuevo.Text.Trim)
        cmd.Parameters.AddWithValue("@ide_usuario", m_strIde_Usuario)
        cmd.ExecuteNonQuery()
        g_Tran.Commit()
        ' frmUsuario's list is refilled before this form closes, so it shows the new names.
        frmUsuario.LlenarUsuario()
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
