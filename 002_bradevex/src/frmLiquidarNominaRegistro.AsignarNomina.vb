' Builds the payroll settlement grid for one section and one open period, then exports it or lets
' the user edit a few cells. btnGenerar_Click checks the input and confirms a generated payroll
' exists for the section and period. It then fixes the period length in m_intDiasPeriodo and calls
' Asignar_Nomina_Grilla before Totalizar_Nomina. Asignar_Nomina_Grilla reads that shared divisor
' and the same combo selections, so it must run only after m_intDiasPeriodo is set.
' cboSeccion_SelectedIndexChanged feeds cboPeriodo, and the editing-control handlers route
' keystrokes into cellTextBox_KeyPress.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FirebirdSql.Data.FirebirdClient
Imports System.Runtime.InteropServices

Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one grid row per employee returned for the selected section and year, in name order.
    ''' Each novedad value goes into a column named from a prefix plus its id, so
    ''' Crear_Estructura_Grilla must already have created every such column, or the Cells lookup
    ''' throws.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla()
        Dim l_intI As Integer
        Dim l_intJ As Integer
        Dim l_dtRetroactivo As DataTable
        Dim l_dtPago As DataTable
        Dim l_dtTercero As DataTable
        Dim l_strConcepto As String
        Dim l_dblTotalDeduccion As Double
        Dim l_dblTotalAuxilio As Double
        Dim l_dblTotalBonificacion As Double
        Dim l_dblValBaseDevengado As Double
        Dim l_dgvRow As DataGridViewRow

        l_dtPago = SqlS.f_dtDataTable("" & _
        "SELECT * FROM view_nom_tercero_salario " & _
        "WHERE ide_seccion ='" & cboSeccion.ItemData(cboSeccion.SelectedIndex) & "' " & _
        "AND año_salario ='" & g_intAño & "' " & _
        "AND car_actual ='S' " & _
        "AND (est_tercero ='1' OR est_tercero ='2') " & _
        "ORDER BY nom_ter", g_strConexion)
        ' The totals are reset for each employee, so the sums on one row never carry into the
        ' next.
        For l_intI = 0 To l_dtPago.Rows.Count - 1
            dgvNomina.Rows.Add()
            l_dblTotalDeduccion = 0
            l_dblTotalAuxilio = 0
            l_dblTotalBonificacion = 0
            l_dblValBaseDevengado = 0
            l_dgvRow = dgvNomina.Rows(dgvNomina.RowCount - 1)
            l_dgvRow.Cells("cod_ter").Value = l_dtPago.Rows(l_intI).Item("cod_ter")
            l_dgvRow.Cells("ide_patronal_salud_nomina").Value = l_dtPago.Rows(l_intI).Item("ide_entidad_salud")
            l_dgvRow.Cells("ide_patronal_pension_nomina").Value = l_dtPago.Rows(l_intI).Item("ide_entidad_pension")
            l_dgvRow.Cells("nit_ter").Value = l_dtPago.Rows(l_intI).Item("nit_ter")
            l_dgvRow.Cells("nom_ter").Value = l_dtPago.Rows(l_intI).Item("nom_ter")
            l_dgvRow.Cells("val_salario").Value = l_dtPago.Rows(l_intI).Item("val_salario")
            l_dgvRow.Cells("dia_trabajados").Value = l_dtPago.Rows(l_intI).Item("dia_trabajados")
            ' Base pay is prorated by days worked over the period divisor. For example, a salary
            ' of 1,200,000 with 15 days gives 1,200,000 / 30 * 15 = 600,000.
            l_dgvRow.Cells("bas_devengado").Value = f_Val(l_dgvRow.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(l_dgvRow.Cells("dia_trabajados").Value)
            ' val_devengado starts equal to the prorated base, and every earning below is added on
            ' top of it.
            l_dgvRow.Cells("val_devengado").Value = f_Val(l_dgvRow.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(l_dgvRow.Cells("dia_trabajados").Value)
            l_dtRetroactivo = SqlS.f_dtDataTable("" & _
            "SELECT * FROM nom_novedad_retroactivo " & _
            "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' " & _
            "AND cod_tercero ='" & l_dtPago.Rows(l_intI).Item("cod_ter") & "'", g_strConexion)
            For l_intJ = 0 To l_dtRetroactivo.Rows.Count - 1
                l_strConcepto = "retroactivo_" & l_dtRetroactivo.Rows(l_intJ).Item("ide_retroactivo")
                ' Retroactive amounts are prorated like the salary and rounded to whole units by
                ' "N0". A 90,000 retroactive with 15 days shows as 45,000, and that rounded figure
                ' is what gets added to val_devengado.
                l_dgvRow.Cells(l_strConcepto).Value = Format(f_Val(l_dtRetroactivo.Rows(l_intJ).Item("val_novedad_retroactivo")) / m_intDiasPeriodo * f_Val(l_dgvRow.Cells("dia_trabajados").Value), "N0")
                l_dgvRow.Cells("val_devengado").Value = f_Val(l_dgvRow.Cells("val_devengado").Value) + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
            Next
            l_dtRetroactivo = SqlS.f_dtDataTable("" & _
            "SELECT * FROM nom_novedad_incentivo " & _
            "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' " & _
            "AND cod_tercero ='" & l_dtPago.Rows(l_intI).Item("cod_ter") & "'", g_strConexion)
            For l_intJ = 0 To l_dtRetroactivo.Rows.Count - 1
                l_strConcepto = "incentivo_" & l_dtRetroactivo.Rows(l_intJ).Item("ide_incentivo")
                ' Incentives are prorated by days worked in the same way as retroactives.
                l_dgvRow.Cells(l_strConcepto).Value = Format(f_Val(l_dtRetroactivo.Rows(l_intJ).Item("val_novedad_incentivo")) / m_intDiasPeriodo * f_Val(l_dgvRow.Cells("dia_trabajados").Value), "N0")
                l_dgvRow.Cells("val_devengado").Value = f_Val(l_dgvRow.Cells("val_devengado").Value) + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
            Next
            l_dtRetroactivo = SqlS.f_dtDataTable("" & _
            "SELECT * FROM nom_novedad_auxilio " & _
            "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' " & _
            "AND cod_tercero ='" & l_dtPago.Rows(l_intI).Item("cod_ter") & "'", g_strConexion)
            For l_intJ = 0 To l_dtRetroactivo.Rows.Count - 1
                l_strConcepto = "auxilio_" & l_dtRetroactivo.Rows(l_intJ).Item("ide_auxilio")
                ' Allowances are prorated and added to val_devengado, and they are also summed
                ' separately into l_dblTotalAuxilio.
                l_dgvRow.Cells(l_strConcepto).Value = Format(f_Val(l_dtRetroactivo.Rows(l_intJ).Item("val_novedad_auxilio")) / m_intDiasPeriodo * f_Val(l_dgvRow.Cells("dia_trabajados").Value), "N0")
                l_dgvRow.Cells("val_devengado").Value = f_Val(l_dgvRow.Cells("val_devengado").Value) + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
                l_dblTotalAuxilio = l_dblTotalAuxilio + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
            Next
            l_dtRetroactivo = SqlS.f_dtDataTable("" & _
            "SELECT * FROM nom_novedad_bonificacion " & _
            "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' " & _
            "AND cod_tercero ='" & l_dtPago.Rows(l_intI).Item("cod_ter") & "'", g_strConexion)
            For l_intJ = 0 To l_dtRetroactivo.Rows.Count - 1
                l_strConcepto = "bonificacion_" & l_dtRetroactivo.Rows(l_intJ).Item("ide_bonificacion")
                ' Bonuses are taken at full value with no proration, then added both to
                ' val_devengado and to l_dblTotalBonificacion.
                l_dgvRow.Cells(l_strConcepto).Value = Format(f_Val(l_dtRetroactivo.Rows(l_intJ).Item("val_novedad_bonificacion")), "N0")
                l_dgvRow.Cells("val_devengado").Value = f_Val(l_dgvRow.Cells("val_devengado").Value) + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
                l_dblTotalBonificacion = l_dblTotalBonificacion + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
            Next
            l_dtRetroactivo = SqlS.f_dtDataTable("" & _
            "SELECT * FROM nom_novedad_horasextras " & _
            "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' " & _
            "AND cod_tercero ='" & l_dtPago.Rows(l_intI).Item("cod_ter") & "'", g_strConexion)
            For l_intJ = 0 To l_dtRetroactivo.Rows.Count - 1
                l_strConcepto = "horasextras_" & l_dtRetroactivo.Rows(l_intJ).Item("ide_horasextras")
                ' Overtime is also taken unprorated, and it accumulates into
                ' l_dblTotalBonificacion together with the bonuses.
                l_dgvRow.Cells(l_strConcepto).Value = Format(f_Val(l_dtRetroactivo.Rows(l_intJ).Item("val_novedad_horasextras")), "N0")
                l_dgvRow.Cells("val_devengado").Value = f_Val(l_dgvRow.Cells("val_devengado").Value) + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
                l_dblTotalBonificacion = l_dblTotalBonificacion + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
            Next
            l_dtRetroactivo = SqlS.f_dtDataTable("" & _
            "SELECT * FROM nom_novedad_primas " & _
            "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' " & _
            "AND cod_tercero ='" & l_dtPago.Rows(l_intI).Item("cod_ter") & "'", g_strConexion)
            For l_intJ = 0 To l_dtRetroactivo.Rows.Count - 1
                l_strConcepto = "primas_" & l_dtRetroactivo.Rows(l_intJ).Item("ide_novedad_primas")
                ' Premiums are unprorated and also count toward l_dblTotalBonificacion.
                l_dgvRow.Cells(l_strConcepto).Value = Format(f_Val(l_dtRetroactivo.Rows(l_intJ).Item("val_novedad_primas")), "N0")
                l_dgvRow.Cells("val_devengado").Value = f_Val(l_dgvRow.Cells("val_devengado").Value) + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
                l_dblTotalBonificacion = l_dblTotalBonificacion + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
            Next
            l_dtRetroactivo = SqlS.f_dtDataTable("" & _
            "SELECT * FROM nom_novedad_vacaciones " & _
            "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' " & _
            "AND cod_tercero ='" & l_dtPago.Rows(l_intI).Item("cod_ter") & "'", g_strConexion)
            For l_intJ = 0 To l_dtRetroactivo.Rows.Count - 1
                l_strConcepto = "vacaciones_" & l_dtRetroactivo.Rows(l_intJ).Item("ide_novedad_vacaciones")
                ' Vacation amounts are unprorated and join the same l_dblTotalBonificacion sum.
                l_dgvRow.Cells(l_strConcepto).Value = Format(f_Val(l_dtRetroactivo.Rows(l_intJ).Item("val_novedad_vacaciones")), "N0")
                l_dgvRow.Cells("val_devengado").Value = f_Val(l_dgvRow.Cells("val_devengado").Value) + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
                l_dblTotalBonificacion = l_dblTotalBonificacion + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
            Next
            ' The accumulated earnings are stored back as an "N0" string, so the row shows a
            ' whole-number total with group separators.
            l_dgvRow.Cells("val_devengado").Value = Format(l_dgvRow.Cells("val_devengado").Value, "N0")
            l_dblValBaseDevengado = f_Val(l_dgvRow.Cells("val_devengado").Value) + l_dblTotalBonificacion - l_dblTotalAuxilio
            l_dtRetroactivo = SqlS.f_dtDataTable("" & _
            "SELECT * FROM nom_novedad_deduccion " & _
            "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' " & _
            "AND cod_tercero ='" & l_dtPago.Rows(l_intI).Item("cod_ter") & "'", g_strConexion)
            For l_intJ = 0 To l_dtRetroactivo.Rows.Count - 1
                l_strConcepto = "deduccion_" & l_dtRetroactivo.Rows(l_intJ).Item("ide_deduccion")
                ' Deductions are prorated by days worked but are not written into val_devengado.
                ' They only build l_dblTotalDeduccion, which is used for the net amount.
                l_dgvRow.Cells(l_strConcepto).Value = Format(f_Val(l_dtRetroactivo.Rows(l_intJ).Item("val_novedad_deduccion")) / m_intDiasPeriodo * f_Val(l_dgvRow.Cells("dia_trabajados").Value), "N0")
                l_dblTotalDeduccion = l_dblTotalDeduccion + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
            Next
            l_dtRetroactivo = SqlS.f_dtDataTable("" & _
            "SELECT * FROM nom_novedad_descuento " & _
            "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' " & _
            "AND cod_tercero ='" & l_dtPago.Rows(l_intI).Item("cod_ter") & "'", g_strConexion)
            For l_intJ = 0 To l_dtRetroactivo.Rows.Count - 1
                l_strConcepto = "descuento_" & l_dtRetroactivo.Rows(l_intJ).Item("ide_descuento")
                ' Discounts are taken at full value and add to the same deduction total as the
                ' prorated deductions.
                l_dgvRow.Cells(l_strConcepto).Value = Format(f_Val(l_dtRetroactivo.Rows(l_intJ).Item("val_novedad_descuento")), "N0")
                l_dblTotalDeduccion = l_dblTotalDeduccion + f_Val(l_dgvRow.Cells(l_strConcepto).Value)
            Next
            l_dtTercero = SqlS.f_dtDataTable("" & _
            "SELECT * FROM tercero " & _
            "WHERE cod_ter ='" & l_dtPago.Rows(l_intI).Item("cod_ter") & "'", g_strConexion)
            ' Rows(0) requires that every cod_ter from the salary view also has a row in tercero.
            ' An employee whose tip_personal is "SI" gets a net payment of 0 whatever the earnings
            ' and deductions are.
            If l_dtTercero.Rows(0).Item("tip_personal") = "SI" Then
                l_dgvRow.Cells("net_pagado").Value = 0
            Else
                ' The net payment is total earnings minus the combined deductions and discounts,
                ' formatted as "N0".
                l_dgvRow.Cells("net_pagado").Value = Format(f_Val(l_dgvRow.Cells("val_devengado").Value) - l_dblTotalDeduccion, "N0")
            End If
            l_dgvRow = Nothing
        Next
        ' Only the salary table is passed to dtCerrar. The per-employee tables are reassigned on
        ' each query.
        Call dtCerrar(l_dtPago)
    End Sub
    ''' <summary>
    ''' The combos are read through ItemData(SelectedIndex), so f_blnDatosCorrectos is expected to
    ''' make sure both have a selection before any query runs.
    ''' </summary>
    Private Sub btnGenerar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerar.Click
        Dim l_dtNomina As DataTable
        Dim l_dtPeriodo As DataTable
        On Error GoTo error_Renamed
        If Not f_blnDatosCorrectos() Then
            Exit Sub
        End If
        ' The grid structure is rebuilt and its rows cleared first, so a second generation never
        ' appends to stale rows or columns.
        Call Crear_Estructura_Grilla()
        dgvNomina.RowCount = 0
        l_dtNomina = SqlS.f_dtDataTable("" & _
        "SELECT * FROM nom_generar_nomina " & _
        "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' " & _
        "AND ide_seccion ='" & cboSeccion.ItemData(cboSeccion.SelectedIndex) & "'", g_strConexion)
        ' Liquidation stops with a message when no nom_generar_nomina record exists for the chosen
        ' period and section.
        If l_dtNomina.Rows.Count = 0 Then
            MsgBox("La nómina para esta sección y periodo no se ha generado, debe generarla antes de liquidar.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        l_dtPeriodo = SqlS.f_dtDataTable("" & _
        "SELECT * FROM nom_periodo_liquidacion_pago " & _
        "WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "'", g_strConexion)
        ' The day count includes both ends of the period, so 1 to 15 gives 15 and 1 to 31 gives
        ' 31.
        m_intDiasPeriodo = DateDiff(DateInterval.Day, l_dtPeriodo.Rows(0).Item("per_desde"), l_dtPeriodo.Rows(0).Item("per_hasta")) + 1
        ' Any count other than 30 is replaced, so the proration divisor is always 30. A 15-day
        ' period therefore still divides by 30 and relies on dia_trabajados for the fraction.
        If m_intDiasPeriodo < 30 Or m_intDiasPeriodo > 30 Then
            m_intDiasPeriodo = 30
        End If
        Call dtCerrar(l_dtPeriodo)
        Call Asignar_Nomina_Grilla()
        ' Totalizar_Nomina is called only when at least one employee row was added.
        If dgvNomina.RowCount > 0 Then
            Call Totalizar_Nomina()
        End If
        ' The generate button and both combos are disabled after a successful run, which keeps the
        ' grid tied to the section and period used to build it.
        btnGenerar.Enabled = False
        cboPeriodo.Enabled = False
        cboSeccion.Enabled = False
' A successful run falls through into this label as well, so f_blnError is called with an empty
' string both then and after any runtime error. The earlier Exit Sub paths skip it.
error_Renamed:
        Dim l_strError As String
        l_strError = ""
        Call f_blnError(l_strError)
    End Sub
    ''' <summary>
    ''' Normalizes the typed day when the box loses focus and rebuilds mskFechaNomina as
    ''' day/month/year.
    ''' </summary>
    Private Sub txtDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.Leave
        Dim l_strMes As String
        'Preciona ceros al texto del dia
        txtDia.Text = txtDia.Text.PadLeft(2, "0")
        'Preciona ceros al texto del mes
        If cboMes.ItemData() < 10 Then
            ' Month values below 10 get a leading zero, so March becomes "03" and the date reads
            ' like "05/03/yyyy".
            l_strMes = "0" & cboMes.ItemData()
        Else
            l_strMes = cboMes.ItemData()
        End If
        ' Days above the month's last day are clamped to it, so "45" in April becomes 30.
        ' February allows 29 in leap years, and February and any other month value otherwise fall to 28.
        Dim l_intUltimoDia As Integer
        Dim l_dblAño As Double = f_Val(txtAño.Text)
        If cboMes.ItemData() = 1 Or cboMes.ItemData() = 3 Or cboMes.ItemData() = 5 Or cboMes.ItemData() = 7 Or cboMes.ItemData() = 8 Or cboMes.ItemData() = 10 Or cboMes.ItemData() = 12 Then
            l_intUltimoDia = 31
        ElseIf cboMes.ItemData() = 4 Or cboMes.ItemData() = 6 Or cboMes.ItemData() = 9 Or cboMes.ItemData() = 11 Then
            l_intUltimoDia = 30
        ElseIf cboMes.ItemData() = 2 AndAlso l_dblAño >= 1 AndAlso l_dblAño <= 9999 AndAlso Date.IsLeapYear(CInt(l_dblAño)) Then
            l_intUltimoDia = 29
        Else
            l_intUltimoDia = 28
        End If
        If f_Val(txtDia.Text) > l_intUltimoDia Then
            txtDia.Text = l_intUltimoDia
        End If
        ' The year text is used exactly as typed. Only the day and the month are padded.
        mskFechaNomina.Text = txtDia.Text & "/" & l_strMes & "/" & txtAño.Text
    End Sub
    Private Sub btnExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        ' The wait cursor is set before the export starts, so the user sees it during the export.
        Cursor.Current = Cursors.WaitCursor
        If dgvNomina.RowCount > 0 Then
            ' Exports the grid to a semicolon-delimited csv file, or shows a message when the grid
            ' has no rows.
            Call f_blnExportarArchivoPlano(Me.dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim l_dtPeriodo As DataTable
        Dim l_intI As Integer
        ' The period list is cleared first, so periods from the previously chosen section never
        ' remain in it.
        cboPeriodo.Items.Clear()
        If cboSeccion.SelectedIndex <> -1 Then
            ' Only periods that are not closed (per_cerrado = 'N') are offered for the selected
            ' section.
            l_dtPeriodo = SqlS.f_dtDataTable("" & _
            "SELECT * FROM nom_periodo_liquidacion_pago " & _
            "WHERE ide_seccion ='" & cboSeccion.ItemData() & "' " & _
            "AND per_cerrado ='N'", g_strConexion)
            For l_intI = 0 To l_dtPeriodo.Rows.Count - 1
                ' Each item shows its date range as "dd - MMM - yyyy - dd - MMM - yyyy" and
                ' carries ide_periodo, which the generate step reads back through ItemData.
                cboPeriodo.Items.Add(New ItemData(Format(l_dtPeriodo.Rows(l_intI).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(l_dtPeriodo.Rows(l_intI).Item("per_hasta"), "dd - MMM - yyyy"), l_dtPeriodo.Rows(l_intI).Item("ide_periodo")))
            Next
        End If
    End Sub
    Private Sub dgvAportePatronalRiegos_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
        ' Stores the grid's text editing control in cellTextBox so that cellTextBox_KeyPress
        ' receives its keystrokes. TryCast leaves it Nothing when the editor is not a text box.
        cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
    End Sub
    Private Sub dgvAporteParafiscal_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
        ' Does the same hand-off as the riesgos handler, for the parafiscal grid.
        cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
    End Sub
    Private Sub cellTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cellTextBox.KeyPress
        ' Keys are passed to PF, which may replace them, only while m_strColumna names one of the
        ' two editable contribution columns. Keys typed in any other column are left as typed.
        Select Case m_strColumna
            Case "val_patronal_riesgos", "val_parafiscal"
                e.KeyChar = PF(cellTextBox, e.KeyChar)
        End Select
    End Sub

End Class
