' Computes the work-experience summary on the personnel form, after the constructor sets up the
' status filter and a shared image scale. TotalEmpleoExperiencia reads every row of the experience
' grid. It counts employers by type code and sums the years and months, then writes the totals to
' the summary text boxes.
Partial Public Class frmPersonal
    Inherits System.Windows.Forms.Form

    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbImprimir As System.Windows.Forms.ToolStripSplitButton
    Private WithEvents tsmTerceroNomina As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmTerceroNominaImagen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmListaTerceroNomina As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmListaTerceroNominaFechaNacimiento As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmListaTerceroNominaTiempoLaboral As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmListaTerceroNominaNacionalidad As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmListaTerceroNominaPaisNacimiento As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmListaTerceroNominaGrupoSanguineo As System.Windows.Forms.ToolStripMenuItem

    Private m_PanStartPoint As New Point

    Public Sub New()
        InitializeComponent()

        With cboEstado.Items
            .Clear()
            .Add("1. Activo")
            .Add("2. Pensionado")
            .Add("3. Retirado")
            .Add("4. Otro")
            .Add("Todos")
            If .Count > 0 Then
                cboEstado.SelectedIndex = 4
            End If
        End With
        Imagen.g_dblEscalaActual = 0.3
    End Sub

    Private Sub TotalEmpleoExperiencia()
        Dim i As Integer
        Dim n_publico As Integer = 0
        Dim n_privado As Integer = 0
        Dim n_independiente As Integer = 0
        Dim n_años As Integer = 0
        Dim n_meses As Integer = 0

        txtTotalExperienciaAños.Text = ""
        txtTotalExperienciaMeses.Text = ""
        txtTotalPrivado.Text = ""
        txtTotalPublico.Text = ""
        txtTotalPublicoPrivado.Text = ""
        With Me.dgvExperienciaLaboral
            For i = 0 To .RowCount - 1
                ' Type codes are compared upper-cased, so "pri" counts as private; a row with any
                ' other code adds to no counter, but its years and months are still summed below.
                Select Case .Rows(i).Cells("tipo_empresa").Value.ToString.ToUpper
                    Case "PRI"
                        n_privado += 1
                    Case "PUB"
                        n_publico += 1
                    Case "IND"
                        n_independiente += 1
                End Select
                ' Cell values are added through implicit conversion, so each años and meses cell
                ' must hold a number.
                n_años += .Rows(i).Cells("años").Value
                n_meses += .Rows(i).Cells("meses").Value
            Next
        End With

        ' Carries whole years out of the month total, e.g. 30 months gives n_delta 2, leaving 6
        ' months and adding 2 years.
        If n_meses >= 12 Then
            Dim n_delta As Integer = n_meses \ 12
            n_meses = n_meses - (n_delta * 12)
            n_años = n_años + n_delta
        End If
        txtTotalExperienciaAños.Text = n_años
        txtTotalExperienciaMeses.Text = n_meses
        txtTotalPrivado.Text = n_privado
        txtTotalPublico.Text = n_publico
        txtTotalIndependiente.Text = n_independiente
        ' Shows the count of all three types, so independent rows are included in this total.
        txtTotalPublicoPrivado.Text = n_privado + n_publico + n_independiente
    End Sub

End Class
