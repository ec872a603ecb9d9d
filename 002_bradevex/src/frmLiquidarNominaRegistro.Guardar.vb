' Settles payroll for the section and period chosen on the form and turns it into accounting
' egress vouchers, all inside one transaction on cn held in g_Tran. Guardar_Liquidar_Nomina walks
' each active employee of the section and records a payroll row. It then builds a voucher whose
' debits repeat the earlier NOM causation plus bonus and vacation items, and whose credits are
' deductions, discounts and a final net bank line. Afterwards it closes the period and commits. A
' failed check hands g_Tran to SqlS.DeshacerTransaccion and exits before the commit, so nothing
' from the run is committed. f_strComillas escapes the text spliced into SQL, and
' f_intGuardar_Encabezado_Disponibilidad writes a numbered budget header in the same g_Tran.
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after every employee is processed and the commit runs; either validation
    ''' exit returns the default False.
    ''' </summary>
    Private Function Guardar_Liquidar_Nomina() As Boolean
        ' dblValorPagado carries one employee's running net: debits add to it, deductions and
        ' discounts subtract, and the result becomes the bank credit line.
        Dim dblSueldoBasico, dblValorPagado, dblDeducciones, dblPago As Double
        Dim dsCausacion, dsComprobante, dsPago As DataSet
        Dim dtNomina, dtTercero, dtTerceroLiquidar, dtDetalle, dtTercerox As DataTable
        Dim drPago As DataRow
        Dim intEncabezado, intDetalle, intComprobante, intTercero, intFila, intNovedad As Integer
        Dim strNumeroCheque As String
        Dim strNumeroComprobante As String = ""
        Dim strDescripcionComprobante As String = ""

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The section's payroll class picks the voucher wording; if the view returns no row, both
        ' texts stay empty and are still used below.
        dtTerceroLiquidar = SqlS.f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)
        If dtTerceroLiquidar.Rows.Count > 0 Then
            ' Class 1 gets salary wording; any other class gets pension wording.
            If dtTerceroLiquidar.Rows(0)("ide_clase_nomina") = 1 Then
                strNumeroComprobante = "SUELDO DE NOMINA CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " AÑO " & g_intAño
                strDescripcionComprobante = "PAGO SUELDO DE NOMINA DE LA SECCIÓN DE " & Me.cboSeccion.Text & " CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " AÑO " & g_intAño
            Else
                strNumeroComprobante = "MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " AÑO " & g_intAño
                strDescripcionComprobante = "PAGO MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " AÑO " & g_intAño
            End If
        End If

        ' Only employees with state 1 or 2, a current position flagged 'S' and a salary row for
        ' g_intAño are settled.
        dtTercero = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND año_salario ='" & g_intAño & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)

        ' The transaction starts after the two reads above. Queries passed g_strConexion, such as
        ' dtNomina and dtTercerox, run outside it; those passed cn and g_Tran run inside it.
        g_Tran = cn.BeginTransaction

        For intTercero = 0 To dtTercero.Rows.Count - 1

            ' Runs inside the transaction, so each pass sees the previous employee's insert and
            ' gets the next id.
            m_intNomina = SqlS.f_strMaximoMas1("nom_liquidar_nomina", "ide_nomina", cn, g_Tran)
            dtNomina = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE cod_ter ='" & f_strComillas(dtTercero.Rows(intTercero).Item("cod_ter")) & "' AND " & _
                                          "año_salario ='" & g_intAño & "'", g_strConexion)

            dtTercerox = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE cod_ter ='" & f_strComillas(dtTercero.Rows(intTercero).Item("cod_ter")) & "'", g_strConexion)

            If dtNomina.Rows.Count > 0 Then
                ' Staff marked "SI" get a basic earned amount of 0, although their salary is still
                ' stored in sal_basico.
                If dtTercerox.Rows(0).Item("tip_personal") = "SI" Then
                    dblSueldoBasico = 0
                Else
                    ' Salary is prorated by days worked and rounded to whole units through "N0";
                    ' e.g. 900000 / 30 period days * 15 days = 450000.
                    dblSueldoBasico = CDbl(Format((dtTercero.Rows(intTercero).Item("val_salario") / m_intDiasPeriodo) * dtNomina.Rows(0).Item("dia_trabajados"), "N0"))
                End If

                dblValorPagado = 0
                dblDeducciones = 0

                strNumeroCheque = ""

                'INFORMACION BASICA DE LA NOMINA
                SqlS.f_intSQL("INSERT INTO nom_liquidar_nomina (ide_nomina, fec_nomina, fec_liquidacion,  cod_tercero, nit_tercero, nom_tercero, " & _
                              "sal_basico, dia_trabajados, bas_devengado, cod_cargo, nom_cargo, cod_centro_utilidad, nom_centro_utilidad, ide_seccion, " & _
                              "nom_seccion, ide_periodo, ide_usuario) VALUES('" & m_intNomina & "','" & _
                              Format(SqlS.f_dtmFechaServidor(g_strConexion), "yyyyMMdd") & "','" & _
                              Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                              f_strComillas(dtTercero.Rows(intTercero).Item("cod_ter")) & "','" & _
                              f_strComillas(dtTercero.Rows(intTercero).Item("nit_ter")) & "','" & _
                              f_strComillas(dtTercero.Rows(intTercero).Item("nom_ter")) & "','" & _
                              Str(dtTercero.Rows(intTercero).Item("val_salario")) & "','" & _
                              dtNomina.Rows(0).Item("dia_trabajados") & "','" & _
                              Str(dblSueldoBasico) & "','" & _
                              f_strComillas(dtTercero.Rows(intTercero).Item("cod_cargo")) & "','" & _
                              f_strComillas(dtTercero.Rows(intTercero).Item("nom_cargo")) & "','" & _
                              "" & "','" & _
                              "" & "','" & _
                              pg.ItemData(cboSeccion, cboSeccion.SelectedIndex) & "','" & _
                              f_strComillas(cboSeccion.Text) & "','" & _
                              pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "','" & _
                              g_lngIdeUsuario & "')", cn, g_Tran)

                ' The cheque number comes from the first grid row with this employee's code;
                ' without a match it stays empty.
                For intFila = 0 To dgvNomina.RowCount - 1
                    If dgvNomina.Rows(intFila).Cells("cod_ter").Value = dtTercero.Rows(intTercero).Item("cod_ter") Then
                        strNumeroCheque = dgvNomina.Rows(intFila).Cells("num_cheque").Value
                        Exit For
                    End If
                Next

                ' Finds the causation already generated for this employee's position, section and
                ' period; the egress voucher can't be built without it.
                dsCausacion = SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & f_strComillas(dtTercero.Rows(intTercero).Item("ide_tercero_cargo")) & "' AND " & _
                                               "ide_seccion ='" & pg.ItemData(cboSeccion) & "' AND " & _
                                               "ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", "t", cn, g_Tran)

                If dsCausacion.Tables(0).Rows.Count > 0 Then
                    m_strNumeroCausacion = dsCausacion.Tables(0).Rows(0).Item("num_causacion")
                Else
                    m_strNumeroCausacion = ""
                End If

                ' Leaving here abandons every employee already processed in this run, not just the
                ' current one.
                If m_strNumeroCausacion = "" Then
                    MsgBox("No se ha generado la causación contable para elaborar el comprobante de egreso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)
                    Exit Function
                End If

                dsCausacion = SqlS.f_dsDataSet("SELECT * FROM con_encabezado_movimiento WHERE cod_tmc ='NOM' AND num_enc ='" & f_strComillas(m_strNumeroCausacion) & "'", "t", cn, g_Tran)

                ' The egress date on the form may equal the causation date but must not precede
                ' it.
                If CDate(dsCausacion.Tables(0).Rows(0).Item("fec_enc")) > CDate(mskFechaNomina.Text) Then
                    MsgBox("La fecha del egreso contable no debe ser menor a la fecha de la causación contable.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)
                    Exit Function
                End If

                ' The returned header id ties every detail line below to this employee's voucher.
                intEncabezado = f_intGuardar_Encabezado_Egreso(dtTercero.Rows(intTercero).Item("cod_ter"), strNumeroCheque, strDescripcionComprobante)

                ' Only causation lines carrying a budget code are carried over.
                dsCausacion = SqlS.f_dsDataSet("SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='NOM' AND num_enc ='" & f_strComillas(m_strNumeroCausacion) & "' AND cod_pre <>''", "t", cn, g_Tran)

                ' Each causation credit becomes a debit on the egress, so the payment cancels what
                ' the causation left owing.
                For intComprobante = 0 To dsCausacion.Tables(0).Rows.Count - 1
                    Guardar_Detalle_Debito_Egreso(intEncabezado, dsCausacion.Tables(0).Rows(intComprobante).Item("cod_cue"), dsCausacion.Tables(0).Rows(intComprobante).Item("nom_cue"), dsCausacion.Tables(0).Rows(intComprobante).Item("cod_pre"), dsCausacion.Tables(0).Rows(intComprobante).Item("ide_det"), dsCausacion.Tables(0).Rows(intComprobante).Item("cre_det"), strNumeroComprobante)
                    dblValorPagado += dsCausacion.Tables(0).Rows(intComprobante).Item("cre_det")
                Next

                dtDetalle = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_primas WHERE cod_ter ='" & f_strComillas(dtTercero.Rows(intTercero).Item("cod_ter")) & "' AND " & _
                                               "ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

                ' Bonus items for the period are added as further debits and raise the net paid.
                For intDetalle = 0 To dtDetalle.Rows.Count - 1
                    Guardar_Detalle_Debito_Egreso(intEncabezado, dtDetalle.Rows(intDetalle).Item("cod_cuenta_credito_causacion"), dtDetalle.Rows(intDetalle).Item("nom_cuenta_credito_causacion"), dtDetalle.Rows(intDetalle).Item("cod_cuenta_presupuesto"), dtDetalle.Rows(intDetalle).Item("can_primas"), dtDetalle.Rows(intDetalle).Item("val_novedad_primas"), strNumeroComprobante)
                    dblValorPagado += dtDetalle.Rows(intDetalle).Item("val_novedad_primas")
                Next

                dtDetalle = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_vacaciones WHERE cod_ter ='" & f_strComillas(dtTercero.Rows(intTercero).Item("cod_ter")) & "' AND " & _
                               "ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

                ' Vacation items follow the same pattern as the bonus items.
                For intDetalle = 0 To dtDetalle.Rows.Count - 1
                    Guardar_Detalle_Debito_Egreso(intEncabezado, dtDetalle.Rows(intDetalle).Item("cod_cuenta_credito_causacion"), dtDetalle.Rows(intDetalle).Item("nom_cuenta_credito_causacion"), dtDetalle.Rows(intDetalle).Item("cod_cuenta_presupuesto"), dtDetalle.Rows(intDetalle).Item("can_vacaciones"), dtDetalle.Rows(intDetalle).Item("val_novedad_vacaciones"), strNumeroComprobante)
                    dblValorPagado += dtDetalle.Rows(intDetalle).Item("val_novedad_vacaciones")
                Next

                dtDetalle = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_deduccion WHERE cod_ter ='" & f_strComillas(dtTercero.Rows(intTercero).Item("cod_ter")) & "' AND " & _
                                               "ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

                ' Unlike discounts, deductions are prorated by days worked before being credited.
                For intNovedad = 0 To dtDetalle.Rows.Count - 1
                    ' E.g. a 60000 deduction with 30 period days and 15 days worked gives 30000;
                    ' the variable holds only the current row's share.
                    dblDeducciones = (dtDetalle.Rows(intNovedad).Item("val_novedad_deduccion") / m_intDiasPeriodo) * dtNomina.Rows(0).Item("dia_trabajados")
                    ' The fourth argument counts down from 60 with the row index (60, 59, ...);
                    ' discounts start at 30 and the bank line uses 1.
                    Guardar_Detalle_Credito_Egreso(intEncabezado, dtDetalle.Rows(intNovedad).Item("cod_cuenta_egreso"), dtDetalle.Rows(intNovedad).Item("nom_cuenta_egreso"), 60 - intNovedad, dblDeducciones, strDescripcionComprobante)
                    dblValorPagado -= dblDeducciones
                Next

                dtDetalle = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_descuento WHERE cod_ter ='" & f_strComillas(dtTercero.Rows(intTercero).Item("cod_ter")) & "' AND " & _
                             "ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

                ' Discounts are credited at their full amount, with no proration.
                For intNovedad = 0 To dtDetalle.Rows.Count - 1
                    Guardar_Detalle_Credito_Egreso(intEncabezado, dtDetalle.Rows(intNovedad).Item("cod_cuenta_egreso"), dtDetalle.Rows(intNovedad).Item("nom_cuenta_egreso"), 30 - intNovedad, dtDetalle.Rows(intNovedad).Item("val_novedad_descuento"), strDescripcionComprobante)
                    dblValorPagado -= dtDetalle.Rows(intNovedad).Item("val_novedad_descuento")
                Next

                ' The bank line credits the remaining net, which balances the voucher; e.g. debits
                ' 1000000 minus 30000 and 20000 leave 950000.
                Guardar_Detalle_Credito_Egreso(intEncabezado, dtNomina.Rows(0).Item("cod_cuenta_banco_pago"), dtNomina.Rows(0).Item("nom_cuenta_banco_pago"), 1, dblValorPagado, strDescripcionComprobante)

                ' Run on cn within g_Tran, so the sums include the detail lines just inserted for
                ' this header.
                dsComprobante = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intEncabezado & "'", "c", cn, g_Tran)

                ' Header totals come from the stored detail lines, while vlr_doc records the
                ' computed net.
                SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dsComprobante.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dsComprobante.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dblValorPagado) & "' WHERE id_enc ='" & intEncabezado & "'", cn, g_Tran)

                ' Totals the debits of all EGR vouchers that reference this causation number,
                ' including the one just written.
                dsPago = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS pago FROM VIEW_CON_ENCABEZADO_DETALLE WHERE cod_tmc ='EGR' AND cod_afe ='COM' AND num_afe ='" & f_strComillas(m_strNumeroCausacion) & "'", "c", cn, g_Tran)
                drPago = dsPago.Tables(0).Rows(0)
                dblPago = pg.f_dblNulo(drPago("pago"))

                ' The total paid is written onto the COM header with the causation number,
                ' replacing any earlier value rather than adding to it.
                SqlS.f_intSQL("UPDATE CON_ENCABEZADO_MOVIMIENTO SET deb_enc ='" & Str(dblPago) & "' WHERE cod_tmc ='COM' AND Num_Enc ='" & f_strComillas(m_strNumeroCausacion) & "'", cn, g_Tran)

                pg.dsCerrar(dsComprobante)
                pg.dtCerrar(dtNomina)
                pg.dsCerrar(dsPago)
            End If
        Next

        ' The period is flagged closed only once the loop finishes, inside the same transaction as
        ' the vouchers.
        SqlS.f_intSQL("UPDATE nom_periodo_liquidacion_pago SET per_cerrado ='S'" & "WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", cn, g_Tran)

        g_Tran.Commit()

        pg.dtCerrar(dtTercero)

        Return True

    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. a'b becomes a''b;
    ''' Nothing and DBNull give an empty string.
    ''' </summary>
    Private Shared Function f_strComillas(ByVal objValor As Object) As String
        Return Convert.ToString(objValor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Creates a budget availability header (type DIS) with the next sequence number and the type's
    ''' signature data. It returns the new identity, or 0 when none is read back. It must run while
    ''' g_Tran is open on cn, because every statement uses that transaction.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        Dim dsIDE As DataSet
        Dim intIDE As Integer
        Dim dsSecuencial As DataSet
        Dim strNumeroDisponibilidad As String = ""


        ' The DIS movement type row supplies both the last used number and the approve, review and
        ' prepare signatures.
        dsSecuencial = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)

        If dsSecuencial.Tables(0).Rows.Count > 0 Then
            ' Next number is the counter plus one, padded to eight digits; e.g. 41 gives
            ' "00000042".
            strNumeroDisponibilidad = (dsSecuencial.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dsSecuencial.Tables(0).Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dsSecuencial.Tables(0).Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dsSecuencial.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dsSecuencial.Tables(0).Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dsSecuencial.Tables(0).Rows(0).Item("firma_elabora")
            ' If the type row is missing, the number stays empty and the signature fields keep
            ' whatever values they already held.
            m_strCargoElabora = dsSecuencial.Tables(0).Rows(0).Item("cargo_elabora")
        End If

        ' The number is kept on the form so later steps can refer to the same document.
        m_strNumeroDisponibilidad = strNumeroDisponibilidad

        ' Both dates take the nomina date, debit and credit both take dblValor, the description
        ' gets the upper-case month name appended, and com_reg is 'S'.
        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento" & _
                      "(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, " & _
                      "deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, " & _
                      "cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & _
                      strNumeroDisponibilidad & "','" & _
                      Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                      "DIS','" & _
                      "','" & _
                      Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                      "','" & _
                      f_strComillas(strCodigoTercero) & "','" & _
                      "','" & _
                      "','" & _
                      f_strComillas(strDescripcion & _
                      UCase(MonthName(m_bytMesFinalPeriodo))) & "','" & _
                      Str(dblValor) & "','" & _
                      Str(dblValor) & "','" & _
                      "','" & _
                      "S','" & _
                      f_strComillas(m_strFirmaAprueba) & "','" & _
                      f_strComillas(m_strCargoAprueba) & "','" & _
                      f_strComillas(m_strFirmaRevisa) & "','" & _
                      f_strComillas(m_strCargoRevisa) & "','" & _
                      f_strComillas(m_strFirmaElabora) & "','" & _
                      f_strComillas(m_strCargoElabora) & "')", cn, g_Tran)

        ' @@identity is read on the same connection right after the insert, so it returns the id
        ' that insert generated.
        dsIDE = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)

        If dsIDE.Tables(0).Rows.Count > 0 Then
            intIDE = dsIDE.Tables(0).Rows(0).Item("ide_encabezado")
        End If

        ' The counter is saved only after the insert, in the same transaction, so a rollback
        ' discards the number and the header together.
        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroDisponibilidad & "' WHERE cod_tmp ='DIS'", cn, g_Tran)

        ' intIDE stays 0 when the identity query returns no row.
        Return intIDE

    End Function

End Class
