''' <summary>
''' Ventana de consulta: una rejilla de sólo lectura llenada con una consulta con parámetros, y un botón Cerrar.
''' </summary>
Public Class frmConsultaBase
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Read-only result grid. Derived forms bind their query results to its DataSource, and
    ''' frmSelTercero reads its CurrentRow.
    ''' </summary>
    Friend WithEvents dgv As New DataGridView
    ''' <summary>
    ''' Protected so derived forms can add their own buttons. The panel flows right to left, so
    ''' Cerrar, added first, sits at the far right and every later button lines up to its left.
    ''' </summary>
    Protected pnlBotones As New FlowLayoutPanel
    Friend WithEvents btnCerrar As New Button

    Public Sub New()
        dgv.Dock = DockStyle.Fill
        dgv.ReadOnly = True
        dgv.AllowUserToAddRows = False
        ' Full-row selection with no placeholder row makes CurrentRow always a real data row,
        ' which frmSelTercero relies on when it reads cells by column name.
        dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        pnlBotones.Dock = DockStyle.Bottom : pnlBotones.Height = 34 : pnlBotones.FlowDirection = FlowDirection.RightToLeft
        btnCerrar.Text = "Cerrar"
        pnlBotones.Controls.Add(btnCerrar)
        ' The grid is added before the button panel. Docking is laid out from the last-added
        ' control backwards, so the bottom panel takes its strip first and the Fill grid gets only
        ' the space left above it.
        Controls.Add(dgv)
        Controls.Add(pnlBotones)
        ClientSize = New Size(760, 440)
        StartPosition = FormStartPosition.CenterScreen
        ' Esc runs Cerrar.
        CancelButton = btnCerrar
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed as soon as it closes, so a closed instance cannot be shown again.
        Me.Dispose()
    End Sub
End Class

''' <summary>Movimientos de la cuenta de presupuesto seleccionada en frmPresupuesto entre las fechas de frmRangos.</summary>
Public Class frmVerMovPresupuesto
    Inherits frmConsultaBase
    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Any error jumps to L0 and leaves the grid as it was.
        On Error GoTo L0
        ' Reads the account from whatever row is current in frmPresupuesto's plan grid. With no
        ' current row, CurrentRow is Nothing, the access raises an error and execution goes to L0.
        Dim strCuenta As String = pg.f_strNulo(frmPresupuesto.dgvPlanContable.CurrentRow.Cells("cod_cue").Value)
        Text = "Movimiento de Presupuesto de --> " & strCuenta
        ' The arguments after the SQL fill @p0 to @p2 in order. Both dates come from frmRangos
        ' through CDate, so an unparseable date also ends at L0. BETWEEN includes both end dates.
        dgv.DataSource = f_dtConsulta("SELECT * FROM view_con_encabezado_detalle WHERE cod_pre = @p0 AND fec_enc BETWEEN @p1 AND @p2 ORDER BY fec_enc, num_enc",
                                      strCuenta, CDate(frmRangos.mskFecIni.Text), CDate(frmRangos.mskFecFin.Text))
' There is no Exit Sub above this label, so pg.f_blnError runs after a successful load as well as
' after an error.
L0:     pg.f_blnError("")
    End Sub
End Class

