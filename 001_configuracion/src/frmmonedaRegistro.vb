''' <summary>
''' Dialog that inserts or updates one row of table moneda from the two combo boxes, then reloads
''' the grid on frmmoneda. btnAceptar_Click asks for confirmation, then calls Guardarmoneda, which
''' works inside the shared transaction g_Tran on connection cn. The shared flag
''' Variables.g_blnEditando picks insert or update.
''' </summary>
Public Class frmmonedaRegistro

    Private Sub Guardarmoneda()
        Dim g_blnGrabar As Boolean = True

        ' This parses as (g_blnEditando = g_blnGrabar) = False; with g_blnGrabar True, not editing
        ' gives True = False, so False = False, which is True and leads to the insert.
        If Variables.g_blnEditando = g_blnGrabar = False Then
            g_Tran = cn.BeginTransaction
            Dim cmd As New SqlClient.SqlCommand("INSERT INTO moneda(ide_moneda, nom_moneda, nom_moneda1) VALUES(@ide_moneda, @nom_moneda, @nom_moneda1)", cn, g_Tran)
            cmd.Parameters.AddWithValue("@ide_moneda", f_strMaximoMas1("moneda", "ide_moneda", g_strConexion))
            cmd.Parameters.AddWithValue("@nom_moneda", cbomoneda.Text)
            cmd.Parameters.AddWithValue("@nom_moneda1", cbomonedas.Text)
            cmd.ExecuteNonQuery()

        ElseIf Variables.g_blnEditando = g_blnGrabar = True Then
            g_Tran = cn.BeginTransaction
            Dim cmd As New SqlClient.SqlCommand("UPDATE moneda SET nom_moneda ='" & cbomoneda.Text & "', nom_moneda1 ='" & cbomonedas.Text & "' WHERE ide_moneda = @ide_moneda", cn, g_Tran)
            ' The key comes from the row currently selected in frmmoneda's grid.
            cmd.Parameters.AddWithValue("@ide_moneda", frmmoneda.dgvmoneda.CurrentRow.Cells("cod_cargo").Value)
            cmd.ExecuteNonQuery()
        End If

        ' The two branches cover both flag values, so g_Tran is always begun before this commit.
        g_Tran.Commit()

        Me.Close()
    End Sub

    Private Function f_blnDatosCorrectos() As Boolean
        Return True
    End Function

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.Yes Then
            On Error GoTo L0
            Guardarmoneda()

            With frmmoneda.dgvmoneda
                .DataSource = f_dsDataSet("SELECT * FROM moneda ORDER BY nom_moneda", "moneda", cn, Nothing)
                .DataMember = "moneda"
            End With

L0:
            ' L0 is reached on both success and error, so f_blnError alone decides whether g_Tran
            ' is passed to DeshacerTransaccion.
            If f_blnError("") Then
                DeshacerTransaccion(g_Tran)
            End If
        End If
    End Sub

    Private Sub frmmonedaRegistro_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Sub frmmonedaRegistro_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Missing images are skipped, then normal error handling is restored.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0
    End Sub

End Class
