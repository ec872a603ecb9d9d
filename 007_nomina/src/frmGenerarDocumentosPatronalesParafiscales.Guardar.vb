' Records the employer social-security and parafiscal contributions for the closing month as two
' linked accounting documents: a causation (accrual) document and an egress (payment) document. It
' reads the health, pension, risk and parafiscal grids row by row. For each row with a budget
' code, it writes causation detail lines, egress debit lines, or both, and keeps a running total
' of every amount debited in the egress. That total becomes the single bank credit for the
' operator. Afterwards it recomputes the header totals from the stored details, refreshes the
' payroll document's paid amount and marks the period closed for these contributions, all on cn
' under g_Tran.
Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

	Private Sub Guardar_Documentos_Patronales_Parafiscales()
		' Only the first configuration row is used, for the entity name appended to both concepts.
		Dim dtConfiguracion As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_configuracion", g_strConexion)

		Dim strSQLOperador As String = "SELECT * FROM nom_operador_planilla WHERE ide_operador ='"
		' The operator id comes from cboOperadorPlanilla through pg.ItemData, with single quotes
		' doubled so it stays inside the SQL literal; later code reads Rows(0), so an id with no
		' matching operator fails there.
		Dim dtOperadorPago As DataTable = SqlS.f_dtDataTable(strSQLOperador & Replace(pg.ItemData(cboOperadorPlanilla), "'", "''") & "'", g_strConexion)

		' The month number m_bytMesFinalPeriodo is turned into its full month name in upper case,
		' so both concepts name the month, the year g_intAño and the entity.
		Dim strConceptoCausacion As String = "PLANILLA INTEGRADA DE APORTES PATRONALES Y PARAFISCALES DEL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " DEL AÑO " & g_intAño & " DE LOS DIFERENTES SECTORES " & dtConfiguracion.Rows(0).Item("nom_entidad")
		Dim strConceptoPago As String = "PAGO DE LA PLANILLA INTEGRADA DE APORTES PATRONALES Y PARAFISCALES DEL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " DEL AÑO " & g_intAño & " DE LOS DIFERENTES SECTORES " & dtConfiguracion.Rows(0).Item("nom_entidad")

		' Both headers are created before any detail, because every detail call needs their ids.
		Dim intIdEncabezadoCausacion As Integer = f_intGuardar_Encabezado_Causacion(dtOperadorPago.Rows(0).Item("cod_operador"), strConceptoCausacion)
		Dim intIdEncabezadoEgreso As Integer = f_intGuardar_Encabezado_Egreso(dtOperadorPago.Rows(0).Item("cod_operador"), "Pago eletrónico", strConceptoPago)

		' Running sum of every amount debited in the egress; at the end it becomes the one bank
		' credit, so the egress balances only if each debit posted below is also added here.
		Dim dtmValorTotalDebitoPatronal As Double = 0
		Dim intIdDetalleCausacion, intIdDetalleEgreso, i As Integer
		Dim dtgRowSF As DataGridViewRow

		For i = 0 To dgvAporteSalud.Rows.Count - 1
			dtgRowSF = dgvAporteSalud.Rows(i)
			' Rows without a budget code are skipped here; pension rows in that state are handled
			' by the last loop.
			If dtgRowSF.Cells("cod_presupuesto_salud").Value <> Nothing Or dtgRowSF.Cells("cod_presupuesto_salud").Value <> "" Then
				If dtgRowSF.Cells("cod_debito_salud").Value <> "" Then
					' The employer share is added when a causation debit account exists, whether
					' or not an egress line is written for it on the next lines.
					dtmValorTotalDebitoPatronal += pg.f_Val(dtgRowSF.Cells("val_empleador_salud").Value)
				End If
				' The returned causation detail id is kept and passed to the egress debit on the
				' next line, linking the payment line to its accrual line; it carries over to
				' later rows when no causation line is written.
				If dtgRowSF.Cells("cod_debito_salud").Value <> "" Then intIdDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdEncabezadoCausacion, dtgRowSF.Cells("cod_debito_salud").Value, dtgRowSF.Cells("nom_debito_salud").Value, dtgRowSF.Cells("cod_credito_salud").Value, dtgRowSF.Cells("nom_credito_salud").Value, dtgRowSF.Cells("cod_debito_salud_niif").Value, dtgRowSF.Cells("nom_debito_salud_niif").Value, dtgRowSF.Cells("cod_credito_salud_niif").Value, dtgRowSF.Cells("nom_credito_salud_niif").Value, dtgRowSF.Cells("cod_presupuesto_salud").Value, intIdDetalleEgreso, dtgRowSF.Cells("val_empleador_salud").Value, strConceptoCausacion)
				If dtgRowSF.Cells("cod_credito_salud").Value <> "" Then Guardar_Detalle_Debito_Egreso_Patrono(intIdEncabezadoEgreso, dtgRowSF.Cells("cod_credito_salud").Value, dtgRowSF.Cells("nom_credito_salud").Value, dtgRowSF.Cells("cod_credito_salud_niif").Value, dtgRowSF.Cells("nom_credito_salud_niif").Value, dtgRowSF.Cells("cod_presupuesto_salud").Value, intIdDetalleCausacion, dtgRowSF.Cells("val_empleador_salud").Value, strConceptoPago) 'GUARDAR LOS DEBITOS DEL EGRESO '(ESTA CUENTA ES DIFERENTE DE LA ENLAZADA CON EL PAGO PORQUE CORRESPONDE AL APORTE QUE HACE LA EMPRESA EN NOMBRE DEL EMPLEADO)

				' Runs once per posted row and takes the first deduction of the year for health
				' whose egress account code starts with 2; at least one such deduction must exist
				' or Rows(0) fails.
				Dim dtDeduccion As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_deduccion WHERE año_deduccion ='" & g_intAño & "' AND cla_deduccion ='Salud' AND cod_cuenta_egreso LIKE '2%'", g_strConexion)
				' The employee's share is paid from the deduction's account rather than the grid's
				' accounts, and the grid row index i is passed along with it.
				Guardar_Detalle_Debito_Egreso_Empleado(intIdEncabezadoEgreso, dtDeduccion.Rows(0).Item("cod_cuenta_egreso"), dtDeduccion.Rows(0).Item("nom_cuenta_egreso"), dtDeduccion.Rows(0).Item("cod_cuenta_egreso_niif"), dtDeduccion.Rows(0).Item("nom_cuenta_egreso_niif"), "", i, dtgRowSF.Cells("val_empleado_salud").Value, strConceptoPago)
				dtmValorTotalDebitoPatronal += pg.f_Val(dtgRowSF.Cells("val_empleado_salud").Value)
			End If
		Next

		' Same pattern as health, using the pension columns and the 'Pensión' deduction class.
		For i = 0 To dgvAportePension.Rows.Count - 1
			dtgRowSF = dgvAportePension.Rows(i)
			If dtgRowSF.Cells("cod_presupuesto_pension").Value <> Nothing Or dtgRowSF.Cells("cod_presupuesto_pension").Value <> "" Then
				If dtgRowSF.Cells("cod_debito_pension").Value <> "" Then
					dtmValorTotalDebitoPatronal += pg.f_Val(dtgRowSF.Cells("val_empleador_pension").Value)
				End If
				If dtgRowSF.Cells("cod_debito_pension").Value <> "" Then intIdDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdEncabezadoCausacion, dtgRowSF.Cells("cod_debito_pension").Value, dtgRowSF.Cells("nom_debito_pension").Value, dtgRowSF.Cells("cod_credito_pension").Value, dtgRowSF.Cells("nom_credito_pension").Value, dtgRowSF.Cells("cod_debito_pension_niif").Value, dtgRowSF.Cells("nom_debito_pension_niif").Value, dtgRowSF.Cells("cod_credito_pension_niif").Value, dtgRowSF.Cells("nom_credito_pension_niif").Value, dtgRowSF.Cells("cod_presupuesto_pension").Value, intIdDetalleEgreso, dtgRowSF.Cells("val_empleador_pension").Value, strConceptoCausacion)
				If dtgRowSF.Cells("cod_credito_pension").Value <> "" Then Guardar_Detalle_Debito_Egreso_Patrono(intIdEncabezadoEgreso, dtgRowSF.Cells("cod_credito_pension").Value, dtgRowSF.Cells("nom_credito_pension").Value, dtgRowSF.Cells("cod_credito_pension_niif").Value, dtgRowSF.Cells("nom_credito_pension_niif").Value, dtgRowSF.Cells("cod_presupuesto_pension").Value, intIdDetalleCausacion, dtgRowSF.Cells("val_empleador_pension").Value, strConceptoPago) 'GUARDAR LOS DEBITOS DEL EGRESO '(ESTA CUENTA ES DIFERENTE DE LA ENLAZADA CON EL PAGO PORQUE CORRESPONDE AL APORTE QUE HACE LA EMPRESA EN NOMBRE DEL EMPLEADO)

				Dim dtDeduccion As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_deduccion WHERE año_deduccion ='" & g_intAño & "' AND cla_deduccion ='Pensión' AND cod_cuenta_egreso LIKE '2%'", g_strConexion)
				Guardar_Detalle_Debito_Egreso_Empleado(intIdEncabezadoEgreso, dtDeduccion.Rows(0).Item("cod_cuenta_egreso"), dtDeduccion.Rows(0).Item("nom_cuenta_egreso"), dtDeduccion.Rows(0).Item("cod_cuenta_egreso_niif"), dtDeduccion.Rows(0).Item("nom_cuenta_egreso_niif"), "", i, dtgRowSF.Cells("val_empleado_pension").Value, strConceptoPago)
				dtmValorTotalDebitoPatronal += pg.f_Val(dtgRowSF.Cells("val_empleado_pension").Value)
			End If
		Next

		' Risk contributions have only an employer share, so no employee deduction line is
		' written.
		For i = 0 To dgvAporteRiesgos.Rows.Count - 1
			dtgRowSF = dgvAporteRiesgos.Rows(i)
			If dtgRowSF.Cells("cod_presupuesto_riesgos").Value <> Nothing Or dtgRowSF.Cells("cod_presupuesto_riesgos").Value <> "" Then
				If dtgRowSF.Cells("cod_debito_riesgos").Value <> "" Then
					dtmValorTotalDebitoPatronal += pg.f_Val(dtgRowSF.Cells("val_empleador_riesgos").Value)
				End If
				If dtgRowSF.Cells("cod_debito_riesgos").Value <> "" Then intIdDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdEncabezadoCausacion, dtgRowSF.Cells("cod_debito_riesgos").Value, dtgRowSF.Cells("nom_debito_riesgos").Value, dtgRowSF.Cells("cod_credito_riesgos").Value, dtgRowSF.Cells("nom_credito_riesgos").Value, dtgRowSF.Cells("cod_debito_riesgos_niif").Value, dtgRowSF.Cells("nom_debito_riesgos_niif").Value, dtgRowSF.Cells("cod_credito_riesgos_niif").Value, dtgRowSF.Cells("nom_credito_riesgos_niif").Value, dtgRowSF.Cells("cod_presupuesto_riesgos").Value, intIdDetalleEgreso, dtgRowSF.Cells("val_empleador_riesgos").Value, strConceptoCausacion)
				If dtgRowSF.Cells("cod_credito_riesgos").Value <> "" Then Guardar_Detalle_Debito_Egreso_Patrono(intIdEncabezadoEgreso, dtgRowSF.Cells("cod_credito_riesgos").Value, dtgRowSF.Cells("nom_credito_riesgos").Value, dtgRowSF.Cells("cod_credito_riesgos_niif").Value, dtgRowSF.Cells("nom_credito_riesgos_niif").Value, dtgRowSF.Cells("cod_presupuesto_riesgos").Value, intIdDetalleCausacion, dtgRowSF.Cells("val_empleador_riesgos").Value, strConceptoPago) 'GUARDAR LOS DEBITOS DEL EGRESO '(ESTA CUENTA ES DIFERENTE DE LA ENLAZADA CON EL PAGO PORQUE CORRESPONDE AL APORTE QUE HACE LA EMPRESA EN NOMBRE DEL EMPLEADO)
			End If
		Next

		' Parafiscal rows always get both the causation line and the egress debit once they have a
		' budget code, with the full aporte added to the total.
		For i = 0 To dgvParafiscales.Rows.Count - 1
			dtgRowSF = dgvParafiscales.Rows(i)
			If dtgRowSF.Cells("cod_presupuesto_parafiscal").Value <> Nothing Or dtgRowSF.Cells("cod_presupuesto_parafiscal").Value <> "" Then
				dtmValorTotalDebitoPatronal += pg.f_Val(dtgRowSF.Cells("val_aporte_parafiscal").Value)
				intIdDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdEncabezadoCausacion, dtgRowSF.Cells("cod_debito_parafiscal").Value, dtgRowSF.Cells("nom_debito_parafiscal").Value, dtgRowSF.Cells("cod_credito_parafiscal").Value, dtgRowSF.Cells("nom_credito_parafiscal").Value, dtgRowSF.Cells("cod_debito_parafiscal_niif").Value, dtgRowSF.Cells("nom_debito_parafiscal_niif").Value, dtgRowSF.Cells("cod_credito_parafiscal_niif").Value, dtgRowSF.Cells("nom_credito_parafiscal_niif").Value, dtgRowSF.Cells("cod_presupuesto_parafiscal").Value, intIdDetalleEgreso, dtgRowSF.Cells("val_aporte_parafiscal").Value, strConceptoCausacion)
				Guardar_Detalle_Debito_Egreso_Patrono(intIdEncabezadoEgreso, dtgRowSF.Cells("cod_credito_parafiscal").Value, dtgRowSF.Cells("nom_credito_parafiscal").Value, dtgRowSF.Cells("cod_credito_parafiscal_niif").Value, dtgRowSF.Cells("nom_credito_parafiscal_niif").Value, dtgRowSF.Cells("cod_presupuesto_parafiscal").Value, intIdDetalleCausacion, dtgRowSF.Cells("val_aporte_parafiscal").Value, strConceptoPago) 'GUARDAR LOS DEBITOS DEL EGRESO '(ESTA CUENTA ES DIFERENTE DE LA ENLAZADA CON EL PAGO PORQUE CORRESPONDE AL APORTE QUE HACE LA EMPRESA EN NOMBRE DEL EMPLEADO)
			End If
		Next

		' Second pass over pension rows, this time those with an empty budget code, which the
		' earlier pension loop skipped; the employee share is debited to the row's own pension
		' debit account.
		For i = 0 To dgvAportePension.Rows.Count - 1
			dtgRowSF = dgvAportePension.Rows(i)
			If dtgRowSF.Cells("cod_presupuesto_pension").Value = "" Then
				Guardar_Detalle_Debito_Egreso_Empleado(intIdEncabezadoEgreso, dtgRowSF.Cells("cod_debito_pension").Value, dtgRowSF.Cells("nom_debito_pension").Value, dtgRowSF.Cells("cod_debito_pension_niif").Value, dtgRowSF.Cells("nom_debito_pension_niif").Value, "", i, dtgRowSF.Cells("val_empleado_pension").Value, strConceptoPago)
				dtmValorTotalDebitoPatronal += pg.f_Val(dtgRowSF.Cells("val_empleado_pension").Value)
			End If
		Next

		' Single credit line against the operator's bank account for the whole accumulated amount,
		' balancing all egress debits written above.
		Guardar_Detalle_Credito_Egreso(intIdEncabezadoEgreso, dtOperadorPago.Rows(0).Item("cod_cuenta_banco"), dtOperadorPago.Rows(0).Item("nom_cuenta_banco"), dtOperadorPago.Rows(0).Item("cod_cuenta_banco_niif"), dtOperadorPago.Rows(0).Item("nom_cuenta_banco_niif"), 1, dtmValorTotalDebitoPatronal, strConceptoPago) 'GUARDAR EL CREDITO DEL EGRESO

		' Header totals are rebuilt from the stored detail lines, read on cn within g_Tran so the
		' rows written above are counted; Str writes numbers with a period decimal separator
		' regardless of culture.
		Dim dtResult As DataSet = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intIdEncabezadoCausacion & "'", "c", cn, g_Tran)
		' For the causation document, the document value is taken from the debit sum.
		SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dtResult.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dtResult.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dtResult.Tables(0).Rows(0).Item("debito")) & "' WHERE id_enc ='" & intIdEncabezadoCausacion & "'", cn, g_Tran)
		dtResult = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intIdEncabezadoEgreso & "'", "c", cn, g_Tran)
		' For the egress document, the document value is taken from the credit sum, which is the
		' bank line from above.
		SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dtResult.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dtResult.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dtResult.Tables(0).Rows(0).Item("credito")) & "' WHERE id_enc ='" & intIdEncabezadoEgreso & "'", cn, g_Tran)
		' Sums the debits of every egress tied to payroll causation m_strNumeroCausacion, not only
		' the one created here, so the figure covers all payments made against that payroll.
		dtResult = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS pago FROM VIEW_CON_ENCABEZADO_DETALLE WHERE cod_tmc ='EGR' AND cod_afe ='NOM' AND num_afe ='" & Replace(m_strNumeroCausacion, "'", "''") & "'", "c", cn, g_Tran)
		' The running total is reused to hold that payroll-wide paid amount; from here on it no
		' longer equals this egress's total.
		dtmValorTotalDebitoPatronal = pg.f_dblNulo(dtResult.Tables(0).Rows(0).Item("pago"))
		' The paid amount is written onto the payroll (NOM) document with the same number.
		SqlS.f_intSQL("UPDATE CON_ENCABEZADO_MOVIMIENTO SET deb_enc ='" & Str(dtmValorTotalDebitoPatronal) & "' WHERE cod_tmc ='NOM' AND Num_Enc ='" & Replace(m_strNumeroCausacion, "'", "''") & "'", cn, g_Tran)

		' Marks the period closed for employer and parafiscal contributions, matched by month name
		' and by start date formatted as eight digits, year then month then day.
		SqlS.f_intSQL("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_patronal_parafiscal ='S' WHERE mes_periodo ='" & Replace(m_strNombreMes, "'", "''") & "' AND per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "'", cn, g_Tran)
	End Sub

	''' <summary>
	''' Closes the form without saving anything.
	''' </summary>
	Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
		Me.Close()
	End Sub

End Class
