' Closes a payroll period for the selected section. Inside one transaction on cn and g_Tran, it
' writes a nom_liquidar_nomina row and a payment voucher (egreso) for each employee listed for the
' section and year. Guardar_Liquidar_Nomina drives the work: it takes each employee's causation
' number from nom_generar_nomina, calls f_intGuardar_Encabezado_Egreso and the debit and credit
' detail writers, rebuilds the header totals, and finally marks the period closed and commits.
' f_intGuardar_Encabezado_Disponibilidad writes a numbered 'DIS' budget header and advances its
' counter, leaving the signature fields and m_strNumeroDisponibilidad set for later calls.
' f_strTexto escapes the text values that are spliced into the SQL.
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the commit. If the causation is missing, or is dated after the
    ''' payroll date, it rolls back everything written so far for every employee and returns False.
    ''' Reads through g_strConexion run outside the transaction, while writes and the reads that
    ''' follow them use cn and g_Tran.
    ''' </summary>
    Private Function Guardar_Liquidar_Nomina() As Boolean
        Dim intContador, intConsecutivo As Integer
        Dim intIdeComprobante, intNumeroConsecutivo As Integer

        Dim dblValor As Double
        Dim dblPasivoLaboral, dblBase, dblEmbargo As Double

        Dim dtsPresupuesto As DataSet
        Dim dtsPresupuestoCredito As DataSet
        Dim dtaNovedadPrimas As DataTable
        Dim dtaNovedadVacaciones As DataTable
        Dim dtaNovedadDeducciones As DataTable
        Dim dtaNovedadDescuentos As DataTable

        Dim dtaNomina As DataTable
        Dim dtaTercero As DataTable
        Dim dtaTerceros As DataTable
        Dim dtsConsulta As DataSet

        Dim strNumeroCheque As String
        Dim strDescripcionEgreso As String
        Dim strDescripcionCausacion As String

        Cursor.Current = Cursors.WaitCursor

        strDescripcionCausacion = ""
        strDescripcionEgreso = ""

        dtaTercero = SqlS.f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)

        ' The description texts depend on the section's payroll class: class 1 gets salary texts
        ' and any other class gets pension texts. With no row for the section, both texts stay
        ' empty.
        If dtaTercero.Rows.Count > 0 Then
            If dtaTercero.Rows(0)("ide_clase_nomina") = 1 Then
                strDescripcionCausacion = "SUELDO DE NOMINA CORRESPONDIENTE AL MES DE "
                strDescripcionEgreso = "PAGO SUELDO DE NOMINA DE LA SECCIÓN DE " & cboSeccion.Text & " CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
            Else
                strDescripcionCausacion = "MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
                strDescripcionEgreso = "PAGO MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
            End If
        End If

        ' Employees of the selected section with est_tercero 1 or 2, car_actual 'S' and a salary
        ' for year g_intAño. An empty result still marks the period closed and commits.
        dtaTerceros = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND año_salario ='" & g_intAño & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)

        ' Every write from here to the commit shares this transaction, so one failure or rollback
        ' undoes all employees, not only the current one.
        g_Tran = cn.BeginTransaction

        For intContador = 0 To dtaTerceros.Rows.Count - 1
            ' The maximum is read inside the transaction, so it sees the row inserted for the
            ' previous employee. With 41 as the highest ide_nomina, the next two employees get 42
            ' and 43.
            m_intNomina = SqlS.f_strMaximoMas1("nom_liquidar_nomina", "ide_nomina", cn, g_Tran)
            centrocosto = dtaTerceros.Rows(intContador)("cod_centro_costo")

            dtaNomina = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE cod_ter ='" & f_strTexto(dtaTerceros.Rows(intContador)("cod_ter")) & "' AND " & _
                                           "año_salario ='" & g_intAño & "'", g_strConexion)

            dtaTercero = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE cod_ter ='" & f_strTexto(dtaTerceros.Rows(intContador)("cod_ter")) & "'", g_strConexion)

            ' Employees with no salary row for the year are skipped entirely: they get no nomina
            ' row, no egreso and no causation check.
            If dtaNomina.Rows.Count > 0 Then
                ' Rows(0) is read without a check, so an employee with no row in tercero throws
                ' here.
                If dtaTercero.Rows(0)("tip_personal") = "SI" Then
                    dblBase = 0
                Else
                    ' The earned base is the salary prorated by days worked, then rounded to whole
                    ' units by Format N0. A salary of 1000000 over a 30-day period with 7 days
                    ' worked gives 233333.33, stored as 233333. Staff with tip_personal 'SI' get a
                    ' base of 0.
                    dblBase = Format((dtaTerceros.Rows(intContador)("val_salario") / m_intDiasPeriodo) * dtaNomina.Rows(0)("dia_trabajados"), "N0")
                End If

                dblValor = 0
                dblEmbargo = 0

                strNumeroCheque = ""

                ' fec_nomina takes the server's date and fec_liquidacion the date typed in
                ' mskFechaNomina, both as yyyyMMdd. The cost centre fields are written empty.
                SqlS.f_intSQL("INSERT INTO nom_liquidar_nomina (ide_nomina, fec_nomina, fec_liquidacion,  " & _
                              "cod_tercero, nit_tercero, nom_tercero, sal_basico, dia_trabajados, bas_devengado, cod_cargo, nom_cargo, " & _
                              "cod_centro_utilidad, nom_centro_utilidad, ide_seccion, nom_seccion, " & _
                              "ide_periodo, ide_usuario) " & _
                              "VALUES('" & m_intNomina & "','" & Format(SqlS.f_dtmFechaServidor(g_strConexion), "yyyyMMdd") & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                                       f_strTexto(dtaTerceros.Rows(intContador)("cod_ter")) & "','" & _
                                       f_strTexto(dtaTerceros.Rows(intContador)("nit_ter")) & "','" & _
                                       f_strTexto(dtaTerceros.Rows(intContador)("nom_ter")) & "','" & _
                                       Str(dtaTerceros.Rows(intContador)("val_salario")) & "','" & _
                                       f_strTexto(dtaNomina.Rows(0)("dia_trabajados")) & "','" & _
                                       Str(dblBase) & "','" & _
                                       f_strTexto(dtaTerceros.Rows(intContador)("cod_cargo")) & "','" & _
                                       f_strTexto(dtaTerceros.Rows(intContador)("nom_cargo")) & "','" & _
                                       "" & "','" & _
                                       "" & "','" & _
                                       pg.ItemData(cboSeccion, cboSeccion.SelectedIndex) & "','" & _
                                       f_strTexto(cboSeccion.Text) & "','" & _
                                       pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "','" & _
                                       g_lngIdeUsuario & "')", cn, g_Tran)

                ' The cheque number comes from the first grid row with the same cod_ter. With no
                ' match, the egreso gets an empty cheque number.
                For i As Integer = 0 To dgvNomina.RowCount - 1
                    If dgvNomina.Rows(i).Cells("cod_ter").Value = dtaTerceros.Rows(intContador)("cod_ter") Then
                        strNumeroCheque = dgvNomina.Rows(i).Cells("num_cheque").Value
                        Exit For
                    End If
                Next

                ' The causation is found through the transaction by the employee's
                ' ide_tercero_cargo and the chosen section and period. Only the first row's
                ' num_causacion is used.
                dtsConsulta = SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & f_strTexto(dtaTerceros.Rows(intContador)("ide_tercero_cargo")) & "' AND " & _
                                               "ide_seccion ='" & pg.ItemData(cboSeccion) & "' AND " & _
                                               "ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", "t", cn, g_Tran)

                If dtsConsulta.Tables(0).Rows.Count > 0 Then
                    m_strNumeroCausacion = dtsConsulta.Tables(0).Rows(0)("num_causacion")
                Else
                    m_strNumeroCausacion = ""
                End If

                ' Exit Function after the rollback leaves the return value at its default, False.
                If m_strNumeroCausacion = "" Then
                    MsgBox("No se ha generado la causación contable para elaborar el comprobante de egreso", MsgBoxStyle.Information, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)

                    Exit Function
                End If

                dtsConsulta = SqlS.f_dsDataSet("SELECT * FROM con_encabezado_movimiento WHERE cod_tmc ='NOM' AND num_enc ='" & f_strTexto(m_strNumeroCausacion) & "'", "t", cn, g_Tran)

                ' Rows(0) is read unchecked, so a causation header with cod_tmc 'NOM' and this
                ' number must exist. The egreso may share the causation's date but may not come
                ' before it.
                If CDate(dtsConsulta.Tables(0).Rows(0)("fec_enc")) > CDate(mskFechaNomina.Text) Then
                    MsgBox("La fecha del egreso contable no debe ser menor a la fecha de la causación contable.", MsgBoxStyle.Information, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)

                    Exit Function
                End If

                ' The egreso header is created before its lines because every detail call below
                ' needs intIdeComprobante.
                intIdeComprobante = f_intGuardar_Encabezado_Egreso(dtaTerceros.Rows(intContador)("cod_ter"), strNumeroCheque, strDescripcionEgreso)

                ' Only causation lines with a budget code are copied. Each becomes a debit line
                ' for its credit amount (cre_det), with ide_det passed on, and dblValor starts as
                ' the sum of these amounts.
                dtsConsulta = SqlS.f_dsDataSet("SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='NOM' AND num_enc ='" & f_strTexto(m_strNumeroCausacion) & "' AND cod_pre <>''", "t", cn, g_Tran)

                For intConsecutivo = 0 To dtsConsulta.Tables(0).Rows.Count - 1
                    Guardar_Detalle_Debito_Egreso(intIdeComprobante, _
                                                  dtsConsulta.Tables(0).Rows(intConsecutivo)("cod_cue"), _
                                                  dtsConsulta.Tables(0).Rows(intConsecutivo)("nom_cue"), _
                                                  dtsConsulta.Tables(0).Rows(intConsecutivo)("cod_cue_niif"), _
                                                  dtsConsulta.Tables(0).Rows(intConsecutivo)("nom_cue_niif"), _
                                                  dtsConsulta.Tables(0).Rows(intConsecutivo)("cod_pre"), _
                                                  dtsConsulta.Tables(0).Rows(intConsecutivo)("ide_det"), _
                                                  dtsConsulta.Tables(0).Rows(intConsecutivo)("cre_det"), _
                                                  strDescripcionCausacion)

                    dblValor += dtsConsulta.Tables(0).Rows(intConsecutivo)("cre_det")
                Next

                ' Bonus and holiday novelties of the period add further debit lines and raise
                ' dblValor by their full value.
                dtaNovedadPrimas = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_primas WHERE cod_ter ='" & f_strTexto(dtaTerceros.Rows(intContador)("cod_ter")) & "' AND " & _
                                                      "ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

                For intConsecutivo = 0 To dtaNovedadPrimas.Rows.Count - 1
                    Guardar_Detalle_Debito_Egreso(intIdeComprobante, dtaNovedadPrimas.Rows(intConsecutivo)("cod_cuenta_credito_causacion"), dtaNovedadPrimas.Rows(intConsecutivo)("nom_cuenta_credito_causacion"), dtaNovedadPrimas.Rows(intConsecutivo)("cod_cuenta_credito_causacion_niif"), dtaNovedadPrimas.Rows(intConsecutivo)("nom_cuenta_credito_causacion_niif"), dtaNovedadPrimas.Rows(intConsecutivo)("cod_cuenta_presupuesto"), dtaNovedadPrimas.Rows(intConsecutivo)("can_primas"), dtaNovedadPrimas.Rows(intConsecutivo)("val_novedad_primas"), strDescripcionCausacion)

                    dblValor += dtaNovedadPrimas.Rows(intConsecutivo)("val_novedad_primas")
                Next

                dtaNovedadVacaciones = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_vacaciones WHERE cod_ter ='" & f_strTexto(dtaTerceros.Rows(intContador)("cod_ter")) & "' AND " & _
                                                          "ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

                For intConsecutivo = 0 To dtaNovedadVacaciones.Rows.Count - 1
                    Guardar_Detalle_Debito_Egreso(intIdeComprobante, dtaNovedadVacaciones.Rows(intConsecutivo)("cod_cuenta_credito_causacion"), dtaNovedadVacaciones.Rows(intConsecutivo)("nom_cuenta_credito_causacion"), dtaNovedadVacaciones.Rows(intConsecutivo)("cod_cuenta_credito_causacion_niif"), dtaNovedadVacaciones.Rows(intConsecutivo)("nom_cuenta_credito_causacion_niif"), dtaNovedadVacaciones.Rows(intConsecutivo)("cod_cuenta_presupuesto"), dtaNovedadVacaciones.Rows(intConsecutivo)("can_vacaciones"), dtaNovedadVacaciones.Rows(intConsecutivo)("val_novedad_vacaciones"), strDescripcionCausacion)

                    dblValor += dtaNovedadVacaciones.Rows(intConsecutivo)("val_novedad_vacaciones")
                Next

                dtaNovedadDeducciones = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_deduccion WHERE cod_ter ='" & f_strTexto(dtaTerceros.Rows(intContador)("cod_ter")) & "' AND " & _
                                                           "ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

                ' Deductions are prorated by days worked like the base, but they are not rounded:
                ' 300000 over a 30-day period with 15 days worked credits 150000. Deduction line
                ' numbers count down from 60, and discount line numbers from 30.
                For intNumeroConsecutivo = 0 To dtaNovedadDeducciones.Rows.Count - 1
                    dblEmbargo = (dtaNovedadDeducciones.Rows(intNumeroConsecutivo)("val_novedad_deduccion") / m_intDiasPeriodo) * dtaNomina.Rows(0)("dia_trabajados")

                    Guardar_Detalle_Credito_Egreso(intIdeComprobante, dtaNovedadDeducciones.Rows(intNumeroConsecutivo)("cod_cuenta_egreso"), dtaNovedadDeducciones.Rows(intNumeroConsecutivo)("nom_cuenta_egreso"), dtaNovedadDeducciones.Rows(intNumeroConsecutivo)("cod_cuenta_egreso_niif"), dtaNovedadDeducciones.Rows(intNumeroConsecutivo)("nom_cuenta_egreso_niif"), 60 - intNumeroConsecutivo, dblEmbargo, strDescripcionEgreso)

                    dblValor -= dblEmbargo
                Next

                dtaNovedadDescuentos = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_descuento WHERE cod_ter ='" & f_strTexto(dtaTerceros.Rows(intContador)("cod_ter")) & "' AND " & _
                                                          "ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

                ' Discounts are credited at their full value, with no proration.
                For intNumeroConsecutivo = 0 To dtaNovedadDescuentos.Rows.Count - 1
                    Guardar_Detalle_Credito_Egreso(intIdeComprobante, dtaNovedadDescuentos.Rows(intNumeroConsecutivo)("cod_cuenta_egreso"), dtaNovedadDescuentos.Rows(intNumeroConsecutivo)("nom_cuenta_egreso"), dtaNovedadDescuentos.Rows(intNumeroConsecutivo)("cod_cuenta_egreso_niif"), dtaNovedadDescuentos.Rows(intNumeroConsecutivo)("nom_cuenta_egreso_niif"), 30 - intNumeroConsecutivo, dtaNovedadDescuentos.Rows(intNumeroConsecutivo)("val_novedad_descuento"), strDescripcionEgreso)

                    dblValor -= dtaNovedadDescuentos.Rows(intNumeroConsecutivo)("val_novedad_descuento")
                Next

                ' The bank line is credited with what remains, so the credits add up to the
                ' debits. For example, 1000000 in debits less 150000 deducted and 50000 discounted
                ' leaves 800000, paid from the bank account on the employee's salary row.
                Guardar_Detalle_Credito_Egreso(intIdeComprobante, dtaNomina.Rows(0)("cod_cuenta_banco_pago"), dtaNomina.Rows(0)("nom_cuenta_banco_pago"), dtaNomina.Rows(0)("cod_cuenta_banco_pago_niif"), dtaNomina.Rows(0)("nom_cuenta_banco_pago_niif"), 1, dblValor, strDescripcionEgreso)

                ' The header debit and credit totals are summed from the lines just written, and
                ' vlr_doc gets the net paid in dblValor.
                dtsPresupuestoCredito = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intIdeComprobante & "'", "c", cn, g_Tran)
                SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dtsPresupuestoCredito.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dtsPresupuestoCredito.Tables(0).Rows(0)("credito")) & "', vlr_doc ='" & Str(dblValor) & "' WHERE id_enc ='" & intIdeComprobante & "'", cn, g_Tran)

                ' Sums the debits of every egreso that references the COM document with this
                ' causation number, including the one just written. That paid amount is stored in
                ' the COM header's deb_enc, and a NULL sum becomes 0 through pg.f_dblNulo.
                dtsPresupuesto = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS pago FROM VIEW_CON_ENCABEZADO_DETALLE WHERE cod_tmc ='EGR' AND cod_afe ='COM' AND num_afe ='" & f_strTexto(m_strNumeroCausacion) & "'", "c", cn, g_Tran)

                dblPasivoLaboral = pg.f_dblNulo(dtsPresupuesto.Tables(0).Rows(0)("pago"))
                SqlS.f_intSQL("UPDATE CON_ENCABEZADO_MOVIMIENTO SET deb_enc ='" & Str(dblPasivoLaboral) & "' WHERE cod_tmc ='COM' AND Num_Enc ='" & f_strTexto(m_strNumeroCausacion) & "'", cn, g_Tran)

                pg.dsCerrar(dtsPresupuestoCredito)
                pg.dtCerrar(dtaNomina)

                pg.dsCerrar(dtsPresupuesto)
            End If
        Next

        ' Runs once after the loop, so the period closes only when every employee has been
        ' written. Llenar_Periodo lists only periods with per_cerrado 'N'.
        SqlS.f_intSQL("UPDATE nom_periodo_liquidacion_pago SET per_cerrado ='S'WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", cn, g_Tran)

        g_Tran.Commit()

        pg.dtCerrar(dtaTerceros)
        Guardar_Liquidar_Nomina = True
    End Function

    ''' <summary>
    ''' Creates one budget availability ('DIS') header whose debit and credit totals both equal
    ''' dblValor, and returns its identity id. It reads and advances the 'DIS' counter through
    ''' g_Tran, so it must be called while the transaction is open.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        Dim dtsConsulta As DataSet
        Dim strNumero As String
        Dim dtsContador As DataSet
        Dim intConsecutivo As Integer

        strNumero = ""

        dtsContador = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)

        If dtsContador.Tables(0).Rows.Count > 0 Then
            ' The next number is the stored counter plus one, padded to eight digits: a counter of
            ' 41 gives "00000042". The same row supplies the approval, review and preparer
            ' signatures kept in the m_str fields. With no 'DIS' row, the number stays empty and
            ' the signature fields keep their earlier values.
            strNumero = (dtsContador.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0"c)

            m_strFirmaAprueba = dtsContador.Tables(0).Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dtsContador.Tables(0).Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dtsContador.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dtsContador.Tables(0).Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dtsContador.Tables(0).Rows(0).Item("firma_elabora")
            m_strCargoElabora = dtsContador.Tables(0).Rows(0).Item("cargo_elabora")
        End If

        m_strNumeroDisponibilidad = strNumero

        ' The description gets the period's month name appended, both dates come from
        ' mskFechaNomina, and cod_afe and num_afe are left empty.
        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, " & _
                      "num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, " & _
                      "firma_aprueba, cargo_aprueba, firma_revisa, " & _
                      "cargo_revisa, firma_elabora, cargo_elabora) " & _
                      "VALUES('" & strNumero & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','DIS','" & "','" & _
                                   Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                                   "" & "','" & _
                                   f_strTexto(strCodigoTercero) & "','" & _
                                   "" & "','" & _
                                   "" & "','" & _
                                   f_strTexto(strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo, False))) & "','" & _
                                   Str(dblValor) & "','" & _
                                   Str(dblValor) & "','" & _
                                   "" & "','" & _
                                   "S" & "','" & _
                                   f_strTexto(m_strFirmaAprueba) & "','" & _
                                   f_strTexto(m_strCargoAprueba) & "','" & _
                                   f_strTexto(m_strFirmaRevisa) & "','" & _
                                   f_strTexto(m_strCargoRevisa) & "','" & _
                                   f_strTexto(m_strFirmaElabora) & "','" & _
                                   f_strTexto(m_strCargoElabora) & "')", cn, g_Tran)

        ' @@identity returns the last identity value generated on this connection. If no row comes
        ' back, the function returns 0.
        dtsConsulta = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)

        If dtsConsulta.Tables(0).Rows.Count > 0 Then
            intConsecutivo = dtsConsulta.Tables(0).Rows(0).Item("ide_encabezado")
        End If

        ' The counter is advanced only after the header is written, inside the same transaction,
        ' so a rollback also restores the counter.
        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumero & "' WHERE cod_tmp ='DIS'", cn, g_Tran)

        f_intGuardar_Encabezado_Disponibilidad = intConsecutivo
    End Function

    ''' <summary>
    ''' Turns any value into text, with DBNull and Nothing becoming an empty string, and doubles
    ''' single quotes so the text can sit inside a quoted SQL literal: A'B becomes A''B.
    ''' </summary>
    Private Shared Function f_strTexto(ByVal objValor As Object) As String
        Return Convert.ToString(objValor).Replace("'", "''")
    End Function
End Class
