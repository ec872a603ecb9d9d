' Builds the employer payroll contribution documents for one closed payroll period. When the form
' is shown, it lists the eligible periods, one per month, and composes three dates: availability,
' accounting accrual and payment. Choosing a period stores its month and date range in form
' fields. Generar checks that the accrual date is not after the payment date, then runs the fill
' and total routines in a fixed order. After that, each edit to a contribution value cell
' reformats the cell and recomputes the summary, the budget grid and the total payment. Export
' writes the liquidation grid to a CSV file.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

#Region "Declaraciones Generales"
#End Region

#Region "Metodos"

    Private Sub btnGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerar.Click
        ' Any runtime error in this handler, including a failed CDate, jumps to Err_Renamed. The
        ' transaction in Variables.g_Tran is undone only when pg.f_blnError returns True.
        On Error GoTo Err_Renamed

        ' With no period chosen, the period fields set by cboPeriodo_SelectedIndexChanged may be
        ' empty, so generation stops here.
        If cboPeriodo.Text = "" Then
            Exit Sub
        End If

        ' Accrual 15/03 with payment 10/03 shows the message and stops. Equal dates pass. Text
        ' that is not a date makes CDate throw, which goes to the error handler.
        If CDate(txtFechaCausacion.Text) > CDate(txtFechaEgreso.Text) Then
            MsgBox("La fecha del egreso no puede ser menor que la fecha de la causación contable.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        ' Lets pending window messages run before the long sequence below blocks the UI thread.
        Application.DoEvents()

        Cursor = Cursors.WaitCursor

        ' The four contribution grids are filled before the summary, totals and budget grid that
        ' follow them. The CellEndEdit handlers later repeat only the summary, budget and total
        ' steps.
        Llenar_Personal()           'Pagos Patronales
        Llenar_Aportes_Salud()
        Llenar_Aportes_Pension()
        Llenar_Aportes_Riesgos()
        Llenar_Aportes_Parafiscales()
        Llenar_Resumen_Pago()
        Totales_Grilla()
        Total_Pago()

        Llenar_Grilla_Presupuesto()

        Cursor = Cursors.Default

        ' The button is disabled only after a run with no error, so generation happens once per
        ' form session. The error path leaves it enabled.
        btnGenerar.Enabled = False
        Exit Sub

' The cursor is restored first, so the wait cursor never stays after a failure.
Err_Renamed:
        Cursor = Cursors.Default
        Dim errdato As String
        errdato = ""
        If pg.f_blnError(errdato) Then
            SqlS.DeshacerTransaccion(Variables.g_Tran)
        End If
    End Sub

    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        ' The period id is escaped by doubling quotes and matched against the working year of
        ' per_desde. Rows(0) assumes the query returns at least one row, and this handler has no
        ' error trap.
        Dim dtDatos As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "' and YEAR(per_desde)='" & g_intAñoTrabajo & "'", g_strConexion)
        ' The month number is taken from the period's end date. For example, per_hasta 31/03 gives
        ' 3.
        m_bytMesFinalPeriodo = DateAndTime.Month(dtDatos.Rows(0).Item("per_hasta"))
        m_strNombreMes = dtDatos.Rows(0).Item("mes_periodo")
        m_dtmFechaInicio = dtDatos.Rows(0).Item("per_desde")
        m_dtmFechaFin = dtDatos.Rows(0).Item("per_hasta")
        pg.dtCerrar(dtDatos)

    End Sub

    ''' <summary>
    ''' Recomposes the availability date from month, year and day whenever any of those controls
    ''' loses focus.
    ''' </summary>
    Private Sub cboMesDisponibilidad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMesDisponibilidad.Leave

        Procedimientos.ComponerFecha(cboMesDisponibilidad, txtAñoDisponibilidad, txtDiaDisponibilidad, txtFechaDisponibilidad)

    End Sub

    Private Sub txtDiaDisponibilidad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiaDisponibilidad.Leave

        Procedimientos.ComponerFecha(cboMesDisponibilidad, txtAñoDisponibilidad, txtDiaDisponibilidad, txtFechaDisponibilidad)

        ' The result of the closed-period check is not used here, unlike in the payment-day
        ' handler.
        Procedimientos.f_dblPeriodoCerrado(txtFechaDisponibilidad.Text)

    End Sub
    Private Sub frmGenerarDocumentosPatronalesParafiscales_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Defaults are written only when not editing: the year comes from g_intAño and the day is
        ' today's. The month combos are left as they are.
        If Not Variables.g_blnEditando Then
            txtAñoDisponibilidad.Text = g_intAño
            txtDiaDisponibilidad.Text = DateAndTime.Now.Day
            txtAñoCausacion.Text = g_intAño
            txtDiaCausacion.Text = DateAndTime.Now.Day
            txtAñoEgerso.Text = g_intAño
            txtDiaEgreso.Text = DateAndTime.Now.Day
        End If

        Dim dtDatos As DataTable
        Dim intI As Integer
        Dim strMes As String = ""
        ' Lists periods already closed for payroll (per_cerrado 'S') whose employer and parafiscal
        ' documents are still open, for the working year, ordered by start date.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado_patronal_parafiscal ='N' AND per_cerrado ='S' AND YEAR(per_desde)='" & g_intAñoTrabajo & "' ORDER BY per_desde", g_strConexion)
        For intI = 0 To dtDatos.Rows.Count - 1
            ' Only the first period of each run of equal mes_periodo values is added, together
            ' with its ide_periodo. Two fortnights in March therefore show as one entry, the one
            ' starting earlier.
            If strMes <> dtDatos.Rows(intI).Item("mes_periodo") Then
                cboPeriodo.Items.Add(New ItemData(CStr(dtDatos.Rows(intI).Item("per_desde") & " - " & dtDatos.Rows(intI).Item("per_hasta") & " --> " & dtDatos.Rows(intI).Item("mes_periodo")), dtDatos.Rows(intI).Item("ide_periodo")))
                strMes = CStr(dtDatos.Rows(intI).Item("mes_periodo"))
            End If
        Next

        ' Composing all three dates here fills the txtFecha boxes before Generar or the Leave
        ' handlers run CDate on them.
        Procedimientos.ComponerFecha(cboMesDisponibilidad, txtAñoDisponibilidad, txtDiaDisponibilidad, txtFechaDisponibilidad)

        Procedimientos.ComponerFecha(cboMesCausacion, txtAñoCausacion, txtDiaCausacion, txtFechaCausacion)

        Procedimientos.ComponerFecha(cboMesEgreso, txtAñoEgerso, txtDiaEgreso, txtFechaEgreso)

    End Sub

    Private Sub cellTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cellTextBox.KeyPress
        ' m_strColumna is one field shared by all four grids and is set by their CellEnter
        ' handlers. Only keys typed into these value columns pass through pg.PF.
        Select Case m_strColumna
            Case "val_empleador_salud", "val_empleador_pension", "val_empleador_riesgos", "val_aporte_parafiscal"
                e.KeyChar = pg.PF(cellTextBox, e.KeyChar)
        End Select
    End Sub

    Private Sub dgvAporteSalud_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAporteSalud.CellEndEdit
        If m_strColumna = "val_empleador_salud" Then
            ' The value is parsed with pg.f_Val and shown in "N0" format: grouped digits with no
            ' decimals in the current culture, so 1234567.4 shows as 1,234,567 with a comma
            ' separator.
            dgvAporteSalud.Rows(e.RowIndex).Cells("val_empleador_salud").Value = Format(pg.f_Val(dgvAporteSalud.Rows(e.RowIndex).Cells("val_empleador_salud").Value), "N0")
        End If

        ' Recalculation runs after an edit in any column, not only the value column checked above.
        Llenar_Resumen_Pago()
        Llenar_Grilla_Presupuesto()
        Total_Pago()

    End Sub

    Private Sub dgvAporteSalud_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAporteSalud.CellEnter
        ' Records the column name that cellTextBox_KeyPress and the CellEndEdit handlers use to
        ' decide what to do.
        m_strColumna = dgvAporteSalud.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvAportePension_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAportePension.CellEnter
        m_strColumna = dgvAportePension.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvAporteRiesgos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAporteRiesgos.CellEnter
        m_strColumna = dgvAporteRiesgos.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvParafiscales_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvParafiscales.CellEnter
        m_strColumna = dgvParafiscales.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvAportePension_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAportePension.CellEndEdit
        If m_strColumna = "val_empleador_pension" Then
            dgvAportePension.Rows(e.RowIndex).Cells("val_empleador_pension").Value = Format(pg.f_Val(dgvAportePension.Rows(e.RowIndex).Cells("val_empleador_pension").Value), "N0")
        End If

        Llenar_Resumen_Pago()
        Llenar_Grilla_Presupuesto()
        Total_Pago()

    End Sub

    Private Sub dgvAporteRiesgos_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAporteRiesgos.CellEndEdit
        If m_strColumna = "val_empleador_riesgos" Then
            dgvAporteRiesgos.Rows(e.RowIndex).Cells("val_empleador_riesgos").Value = Format(pg.f_Val(dgvAporteRiesgos.Rows(e.RowIndex).Cells("val_empleador_riesgos").Value), "N0")
        End If

        Llenar_Resumen_Pago()
        Llenar_Grilla_Presupuesto()
        Total_Pago()

    End Sub

    Private Sub dgvParafiscales_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvParafiscales.CellEndEdit
        If m_strColumna = "val_aporte_parafiscal" Then
            dgvParafiscales.Rows(e.RowIndex).Cells("val_aporte_parafiscal").Value = Format(pg.f_Val(dgvParafiscales.Rows(e.RowIndex).Cells("val_aporte_parafiscal").Value), "N0")
        End If

        Llenar_Resumen_Pago()
        Llenar_Grilla_Presupuesto()
        Total_Pago()

    End Sub

    Private Sub cboMesCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMesCausacion.Leave
        Procedimientos.ComponerFecha(cboMesCausacion, txtAñoCausacion, txtDiaCausacion, txtFechaCausacion)
    End Sub

    Private Sub cboMesEgreso_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMesEgreso.Leave
        Procedimientos.ComponerFecha(cboMesEgreso, txtAñoEgerso, txtDiaEgreso, txtFechaEgreso)

        ' Same order rule as in Generar. On failure, focus returns to the payment month so the
        ' user corrects it.
        If CDate(txtFechaCausacion.Text) > CDate(txtFechaEgreso.Text) Then
            MsgBox("La fecha del egreso no puede ser menor que la fecha de la causación contable.", MsgBoxStyle.Information, g_strApp)
            cboMesEgreso.Focus()
        End If

    End Sub

    Private Sub txtDiaCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiaCausacion.Leave

        Procedimientos.ComponerFecha(cboMesCausacion, txtAñoCausacion, txtDiaCausacion, txtFechaCausacion)

        ' The accrual date is checked against closed periods, and the result is not used to stop
        ' anything.
        Procedimientos.f_dblPeriodoCerrado(txtFechaCausacion.Text)

    End Sub

    Private Sub txtDiaEgreso_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiaEgreso.Leave
        Procedimientos.ComponerFecha(cboMesEgreso, txtAñoEgerso, txtDiaEgreso, txtFechaEgreso)

        ' When the closed-period check returns False, the date-order check is skipped.
        If Not Procedimientos.f_dblPeriodoCerrado(txtFechaEgreso.Text) Then
            Exit Sub
        End If

        If CDate(txtFechaCausacion.Text) > CDate(txtFechaEgreso.Text) Then
            MsgBox("La fecha del egreso no puede ser menor que la fecha de la causación contable.", MsgBoxStyle.Information, g_strApp)
            txtDiaEgreso.Focus()
        End If
    End Sub

    Private Sub dgvLiquidarAportes_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLiquidarAportes.CellContentClick

    End Sub

    Private Sub dgvAporteSalud_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAporteSalud.CellContentClick

    End Sub

#End Region

    Private Sub btnExportar_Click(sender As System.Object, e As System.EventArgs) Handles btnExportar.Click
        Cursor.Current = Cursors.WaitCursor

        If dgvLiquidarAportes.RowCount > 0 Then
            ' The grid is exported with a semicolon separator and a csv extension. The flags
            ' passed are interpreted by f_blnExportarArchivoPlano.
            Dim blnConfirmar = f_blnExportarArchivoPlano(dgvLiquidarAportes, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            ' An empty liquidation grid produces this message instead of an empty file.
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub
End Class
