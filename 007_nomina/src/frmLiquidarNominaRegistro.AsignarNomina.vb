' Builds the payroll liquidation grid for one section and one open pay period, and exports it.
' btnGenerar_Click checks the inputs and confirms the payroll was already generated for that
' section and period. It then fixes the day divisor m_intDiasPeriodo, rebuilds the grid columns
' and calls Asignar_Nomina_Grilla, which adds one row per employee with salary, earnings
' novelties, deductions and net pay; totals are computed afterwards.
' cboSeccion_SelectedIndexChanged fills the period list the other methods read, and txtDia_Leave
' assembles the payroll date. Every query embeds its values through f_strLiteralSql, and edited
' grid cells send their keystrokes through the shared cellTextBox field.
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one grid row per row of view_nom_tercero_salario and fills it from the novelty tables
    ''' of the selected period. It needs m_intDiasPeriodo to be set and the per-novelty columns to
    ''' exist already, which is why btnGenerar_Click sets the divisor and calls
    ''' Crear_Estructura_Grilla first.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla()
        Dim dtRegTerceros, dtRegistro As DataTable
        Dim r, j As Integer
        Dim strClave As String
        Dim dblBasico, dblAuxilio, dblBonificacion, dblDeduccion As Double

        ' Takes only employees of the selected section with a salary for g_intAño, car_actual 'S'
        ' and est_tercero 1 or 2, ordered by name, so the grid rows follow that order.
        dtRegTerceros = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & f_strLiteralSql(pg.ItemData(cboSeccion, cboSeccion.SelectedIndex)) & "' AND año_salario ='" & f_strLiteralSql(g_intAño) & "' AND car_actual ='S' AND (est_tercero ='1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)
        For r = 0 To dtRegTerceros.Rows.Count - 1
            dgvNomina.Rows.Add()
            ' The four accumulators are reset for each employee so amounts never carry over from
            ' the previous row.
            dblBasico = 0 : dblAuxilio = 0 : dblDeduccion = 0 : dblBonificacion = 0
            With dgvNomina.Rows(dgvNomina.RowCount - 1)
                .Cells("cod_ter").Value = dtRegTerceros.Rows(r).Item("cod_ter")
                .Cells("ide_patronal_salud_nomina").Value = dtRegTerceros.Rows(r).Item("ide_entidad_salud")
                .Cells("ide_patronal_pension_nomina").Value = dtRegTerceros.Rows(r).Item("ide_entidad_pension")
                .Cells("nit_ter").Value = dtRegTerceros.Rows(r).Item("nit_ter")
                .Cells("nom_ter").Value = dtRegTerceros.Rows(r).Item("nom_ter")

                .Cells("val_salario").Value = dtRegTerceros.Rows(r).Item("val_salario")
                .Cells("dia_trabajados").Value = dtRegTerceros.Rows(r).Item("dia_trabajados")

                ' Prorates the salary by days worked, for example 1,200,000 / 30 * 15 = 600,000.
                ' Both cells get the same value, and val_devengado then grows as each earning is
                ' added.
                .Cells("bas_devengado").Value = ((f_Val(.Cells("val_salario").Value)) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)
                .Cells("val_devengado").Value = ((f_Val(.Cells("val_salario").Value)) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)

                'Se recorre los retroactivos que tiene el tercero para el periodo
                dtRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND cod_tercero ='" & f_strLiteralSql(dtRegTerceros.Rows(r).Item("cod_ter")) & "'", g_strConexion)
                For j = 0 To dtRegistro.Rows.Count - 1
                    ' The cell is addressed by prefix plus the novelty id, so a matching column
                    ' must exist in dgvNomina; the DataGridView indexer throws for an unknown
                    ' column name.
                    strClave = "retroactivo_" & dtRegistro.Rows(j).Item("ide_retroactivo")
                    ' Retroactive amounts are prorated like the salary, so 300,000 with 10 days
                    ' worked gives 300,000 / 30 * 10 = 100,000, and the cell stores the figure
                    ' formatted with no decimals.
                    .Cells(strClave).Value = Format(((f_Val(dtRegistro.Rows(j).Item("val_novedad_retroactivo"))) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    ' The formatted cell value is read back through f_Val and added to the running
                    ' gross.
                    .Cells("val_devengado").Value = (f_Val(.Cells("val_devengado").Value)) + f_Val(.Cells(strClave).Value)
                Next

                'Se recorre los incentivos que tiene el tercero para el periodo
                dtRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND cod_tercero ='" & f_strLiteralSql(dtRegTerceros.Rows(r).Item("cod_ter")) & "'", g_strConexion)
                For j = 0 To dtRegistro.Rows.Count - 1
                    strClave = "incentivo_" & dtRegistro.Rows(j).Item("ide_incentivo")
                    .Cells(strClave).Value = Format(((f_Val(dtRegistro.Rows(j).Item("val_novedad_incentivo"))) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = (f_Val(.Cells("val_devengado").Value)) + f_Val(.Cells(strClave).Value)
                Next

                'Se recorre los auxilios no salariales que tiene el tercero para el periodo
                dtRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND cod_tercero ='" & f_strLiteralSql(dtRegTerceros.Rows(r).Item("cod_ter")) & "'", g_strConexion)
                For j = 0 To dtRegistro.Rows.Count - 1
                    strClave = "auxilio_" & dtRegistro.Rows(j).Item("ide_auxilio")
                    .Cells(strClave).Value = Format(((f_Val(dtRegistro.Rows(j).Item("val_novedad_auxilio"))) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = (f_Val(.Cells("val_devengado").Value)) + f_Val(.Cells(strClave).Value)
                    ' Auxilios are prorated and added to the gross, and are also summed separately
                    ' in dblAuxilio.
                    dblAuxilio = dblAuxilio + f_Val(.Cells(strClave).Value)
                Next

                'Se recorre los bonificaciones no salariales que tiene el tercero para el periodo
                dtRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND cod_tercero ='" & f_strLiteralSql(dtRegTerceros.Rows(r).Item("cod_ter")) & "'", g_strConexion)
                For j = 0 To dtRegistro.Rows.Count - 1
                    strClave = "bonificacion_" & dtRegistro.Rows(j).Item("ide_bonificacion")
                    ' Bonificaciones are taken at full value with no proration by days worked.
                    .Cells(strClave).Value = Format(f_Val(dtRegistro.Rows(j).Item("val_novedad_bonificacion")), "N0")
                    .Cells("val_devengado").Value = (f_Val(.Cells("val_devengado").Value)) + f_Val(.Cells(strClave).Value)
                    dblBonificacion = dblBonificacion + f_Val(.Cells(strClave).Value)
                Next

                'Se recorre las horas extras o recargos que tiene el tercero para el periodo
                dtRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND cod_tercero ='" & f_strLiteralSql(dtRegTerceros.Rows(r).Item("cod_ter")) & "'", g_strConexion)
                For j = 0 To dtRegistro.Rows.Count - 1
                    strClave = "horasextras_" & dtRegistro.Rows(j).Item("ide_horasextras")
                    .Cells(strClave).Value = Format(f_Val(dtRegistro.Rows(j).Item("val_novedad_horasextras")), "N0")
                    .Cells("val_devengado").Value = (f_Val(.Cells("val_devengado").Value)) + f_Val(.Cells(strClave).Value)
                    ' Overtime is not prorated, and it is summed into dblBonificacion along with
                    ' bonificaciones, primas and vacaciones.
                    dblBonificacion = dblBonificacion + f_Val(.Cells(strClave).Value)
                Next

                'Se recorre las primas que tiene el tercero para el periodo
                dtRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND cod_tercero ='" & f_strLiteralSql(dtRegTerceros.Rows(r).Item("cod_ter")) & "'", g_strConexion)
                For j = 0 To dtRegistro.Rows.Count - 1
                    strClave = "primas_" & dtRegistro.Rows(j).Item("ide_novedad_primas")
                    .Cells(strClave).Value = Format(f_Val(dtRegistro.Rows(j).Item("val_novedad_primas")), "N0")
                    .Cells("val_devengado").Value = (f_Val(.Cells("val_devengado").Value)) + f_Val(.Cells(strClave).Value)
                    dblBonificacion = dblBonificacion + f_Val(.Cells(strClave).Value)
                Next

                'Se recorre las vacaciones que tiene el tercero para el periodo
                dtRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_vacaciones WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND cod_tercero ='" & f_strLiteralSql(dtRegTerceros.Rows(r).Item("cod_ter")) & "'", g_strConexion)
                For j = 0 To dtRegistro.Rows.Count - 1
                    strClave = "vacaciones_" & dtRegistro.Rows(j).Item("ide_novedad_vacaciones")
                    .Cells(strClave).Value = Format(f_Val(dtRegistro.Rows(j).Item("val_novedad_vacaciones")), "N0")
                    .Cells("val_devengado").Value = (f_Val(.Cells("val_devengado").Value)) + f_Val(.Cells(strClave).Value)
                    dblBonificacion = dblBonificacion + f_Val(.Cells(strClave).Value)
                Next

                ' The gross is formatted only after every earnings novelty has been added, and
                ' dblBasico keeps its numeric value before deductions are read.
                .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")
                dblBasico = f_Val(.Cells("val_devengado").Value)


                'Se recorre las deducciones que tiene el tercero para el periodo
                dtRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND cod_tercero ='" & f_strLiteralSql(dtRegTerceros.Rows(r).Item("cod_ter")) & "'", g_strConexion)
                For j = 0 To dtRegistro.Rows.Count - 1
                    strClave = "deduccion_" & dtRegistro.Rows(j).Item("ide_deduccion")
                    ' Deductions are prorated by days worked like the salary, but they are not
                    ' added to val_devengado; they only feed dblDeduccion.
                    .Cells(strClave).Value = Format(((f_Val(dtRegistro.Rows(j).Item("val_novedad_deduccion"))) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    dblDeduccion = dblDeduccion + f_Val(.Cells(strClave).Value)
                Next

                'Se recorre las novedad de los descuentos del tercero para el periodo
                dtRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND cod_tercero ='" & f_strLiteralSql(dtRegTerceros.Rows(r).Item("cod_ter")) & "'", g_strConexion)
                For j = 0 To dtRegistro.Rows.Count - 1
                    strClave = "descuento_" & dtRegistro.Rows(j).Item("ide_descuento")
                    ' Descuentos enter dblDeduccion at full value, without proration.
                    .Cells(strClave).Value = Format(f_Val(dtRegistro.Rows(j).Item("val_novedad_descuento")), "N0")
                    dblDeduccion = dblDeduccion + f_Val(.Cells(strClave).Value)
                Next

                ' Expects a tercero row for the employee code, since Rows(0) is read directly.
                ' When tip_personal is "SI" the net cell is set to 0 instead of gross minus
                ' deductions.
                If SqlS.f_dtDataTable("SELECT * FROM tercero WHERE cod_ter ='" & f_strLiteralSql(dtRegTerceros.Rows(r).Item("cod_ter")) & "'", g_strConexion).Rows(0).Item("tip_personal") = "SI" Then
                    .Cells("net_pagado").Value = 0
                Else
                    ' Net is gross minus all deductions and descuentos, for example 600,000 -
                    ' 48,000 = 552,000.
                    .Cells("net_pagado").Value = Format((f_Val(.Cells("val_devengado").Value)) - dblDeduccion, "N0")
                End If
            End With
        Next
        dtCerrar(dtRegTerceros)
    End Sub

    Private Sub btnGenerar_Click(sender As Object, e As EventArgs) Handles btnGenerar.Click
        ' Both an error and normal completion reach L0, so f_blnError("") runs on every path that
        ' gets past the early exits.
        On Error GoTo L0

        If Not f_blnDatosCorrectos() Then Exit Sub

        ' Columns are rebuilt before rows are cleared and filled, because Asignar_Nomina_Grilla
        ' writes into the novelty columns by name.
        Call Crear_Estructura_Grilla()
        dgvNomina.RowCount = 0

        ' Stops with a message when nom_generar_nomina has no row for this period and section, so
        ' liquidation only runs after generation.
        If SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND ide_seccion ='" & f_strLiteralSql(pg.ItemData(cboSeccion, cboSeccion.SelectedIndex)) & "'", g_strConexion).Rows.Count = 0 Then
            MsgBox("La nómina para esta sección y periodo no se ha generado, debe generarla antes de liquidar.", 64, g_strApp)
            Exit Sub
        End If

        Dim dtRegistro As DataTable
        dtRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & f_strLiteralSql(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'", g_strConexion)

        ' Counts the period days inclusively: a period from day 1 to day 15 gives 14 + 1 = 15. Any
        ' result other than 30 is replaced by 30 below, so the divisor used for proration is
        ' always 30.
        m_intDiasPeriodo = DateDiff(DateInterval.Day, dtRegistro.Rows(0).Item("per_desde"), dtRegistro.Rows(0).Item("per_hasta")) + 1
        If m_intDiasPeriodo < 30 Or m_intDiasPeriodo > 30 Then
            m_intDiasPeriodo = 30
        End If
        dtCerrar(dtRegistro)

        ' Runs only after m_intDiasPeriodo is set, since every proration divides by it.
        Call Asignar_Nomina_Grilla()

        ' Totals are computed only when at least one employee row was added.
        If dgvNomina.RowCount > 0 Then Call Totalizar_Nomina()

        ' Locks the button and both combos, so the grid stays tied to the section and period it
        ' was built from.
        btnGenerar.Enabled = False
        cboPeriodo.Enabled = False
        cboSeccion.Enabled = False
L0:
        f_blnError("")
    End Sub

    Private Sub txtDia_Leave(sender As Object, e As EventArgs) Handles txtDia.Leave
        Dim strMes As String

        ' A one-digit day gets a leading zero, for example "5" becomes "05".
        txtDia.Text = txtDia.Text.PadLeft(2, "0"c)

        ' The month value is padded the same way, so month 3 becomes "03" and the date reads
        ' dd/MM/yyyy.
        If CDbl(pg.ItemData(cboMes)) < 10 Then
            strMes = "0" & pg.ItemData(cboMes)
        Else
            strMes = pg.ItemData(cboMes)
        End If

        ' Days above the month's last day are clamped to it, e.g. 31 in April becomes 30.
        ' February allows 29 only when txtAño is a leap year.
        If f_Val(txtDia.Text) > 28 Then
            If pg.ItemData(cboMes) = 1 Or pg.ItemData(cboMes) = 3 Or pg.ItemData(cboMes) = 5 Or pg.ItemData(cboMes) = 7 Or pg.ItemData(cboMes) = 8 Or pg.ItemData(cboMes) = 10 Or pg.ItemData(cboMes) = 12 Then
                If f_Val(txtDia.Text) > 31 Then txtDia.Text = "31"
            ElseIf pg.ItemData(cboMes) = 4 Or pg.ItemData(cboMes) = 6 Or pg.ItemData(cboMes) = 9 Or pg.ItemData(cboMes) = 11 Then
                If f_Val(txtDia.Text) > 30 Then txtDia.Text = "30"
            ElseIf f_Val(txtAño.Text) >= 1 And f_Val(txtAño.Text) <= 9999 AndAlso Date.IsLeapYear(CInt(f_Val(txtAño.Text))) Then
                txtDia.Text = "29"
            Else
                txtDia.Text = "28"
            End If
        End If

        ' The masked date is built from the clamped day, the padded month and the year text as
        ' typed.
        mskFechaNomina.Text = txtDia.Text & "/" & strMes & "/" & txtAño.Text
    End Sub

    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click
        ' Shows the wait cursor, then exports the grid as a csv file with semicolon separators, or
        ' shows a message when the grid is empty.
        Cursor.Current = Cursors.WaitCursor
        If dgvNomina.RowCount > 0 Then
            f_blnExportarArchivoPlano(dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", 64, g_strApp)
        End If
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dtPeriodos As DataTable
        Dim i As Integer

        ' The period list is cleared first, so periods of a previous section never remain, and it
        ' stays empty when no section is selected.
        cboPeriodo.Items.Clear()

        If cboSeccion.SelectedIndex = -1 Then Exit Sub

        ' Only periods with per_cerrado = 'N' are offered. Each item shows the from and to dates
        ' in dd - MMM - yyyy form and carries ide_periodo as its value.
        dtPeriodos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & f_strLiteralSql(pg.ItemData(cboSeccion)) & "' AND per_cerrado ='N'", g_strConexion)

        For i = 0 To dtPeriodos.Rows.Count - 1
            cboPeriodo.Items.Add(New ItemData(Format(dtPeriodos.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtPeriodos.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), CStr(dtPeriodos.Rows(i).Item("ide_periodo"))))
        Next
    End Sub

    Private Sub dgvAportePatronalRiegos_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
        ' Stores the grid's text editor in cellTextBox. Because cellTextBox_KeyPress uses a
        ' Handles clause, the KeyPress handler follows whichever editor was assigned last.
        cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
    End Sub

    Private Sub dgvAporteParafiscal_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
        cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
    End Sub

    Private Sub cellTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cellTextBox.KeyPress
        ' Only when m_strColumna is one of the two contribution columns is the typed character
        ' replaced by the result of PF; other columns keep the key unchanged.
        Select Case m_strColumna
            Case "val_patronal_riesgos", "val_parafiscal"
                e.KeyChar = PF(cellTextBox, e.KeyChar)
        End Select
    End Sub

    Private Function f_strLiteralSql(ByVal valor As Object) As String
        ' Doubles each single quote so a value stays inside its quoted SQL literal, for example
        ' O'Neil becomes O''Neil.
        Return Convert.ToString(valor).Replace("'", "''")
    End Function
End Class