''' <summary>
''' Retenciones e impuestos por mes (g_strRetencionMes: "Retencion en la Fuente", "iva_facturado", "iva_compras",
''' "ica_facturado", "ica_pagado"): suma por mes de los movimientos del año de trabajo en las cuentas configuradas.
''' </summary>
Public Class frmRetencionesPorMes
    Inherits frmConsultaBase
    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Dim strCuentas As String
        ' "Retencion en la Fuente" takes the accounts listed in con_retencion. Both IVA values use
        ' the 2408 accounts and differ only in the title. Every other value, not just the two ICA
        ' ones, falls to the 2412 accounts.
        Select Case g_strRetencionMes
            Case "Retencion en la Fuente"
                Text = "Retención en la Fuente por Mes"
                strCuentas = "SELECT cod_cue FROM con_retencion"
            Case "iva_facturado", "iva_compras"
                Text = IIf(g_strRetencionMes = "iva_facturado", "IVA Facturado por Mes", "IVA en Compras por Mes")
                strCuentas = "SELECT cod_cue FROM contabilidad WHERE cod_cue LIKE '2408%'"
            Case Else
                Text = IIf(g_strRetencionMes = "ica_facturado", "ICA Facturado por Mes", "ICA Pagado por Mes")
                strCuentas = "SELECT cod_cue FROM contabilidad WHERE cod_cue LIKE '2412%'"
        End Select
        ' The account list is spliced into IN (...) as a subquery and only the year is a
        ' parameter. Each result row is one account in one month: two March movements of 100 and
        ' 50 debit on one account give a single row with mes 3 and debito 150.
        dgv.DataSource = f_dtConsulta("SELECT MONTH(fec_enc) AS mes, cod_cue, nom_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " &
                                      "FROM view_con_encabezado_detalle WHERE YEAR(fec_enc) = @p0 AND cod_cue IN (" & strCuentas & ") " &
                                      "GROUP BY MONTH(fec_enc), cod_cue, nom_cue ORDER BY mes, cod_cue", g_intAñoActual)
L0:     pg.f_blnError("")
    End Sub
End Class

''' <summary>
''' Búsqueda de terceros. Con bSelEntContabilidad (registro de saldos iniciales NIIF) el tercero elegido pasa al
''' registro que indica Tag; el resultado es OK al elegir.
''' </summary>
Public Class frmSelTercero
    Inherits frmConsultaBase
    ''' <summary>
    ''' Set by the caller before showing the form. It is cleared after every choice, so the next use
    ''' starts with it off.
    ''' </summary>
    Friend bSelEntContabilidad As Boolean
    Friend WithEvents txtBuscar As New TextBox
    Friend WithEvents btnBuscar As New Button, btnAceptar As New Button

    Public Sub New()
        Text = "Seleccionar Tercero"
        btnBuscar.Text = "Buscar" : btnAceptar.Text = "Aceptar"
        pnlBotones.Controls.Add(btnAceptar)
        Dim pnlBuscar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
        txtBuscar.Width = 300
        pnlBuscar.Controls.AddRange(New Control() {New Label With {.Text = "Nombre o código", .AutoSize = True, .Margin = New Padding(3, 8, 3, 0)}, txtBuscar, btnBuscar})
        Controls.Add(pnlBuscar)
        ' Enter runs the search, not the selection.
        AcceptButton = btnBuscar
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        ' The one @p0 is tested against name, code and NIT. The text is trimmed and wrapped in %,
        ' so it matches anywhere in the field. An empty box becomes '%%', which matches every
        ' tercero whose compared fields are not null.
        dgv.DataSource = f_dtConsulta("SELECT cod_ter, nit_ter, nom_ter FROM tercero WHERE nom_ter LIKE @p0 OR cod_ter LIKE @p0 OR nit_ter LIKE @p0 ORDER BY nom_ter",
                                      "%" & txtBuscar.Text.Trim & "%")
L0:     pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Runs both for the Aceptar button and for a double-click on a grid cell.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click, dgv.CellDoubleClick
        If dgv.CurrentRow Is Nothing Then Exit Sub
        ' The choice is handed back through these two globals, which the caller reads once
        ' ShowDialog returns OK.
        g_strCodigoTercero = pg.f_strNulo(dgv.CurrentRow.Cells("cod_ter").Value)
        g_strNombreTercero = pg.f_strNulo(dgv.CurrentRow.Cells("nom_ter").Value)
        ' Only when the flag is set and Tag names that form exactly, the NIT is written into it.
        ' Its Leave handler is then called directly, so that form runs its own lookup as if the
        ' user had left the box.
        If bSelEntContabilidad AndAlso Convert.ToString(Tag) = "frmMovimientoContabilidadSaldoInicialRegistroniif" Then
            frmMovimientoContabilidadSaldoInicialRegistroniif.txtNit.Text = pg.f_strNulo(dgv.CurrentRow.Cells("nit_ter").Value)
            frmMovimientoContabilidadSaldoInicialRegistroniif.txtNit_Leave(Nothing, Nothing)
        End If
        bSelEntContabilidad = False
        ' DialogResult is set before Close so that ShowDialog returns OK.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class

''' <summary>Impresión del cheque de un comprobante de egreso (m_strIdeEncabezado = id_enc).</summary>
Public Class frmChequeImprimir
    Inherits frmConsultaBase
    ''' <summary>
    ''' Set by the caller before the form loads. It holds id_enc as text and is converted with
    ''' pg.f_Val for the query.
    ''' </summary>
    Friend m_strIdeEncabezado As String
    Friend WithEvents btnImprimir As New Button

    Public Sub New()
        Text = "Imprimir Cheque"
        btnImprimir.Text = "Imprimir"
        pnlBotones.Controls.Add(btnImprimir)
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error GoTo L0
        ' Loads every line of that one voucher from the joined header/detail view.
        dgv.DataSource = f_dtConsulta("SELECT * FROM view_con_encabezado_detalle WHERE id_enc = @p0", pg.f_Val(m_strIdeEncabezado))
L0:     pg.f_blnError("")
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImprimir.Click
        On Error GoTo L0
        ' The grid's DataSource is the DataTable loaded in frm_Load. If nothing was loaded, or no
        ' rows came back, nothing is printed.
        Dim dt As DataTable = CType(dgv.DataSource, DataTable)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        ' The amount printed in words comes from vlr_doc of the first row only.
        Dim dblValor As Double = pg.f_Val(dt.Rows(0)("vlr_doc"))
        With frmReporteNet
            ' The report file is loaded from the Reportes folder under the application's
            ' directory, and the grid's DataTable becomes its data.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Cheque.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            .g_Reporte.SetDataSource(dt)
            ' The amount in words is wrapped in single quotes so the report reads the formula as a
            ' string literal.
            .g_Reporte.DataDefinition.FormulaFields.Item("valor_letras").Text = "'" & pg.f_strNumeroPalabra(dblValor, monedapais, monedapais1) & "'"
            .Text = "Cheque"
            .ShowDialog()
        End With
L0:     pg.f_blnError("")
    End Sub
End Class

''' <summary>Reclasificación de una cuenta NIIF: pasa los movimientos NIIF de una cuenta a otra en el año de trabajo.</summary>
Public Class frmreclasificacioncuentas
    Inherits frmRegistroBase
    Friend txtCodOrigen As New TextBox With {.Tag = "la cuenta de origen"}
    Friend txtCodniif As New TextBox With {.Tag = "la cuenta de destino"}, txtnomcueniif As New TextBox With {.ReadOnly = True}

    Public Sub New()
        Text = "Reclasificación de Cuentas"
        Campo("Cuenta NIIF de origen", txtCodOrigen, 120)
        Campo("Cuenta NIIF de destino", txtCodniif, 120)
        Campo("", txtnomcueniif)
    End Sub

    ''' <summary>
    ''' Both codes are required. Only the destination is checked, and it must exist in the NIIF plan
    ''' of the working year. The origin code is not looked up.
    ''' </summary>
    Protected Overrides Function f_blnDatosCorrectos() As Boolean
        If Not f_blnRequerido(txtCodOrigen, txtCodniif) Then Return False
        If Not f_blnExiste("SELECT cod_cue FROM contabilidad_niif WHERE cod_cue = @p0 AND anno_con = @p1", txtCodniif.Text.Trim, g_intAñoActual) Then
            MsgBox("La cuenta de destino no existe en el plan NIIF.", MsgBoxStyle.Information, g_strApp)
            txtCodniif.Focus()
            Return False
        End If
        Return True
    End Function

    Protected Overrides Sub Guardar()
        ' Only NIIF lines whose header in con_encabezado_movimiento1 falls in the working year are
        ' moved. Their NIIF name is set to txtnomcueniif's text as it stands.
        EjecutarSQL("UPDATE con_detalle_movimiento1 SET cod_cue_niif = @p0, nom_cue_niif = @p1 WHERE cod_cue_niif = @p2 AND id_enc IN " &
                    "(SELECT id_enc FROM con_encabezado_movimiento1 WHERE YEAR(fec_enc) = @p3)", txtCodniif.Text.Trim, txtnomcueniif.Text, txtCodOrigen.Text.Trim, g_intAñoActual)
    End Sub
End Class
