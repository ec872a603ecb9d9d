' Keeps four count labels on the personnel form in step with the rows of their grids, and handles
' the button that creates a specialty. Each grid has an add handler and a remove handler. Both
' recompute the whole label from RowCount rather than adjusting a running total, so the label
' stays right however many rows one event adds or removes. The language and additional-knowledge
' grids count one row fewer than RowCount, while the work-experience and reference grids count
' every row.
Imports CrystalDecisions.CrystalReports.Engine
Imports SySObjects
Imports FirebirdSql.Data.FirebirdClient
Imports System.Math

Partial Public Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

#Region "DATAGRID"

    Private Sub dgvIdioma_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvIdioma.RowsAdded
        ' The total leaves one row out. With RowCount 1 the label shows no number, and with
        ' RowCount 4 it shows 3.
        If dgvIdioma.RowCount > 1 Then
            lblIdiomaAsignadas.Text = "Total asignados: " & FormatNumber(dgvIdioma.RowCount - 1, 0)
        Else
            lblIdiomaAsignadas.Text = "Total asignados: "
        End If
    End Sub

    ''' <summary>
    ''' Uses the same rule as the add handler, so removing rows down to a single remaining row
    ''' blanks the number.
    ''' </summary>
    Private Sub dgvIdioma_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvIdioma.RowsRemoved
        If dgvIdioma.RowCount > 1 Then
            lblIdiomaAsignadas.Text = "Total asignados: " & FormatNumber(dgvIdioma.RowCount - 1, 0)
        Else
            lblIdiomaAsignadas.Text = "Total asignados: "
        End If
    End Sub

    Private Sub dgvConocimientosAdicionales_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvConocimientosAdicionales.RowsAdded
        ' Leaves one row out like the language grid, so the two handlers here must be changed
        ' together to keep both labels consistent.
        If dgvConocimientosAdicionales.RowCount > 1 Then
            lblConocimientoAsignadas.Text = "Total asignados: " & FormatNumber(dgvConocimientosAdicionales.RowCount - 1, 0)
        Else
            lblConocimientoAsignadas.Text = "Total asignados: "
        End If
    End Sub

    Private Sub dgvConocimientosAdicionales_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvConocimientosAdicionales.RowsRemoved
        If dgvConocimientosAdicionales.RowCount > 1 Then
            lblConocimientoAsignadas.Text = "Total asignados: " & FormatNumber(dgvConocimientosAdicionales.RowCount - 1, 0)
        Else
            lblConocimientoAsignadas.Text = "Total asignados: "
        End If
    End Sub

    Private Sub dgvExperienciaLaboral_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvExperienciaLaboral.RowsAdded
        ' Counts every row, so RowCount 0 leaves the label blank and RowCount 1 shows 1.
        ' FormatNumber with 0 writes the count without decimal places.
        If dgvExperienciaLaboral.RowCount <> 0 Then
            lblExperienciaAsignadas.Text = "Total asignadas: " & FormatNumber(dgvExperienciaLaboral.RowCount, 0)
        Else
            lblExperienciaAsignadas.Text = "Total asignadas: "
        End If
    End Sub

    Private Sub dgvExperienciaLaboral_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvExperienciaLaboral.RowsRemoved
        If dgvExperienciaLaboral.RowCount <> 0 Then
            lblExperienciaAsignadas.Text = "Total asignadas: " & FormatNumber(dgvExperienciaLaboral.RowCount, 0)
        Else
            lblExperienciaAsignadas.Text = "Total asignadas: "
        End If
    End Sub

    ''' <summary>
    ''' Uses the same rule as the work-experience grid, with no row left out of the total.
    ''' </summary>
    Private Sub dgvReferencias_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvReferencias.RowsAdded
        If dgvReferencias.RowCount <> 0 Then
            lblReferenciaAsignadas.Text = "Total asignadas: " & FormatNumber(dgvReferencias.RowCount, 0)
        Else
            lblReferenciaAsignadas.Text = "Total asignadas: "
        End If
    End Sub

    Private Sub dgvReferencias_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvReferencias.RowsRemoved
        If dgvReferencias.RowCount <> 0 Then
            lblReferenciaAsignadas.Text = "Total asignadas: " & FormatNumber(dgvReferencias.RowCount, 0)
        Else
            lblReferenciaAsignadas.Text = "Total asignadas: "
        End If
    End Sub
#End Region

    Private Sub btnCrearCargos_Click(sender As Object, e As EventArgs) Handles btnCrearCargos.Click
        ' The create call runs before the lookup with the same code text, so the lookup that fills
        ' txtNombreEspecialidad reflects what the create call did.
        Procedimientos.Crearespecialidad(txtCodigoEspecialidad.Text)
        BuscarEspecialidad(txtCodigoEspecialidad.Text, txtNombreEspecialidad)
    End Sub

    Private Sub cboPaisExpedida_TextChanged(sender As Object, e As EventArgs) Handles cboPaisExpedida.TextChanged

    End Sub

End Class
