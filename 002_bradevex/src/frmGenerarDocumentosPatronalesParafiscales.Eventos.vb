' Event handlers for a form that loads payroll contribution data for a chosen period into several
' grids, checks the dates entered for it, lets the user edit employer amounts, and exports the
' result. The Shown handler fills cboPeriodo and composes the three dates, selecting a period
' loads its dates into the m_ fields, and btnGenerar_Click runs the Llenar_ fill methods in a
' fixed order before Totales_Grilla appends a totals row. The CellEnter handlers of four grids
' store the current column name in m_strColumna, which cellTextBox_KeyPress and the CellEndEdit
' handlers read to decide whether to filter keys or reformat the value. Each CellEndEdit then
' rebuilds the payment summary, the budget grid and the payment total.
Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
#End Region

    ''' <summary>
    ''' Appends a row to dgvLiquidarAportes and fills it with rounded results of f_dblCalcularTotal
    ''' for ten amount columns, passing start row 0, the column index twice and end row RowCount -
    ''' 2. With 5 rows before the add, the new row is index 5 and rows 0 to 4 are passed. Every call
    ''' appends another row, so calling it twice leaves two totals rows.
    ''' </summary>
    Friend Sub Totales_Grilla()
        Dim dtgTotales As DataGridView
        Dim fteFuenteTipo As System.Drawing.Font

        ' The row is added before any index is taken, because every later step treats the row at
        ' RowCount - 1 as the totals row and RowCount - 2 as the last one to include.
        dgvLiquidarAportes.Rows.Add()

        ' dtgTotales refers to the same grid, so the With block's .Columns and .RowCount read
        ' dgvLiquidarAportes.
        dtgTotales = dgvLiquidarAportes

        With dtgTotales
            dtgTotales.Rows(dgvLiquidarAportes.RowCount - 1).Cells("sal_basico").Value = Math.Round(f_dblCalcularTotal(dgvLiquidarAportes,
                                                                                            0,
                                                                                            .Columns("sal_basico").Index,
                                                                                            .RowCount - 2,
                                                                                            .Columns("sal_basico").Index), 2)

            dtgTotales.Rows(dgvLiquidarAportes.RowCount - 1).Cells("ing_base_cotizacion").Value = Math.Round(f_dblCalcularTotal(dgvLiquidarAportes,
                                                                                                     0,
                                                                                                     .Columns("ing_base_cotizacion").Index,
                                                                                                     .RowCount - 2,
                                                                                                     .Columns("ing_base_cotizacion").Index), 2)

            dtgTotales.Rows(dgvLiquidarAportes.RowCount - 1).Cells("val_pension").Value = Math.Round(f_dblCalcularTotal(dgvLiquidarAportes,
                                                                                            0,
                                                                                            .Columns("val_pension").Index,
                                                                                            .RowCount - 2,
                                                                                            .Columns("val_pension").Index), 2)

            dtgTotales.Rows(dgvLiquidarAportes.RowCount - 1).Cells("fon_solidaridad").Value = Math.Round(f_dblCalcularTotal(dgvLiquidarAportes,
                                                                                            0,
                                                                                            .Columns("fon_solidaridad").Index,
                                                                                            .RowCount - 2,
                                                                                            .Columns("fon_solidaridad").Index), 2)


            dtgTotales.Rows(dgvLiquidarAportes.RowCount - 1).Cells("fon_subsistencia").Value = Math.Round(f_dblCalcularTotal(dgvLiquidarAportes,
                                                                                             0,
                                                                                             .Columns("fon_subsistencia").Index,
                                                                                             .RowCount - 2,
                                                                                             .Columns("fon_subsistencia").Index), 2)

            ' Unlike the other totals, this one is stored as text formatted with N2 (thousands
            ' separators, two decimals) rather than as a number.
            dtgTotales.Rows(dgvLiquidarAportes.RowCount - 1).Cells("tot_pension").Value = Format(Math.Round(f_dblCalcularTotal(dgvLiquidarAportes,
                                                                                          0,
                                                                                          .Columns("tot_pension").Index,
                                                                                          .RowCount - 2,
                                                                                          .Columns("tot_pension").Index), 2), "N2")

            dtgTotales.Rows(dgvLiquidarAportes.RowCount - 1).Cells("val_salud").Value = Math.Round(f_dblCalcularTotal(dgvLiquidarAportes,
                                                                                            0,
                                                                                            .Columns("val_salud").Index,
                                                                                            .RowCount - 2,
                                                                                            .Columns("val_salud").Index), 2)

            dtgTotales.Rows(dgvLiquidarAportes.RowCount - 1).Cells("val_ccf").Value = Math.Round(f_dblCalcularTotal(dgvLiquidarAportes,
                                                                                             0,
                                                                                             .Columns("val_ccf").Index,
                                                                                             .RowCount - 2,
                                                                                             .Columns("val_ccf").Index), 2)

            dtgTotales.Rows(dgvLiquidarAportes.RowCount - 1).Cells("val_riesgos").Value = Math.Round(f_dblCalcularTotal(dgvLiquidarAportes,
                                                                                              0,
                                                                                              .Columns("val_riesgos").Index,
                                                                                              .RowCount - 2,
                                                                                              .Columns("val_riesgos").Index), 2)
            dtgTotales.Rows(dgvLiquidarAportes.RowCount - 1).Cells("val_parafiscal").Value = Math.Round(f_dblCalcularTotal(dgvLiquidarAportes,
                                                                                     0,
                                                                                              .Columns("val_parafiscal").Index,
                                                                                              .RowCount - 2,
                                                                                              .Columns("val_parafiscal").Index), 2)
            ' The label goes in the column just left of sal_basico, so sal_basico must not be the
            ' grid's first column or the index would be -1.
            dgvLiquidarAportes.Rows(dgvLiquidarAportes.RowCount - 1).Cells(.Columns("sal_basico").Index - 1).Value = "TOTAL"


        End With

        ' A new bold font of the same family, one point smaller than the grid's font, used only
        ' for the totals row.
        fteFuenteTipo = New System.Drawing.Font(dgvLiquidarAportes.Font.Name, dgvLiquidarAportes.Font.Size - 1, FontStyle.Bold)

        ' Styling is set on this row's DefaultCellStyle alone, so the data rows keep their look.
        With dgvLiquidarAportes.Rows(dgvLiquidarAportes.RowCount - 1)

            .DefaultCellStyle.BackColor = System.Drawing.Color.Beige
            .DefaultCellStyle.Font = fteFuenteTipo
            .DefaultCellStyle.ForeColor = System.Drawing.SystemColors.MenuHighlight

        End With
    End Sub

    ''' <summary>
    ''' Builds the whole liquidation for the selected period. Any runtime error, including a date
    ''' text that CDate cannot convert, jumps to PError.
    ''' </summary>
    Private Sub btnGenerar_Click(sender As Object, e As EventArgs) Handles btnGenerar.Click
        On Error GoTo PError
        ' With no period chosen the click does nothing and shows no message.
        If cboPeriodo.Text = "" Then Exit Sub
        ' The egress date must not come before the accounting causation date; the same rule is
        ' checked when leaving the egress fields.
        If CDate(txtFechaCausacion.Text) > CDate(txtFechaEgreso.Text) Then
            MsgBox("La fecha del egreso no puede ser menor que la fecha de la causación contable.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)

            Exit Sub
        End If
        ' Lets pending paint and input messages run before the wait cursor is shown and the long
        ' fill starts.
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        ' The fill order matters: the summary is built from the contribution grids filled before
        ' it, and the totals row is appended after the liquidation grid has its data.
        Llenar_Personal()
        Llenar_Aportes_Salud()
        Llenar_Aportes_Pension()
        Llenar_Aportes_Riesgos()
        Llenar_Aportes_Parafiscales()
        Llenar_Resumen_Pago()
        Totales_Grilla()
        Total_Pago()
        Llenar_Grilla_Presupuesto()
        Me.Cursor = Cursors.Default
        ' Disabling the button blocks a second run, which would call Totales_Grilla again and
        ' append another totals row.
        btnGenerar.Enabled = False
        Exit Sub
PError:
        ' The cursor is restored first so it is not left as a wait cursor after a failure.
        Me.Cursor = Cursors.Default
        Dim strMensajeError As String = ""
        ' The transaction in g_Tran is rolled back only when f_blnError returns True; otherwise
        ' the handler simply ends.
        If f_blnError(strMensajeError) Then
            DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen period's row and stores its dates in form fields for use by other methods.
    ''' The id comes from the ItemData added in the Shown handler, with single quotes doubled before
    ''' it is placed in the SQL text.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        Dim dtConfiguracionNomina As DataTable

        dtConfiguracionNomina = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " &
                                              "WHERE ide_periodo ='" & Replace(ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "'", g_strConexion)

        With dtConfiguracionNomina

            ' Only Rows(0) is read, so an id with no matching row raises an error here, and this
            ' handler has no error trap. A per_hasta in March gives m_bytMesFinalPeriodo = 3.
            m_bytMesFinalPeriodo = CByte(DateAndTime.Month(CDate(dtConfiguracionNomina.Rows(0).Item("per_hasta"))))
            m_strNombreMes = CStr(dtConfiguracionNomina.Rows(0).Item("mes_periodo"))
            m_dtmFechaInicio = dtConfiguracionNomina.Rows(0).Item("per_desde")
            m_dtmFechaFin = dtConfiguracionNomina.Rows(0).Item("per_hasta")

        End With

        ' The table is released once its four values are copied out.
        dtCerrar(dtConfiguracionNomina)

    End Sub

    Private Sub cboMesDisponibilidad_Leave(sender As Object, e As EventArgs) Handles cboMesDisponibilidad.Leave
        ' Rebuilds the availability date text from month, year and day whenever the month combo
        ' loses focus.
        ComponerFecha(cboMesDisponibilidad, txtAñoDisponibilidad, txtDiaDisponibilidad, txtFechaDisponibilidad)
    End Sub

    Private Sub txtDiaDisponibilidad_Leave(sender As Object, e As EventArgs) Handles txtDiaDisponibilidad.Leave
        ' The date is recomposed before f_dblPeriodoCerrado is called so the check sees the day
        ' just typed.
        ComponerFecha(cboMesDisponibilidad, txtAñoDisponibilidad, txtDiaDisponibilidad, txtFechaDisponibilidad)

        If Not f_dblPeriodoCerrado(txtFechaDisponibilidad.Text) Then
            Exit Sub
        End If

    End Sub

    Private Sub frmGenerarDocumentosPatronalesParafiscales_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim dtDatos As DataTable
        Dim i As Integer
        Dim strNombreIcono As String

        ' When not editing, the year comes from g_intAño and the day from today's date; the months
        ' keep whatever the combos hold.
        If Not g_blnEditando Then
            txtAñoDisponibilidad.Text = g_intAño
            txtDiaDisponibilidad.Text = Now.Day

            txtAñoCausacion.Text = g_intAño
            txtDiaCausacion.Text = Now.Day

            txtAñoEgerso.Text = g_intAño
            txtDiaEgreso.Text = Now.Day
        End If

        strNombreIcono = ""

        ' Lists only periods whose payroll is closed (per_cerrado = 'S') but whose employer
        ' contributions are still open (per_cerrado_patronal_parafiscal = 'N').
        dtDatos = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " &
                                "WHERE per_cerrado_patronal_parafiscal ='N' AND per_cerrado ='S' ",
                                g_strConexion)

        With dtDatos

            For i = 0 To dtDatos.Rows.Count - 1 Step 1
                ' strNombreIcono holds the previous row's mes_periodo, so a period is skipped only
                ' when its month name equals the row just before it; as the query has no ORDER BY,
                ' repeated months that are not adjacent are all added.
                If strNombreIcono <> dtDatos.Rows(i).Item("mes_periodo") Then
                    ' The shown text is "desde - hasta --> mes" and the stored value is
                    ' ide_periodo, which cboPeriodo_SelectedIndexChanged reads back.
                    cboPeriodo.Items.Add(New ItemData(dtDatos.Rows(i).Item("per_desde") & " - " & dtDatos.Rows(i).Item("per_hasta") & " --> " & dtDatos.Rows(i).Item("mes_periodo"), dtDatos.Rows(i).Item("ide_periodo")))
                    strNombreIcono = dtDatos.Rows(i).Item("mes_periodo")
                End If
            Next

        End With

        ' All three dates are composed after the prefill above, so the date boxes match the year
        ' and day just set.
        ComponerFecha(cboMesDisponibilidad, txtAñoDisponibilidad, txtDiaDisponibilidad, txtFechaDisponibilidad)
        ComponerFecha(cboMesCausacion, txtAñoCausacion, txtDiaCausacion, txtFechaCausacion)
        ComponerFecha(cboMesEgreso, txtAñoEgerso, txtDiaEgreso, txtFechaEgreso)

    End Sub

    ''' <summary>
    ''' Key filtering via PF applies only while the current column, as recorded by the CellEnter
    ''' handlers, is one of the four editable employer-amount columns; keys in other columns pass
    ''' unchanged.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cellTextBox.KeyPress

        Select Case m_strColumna
            Case "val_empleador_salud", "val_empleador_pension", "val_empleador_riesgos", "val_aporte_parafiscal"

                e.KeyChar = PF(cellTextBox, e.KeyChar)

        End Select

    End Sub

    ''' <summary>
    ''' After an edit the amount is reformatted as N0 (thousands separators, no decimals) and the
    ''' summary, budget grid and payment total are rebuilt from the new value.
    ''' </summary>
    Private Sub dgvAporteSalud_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAporteSalud.CellEndEdit

        ' m_strColumna holds the column of the cell last entered, which is the cell just edited,
        ' so only the employer-health column is reformatted.
        If m_strColumna = "val_empleador_salud" Then _
           dgvAporteSalud.Rows(e.RowIndex).Cells("val_empleador_salud").Value = Format(f_Val(dgvAporteSalud.Rows(e.RowIndex).Cells("val_empleador_salud").Value), "N0")

        Llenar_Resumen_Pago()
        Llenar_Grilla_Presupuesto()
        Total_Pago()
    End Sub

    ''' <summary>
    ''' The four CellEnter handlers share m_strColumna, so it always names the column of the most
    ''' recently entered cell in whichever grid that was.
    ''' </summary>
    Private Sub dgvAporteSalud_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAporteSalud.CellEnter
        m_strColumna = dgvAporteSalud.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvAportePension_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAportePension.CellEnter
        m_strColumna = dgvAportePension.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvAporteRiesgos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAporteRiesgos.CellEnter
        m_strColumna = dgvAporteRiesgos.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvParafiscales_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvParafiscales.CellEnter
        m_strColumna = dgvParafiscales.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvAportePension_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAportePension.CellEndEdit

        If m_strColumna = "val_empleador_pension" Then _
           dgvAportePension.Rows(e.RowIndex).Cells("val_empleador_pension").Value = Format(f_Val(dgvAportePension.Rows(e.RowIndex).Cells("val_empleador_pension").Value), "N0")

        Llenar_Resumen_Pago()
        Llenar_Grilla_Presupuesto()
        Total_Pago()
    End Sub

    Private Sub dgvAporteRiesgos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAporteRiesgos.CellEndEdit

        If m_strColumna = "val_empleador_riesgos" Then _
           dgvAporteRiesgos.Rows(e.RowIndex).Cells("val_empleador_riesgos").Value = Format(f_Val(dgvAporteRiesgos.Rows(e.RowIndex).Cells("val_empleador_riesgos").Value), "N0")

        Llenar_Resumen_Pago()
        Llenar_Grilla_Presupuesto()
        Total_Pago()
    End Sub

    Private Sub dgvParafiscales_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvParafiscales.CellEndEdit

        If m_strColumna = "val_aporte_parafiscal" Then _
          dgvParafiscales.Rows(e.RowIndex).Cells("val_aporte_parafiscal").Value = Format(f_Val(dgvParafiscales.Rows(e.RowIndex).Cells("val_aporte_parafiscal").Value), "N0")

        Llenar_Resumen_Pago()
        Llenar_Grilla_Presupuesto()
        Total_Pago()
    End Sub

    Private Sub cboMesCausacion_Leave(sender As Object, e As EventArgs) Handles cboMesCausacion.Leave
        ComponerFecha(cboMesCausacion, txtAñoCausacion, txtDiaCausacion, txtFechaCausacion)
    End Sub

    Private Sub cboMesEgreso_Leave(sender As Object, e As EventArgs) Handles cboMesEgreso.Leave
        ComponerFecha(cboMesEgreso, txtAñoEgerso, txtDiaEgreso, txtFechaEgreso)

        ' Same causation-before-egress rule as in btnGenerar_Click; focus returns to the month
        ' combo so the user can correct it.
        If CDate(txtFechaCausacion.Text) > CDate(txtFechaEgreso.Text) Then
            MsgBox("La fecha del egreso no puede ser menor que la fecha de la causación contable.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            cboMesEgreso.Focus()

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Together with txtDiaEgreso_Leave this keeps the chain availability ≤ causation ≤ egress. The
    ''' closed-period check runs first, then the ordering check.
    ''' </summary>
    Private Sub txtDiaCausacion_Leave(sender As Object, e As EventArgs) Handles txtDiaCausacion.Leave
        ComponerFecha(cboMesCausacion, txtAñoCausacion, txtDiaCausacion, txtFechaCausacion)

        If Not f_dblPeriodoCerrado(txtFechaCausacion.Text) Then
            Exit Sub
        End If

        ' The budget availability date must not be later than the causation date; focus returns to
        ' the day box when it is.
        If CDate(txtFechaDisponibilidad.Text) > CDate(txtFechaCausacion.Text) Then
            MsgBox("La fecha de la causación contable no puede ser menor que la fecha del registro presupuestal.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtDiaCausacion.Focus()

            Exit Sub
        End If
    End Sub

    Private Sub txtDiaEgreso_Leave(sender As Object, e As EventArgs) Handles txtDiaEgreso.Leave
        ' Recomposes the egress date, runs the closed-period check, then applies the
        ' causation-before-egress rule.
        ComponerFecha(cboMesEgreso, txtAñoEgerso, txtDiaEgreso, txtFechaEgreso)

        If Not f_dblPeriodoCerrado(txtFechaEgreso.Text) Then
            Exit Sub
        End If

        If CDate(txtFechaCausacion.Text) > CDate(txtFechaEgreso.Text) Then
            MsgBox("La fecha del egreso no puede ser menor que la fecha de la causación contable.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtDiaEgreso.Focus()

            Exit Sub
        End If
    End Sub

    Private Sub dgvLiquidarAportes_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLiquidarAportes.CellContentClick

    End Sub

    Private Sub dgvAporteSalud_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAporteSalud.CellContentClick

    End Sub

    ''' <summary>
    ''' Exports dgvLiquidarAportes, including any totals row, as a csv file with ';' as the field
    ''' separator. An empty grid only shows a message.
    ''' </summary>
    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If dgvLiquidarAportes.RowCount > 0 Then

            f_blnExportarArchivoPlano(dgvLiquidarAportes, "", ";"c, True, True, True, Nothing, "csv", True, True)

        Else

            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)

            Exit Sub
        End If

    End Sub
End Class
