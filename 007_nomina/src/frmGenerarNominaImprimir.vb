''' <summary>
''' Form showing rows in the dgvNomina grid, with a button that exports them to a
''' semicolon-delimited CSV file.
''' </summary>
Public Class frmGenerarNominaImprimir
    Private Sub frmGenerarNominaImprimir_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' An empty grid only shows a message box, so the export helper never runs on zero rows.
        If dgvNomina.RowCount > 0 Then
            ' Passes ';' as the delimiter and "csv" as the extension; the helper's Boolean result
            ' is ignored.
            f_blnExportarArchivoPlano(Me.dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
        End If
    End Sub

    Private Sub dgvNomina_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNomina.CellContentClick

    End Sub

    Private Sub frmGenerarNominaImprimir_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.btnExportar.Image = My.Resources.Recursos.exportar16
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
    End Sub

End Class
