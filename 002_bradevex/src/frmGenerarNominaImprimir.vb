''' <summary>
''' Windows form that lists payroll rows in a grid and, on request, writes them to a
''' semicolon-separated CSV file, showing a message instead when the grid holds no rows.
''' </summary>
Public Class frmGenerarNominaImprimir

    Private Sub frmGenerarNominaImprimir_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means a closed instance cannot be shown again; callers need a new
        ' form.
        Me.Dispose()
    End Sub

    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        Cursor.Current = Cursors.WaitCursor
        If dgvNomina.RowCount > 0 Then
            ' Only reached with at least one grid row; the delimiter is ';' and the extension
            ' "csv".
            f_blnExportarArchivoPlano(dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub

    Private Sub dgvNomina_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNomina.CellContentClick

    End Sub

    Private Sub frmGenerarNominaImprimir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
