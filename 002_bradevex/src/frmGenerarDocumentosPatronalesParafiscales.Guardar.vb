' Saves the monthly employer contributions and levies as two accounting documents: an accrual
' document and a payment document, both under headers created from the selected payroll operator.
' It walks the health, pension, risk and levy grids, writes accrual lines for employer shares and
' payment debit lines for employer and employee shares, and keeps all paid amounts in one running
' total. That total is credited to the operator's bank account. The header totals are then
' recomputed from the saved detail rows. Finally the payroll document's debit is refreshed from
' its payment documents, and the pay period is flagged with 'S'.
#Region "IMPORTACIONES"
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
#End Region

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

#Region "DECLARACION DE VARIABLES"
#End Region

#Region "FUNCIONES"
    Private Sub Guardar_Documentos_Patronales_Parafiscales()
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_configuracion", Variables.g_strConexion)
        ' Only the first row of each lookup is used, so a missing configuration row or an
        ' unmatched operator makes Rows(0) fail before anything is saved.
        Dim dt_operador As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_operador_planilla WHERE ide_operador ='" & pg.ItemData(cboOperadorPlanilla) & "'", Variables.g_strConexion)
        Dim strDetalleCausacion As String = "PLANILLA INTEGRADA DE APORTES PATRONALES Y PARAFISCALES DEL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " DEL AÑO " & g_intAño & " DE LOS DIFERENTES SECTORES " & dt.Rows(0).Item("nom_entidad")
        Dim strDetalleEgreso As String = "PAGO DE LA PLANILLA INTEGRADA DE APORTES PATRONALES Y PARAFISCALES DEL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " DEL AÑO " & g_intAño & " DE LOS DIFERENTES SECTORES " & dt.Rows(0).Item("nom_entidad")
        ' Both headers are created before any grid loop because their ids are the keys under which
        ' every detail line below is written.
        Dim intCausacion As Integer = f_intGuardar_Encabezado_Causacion(dt_operador.Rows(0).Item("cod_operador"), strDetalleCausacion)
        Dim intEgreso As Integer = f_intGuardar_Encabezado_Egreso(dt_operador.Rows(0).Item("cod_operador"), "Pago eletrónico", strDetalleEgreso)
        Dim dtb_empleados As DataTable = Nothing
        Dim intCausacionDetalle As Integer = Nothing
        Dim intFilas As Integer = Nothing
        Dim dblValEmpleador As Double = Nothing
        Dim drwFilaGrilla As DataGridViewRow = Nothing

        dblValEmpleador = 0

        With dgvAporteSalud
            For intFilas = 0 To .Rows.Count - 1
                drwFilaGrilla = .Rows(intFilas)
                ' A late-bound comparison treats Nothing like "", so both tests fail together.
                ' Only rows whose budget code holds text are saved here.
                If drwFilaGrilla.Cells("cod_presupuesto_salud").Value <> Nothing Or drwFilaGrilla.Cells("cod_presupuesto_salud").Value <> "" Then
                    ' The same debit-code test guards the total and the accrual line, so an
                    ' employer share is paid only when it is also accrued. For example, an
                    ' employer share of 85,000 plus an employee share of 40,000 adds 125,000.
                    If drwFilaGrilla.Cells("cod_debito_salud").Value <> "" Then dblValEmpleador += pg.f_Val(drwFilaGrilla.Cells("val_empleador_salud").Value)
                    ' The Else sets the id to Nothing, which is 0 for an Integer. Without it, a
                    ' row that has only a credit code would link its payment line to the previous
                    ' row's accrual line.
                    If drwFilaGrilla.Cells("cod_debito_salud").Value <> "" Then intCausacionDetalle = f_IntGuardar_Detalle_Causacion(intCausacion, drwFilaGrilla.Cells("cod_debito_salud").Value, drwFilaGrilla.Cells("nom_debito_salud").Value, drwFilaGrilla.Cells("cod_credito_salud").Value, drwFilaGrilla.Cells("nom_credito_salud").Value, drwFilaGrilla.Cells("cod_presupuesto_salud").Value, Nothing, drwFilaGrilla.Cells("val_empleador_salud").Value, strDetalleCausacion) Else intCausacionDetalle = Nothing
                    If drwFilaGrilla.Cells("cod_credito_salud").Value <> "" Then Guardar_Detalle_Debito_Egreso_Patrono(intEgreso, drwFilaGrilla.Cells("cod_credito_salud").Value, drwFilaGrilla.Cells("nom_credito_salud").Value, drwFilaGrilla.Cells("cod_presupuesto_salud").Value, intCausacionDetalle, drwFilaGrilla.Cells("val_empleador_salud").Value, strDetalleEgreso)

                    ' This runs once per grid row and takes the first deduction row whose payment
                    ' account starts with 2. An empty result makes Rows(0) fail.
                    dtb_empleados = SqlS.f_dtDataTable("SELECT * FROM nom_deduccion WHERE año_deduccion ='" & g_intAño & "' AND cla_deduccion ='Salud' AND cod_cuenta_egreso LIKE '2%'", g_strConexion)
                    Guardar_Detalle_Debito_Egreso_Empleado(intEgreso, dtb_empleados.Rows(0).Item("cod_cuenta_egreso"), dtb_empleados.Rows(0).Item("nom_cuenta_egreso"), "", intFilas, drwFilaGrilla.Cells("val_empleado_salud").Value, strDetalleEgreso)
                    dblValEmpleador += pg.f_Val(drwFilaGrilla.Cells("val_empleado_salud").Value)
                End If
                drwFilaGrilla = Nothing
            Next
        End With

        ' The same steps as the health pass, keyed by the pension columns and the 'Pensión'
        ' deduction class.
        With dgvAportePension
            For intFilas = 0 To .Rows.Count - 1
                drwFilaGrilla = .Rows(intFilas)
                If drwFilaGrilla.Cells("cod_presupuesto_pension").Value <> Nothing Or drwFilaGrilla.Cells("cod_presupuesto_pension").Value <> "" Then
                    If drwFilaGrilla.Cells("cod_debito_pension").Value <> "" Then dblValEmpleador += pg.f_Val(drwFilaGrilla.Cells("val_empleador_pension").Value)
                    If drwFilaGrilla.Cells("cod_debito_pension").Value <> "" Then intCausacionDetalle = f_IntGuardar_Detalle_Causacion(intCausacion, drwFilaGrilla.Cells("cod_debito_pension").Value, drwFilaGrilla.Cells("nom_debito_pension").Value, drwFilaGrilla.Cells("cod_credito_pension").Value, drwFilaGrilla.Cells("nom_credito_pension").Value, drwFilaGrilla.Cells("cod_presupuesto_pension").Value, Nothing, drwFilaGrilla.Cells("val_empleador_pension").Value, strDetalleCausacion) Else intCausacionDetalle = Nothing
                    If drwFilaGrilla.Cells("cod_credito_pension").Value <> "" Then Guardar_Detalle_Debito_Egreso_Patrono(intEgreso, drwFilaGrilla.Cells("cod_credito_pension").Value, drwFilaGrilla.Cells("nom_credito_pension").Value, drwFilaGrilla.Cells("cod_presupuesto_pension").Value, intCausacionDetalle, drwFilaGrilla.Cells("val_empleador_pension").Value, strDetalleEgreso)

                    dtb_empleados = SqlS.f_dtDataTable("SELECT * FROM nom_deduccion WHERE año_deduccion ='" & g_intAño & "' AND cla_deduccion ='Pensión' AND cod_cuenta_egreso LIKE '2%'", g_strConexion)
                    Guardar_Detalle_Debito_Egreso_Empleado(intEgreso, dtb_empleados.Rows(0).Item("cod_cuenta_egreso"), dtb_empleados.Rows(0).Item("nom_cuenta_egreso"), "", intFilas, drwFilaGrilla.Cells("val_empleado_pension").Value, strDetalleEgreso)
                    dblValEmpleador += pg.f_Val(drwFilaGrilla.Cells("val_empleado_pension").Value)
                End If
                drwFilaGrilla = Nothing
            Next
        End With

        ' Risk rows have no employee share, so no employee payment line is written and nothing
        ' else is added.
        With dgvAporteRiesgos
            For intFilas = 0 To .Rows.Count - 1
                drwFilaGrilla = .Rows(intFilas)
                If drwFilaGrilla.Cells("cod_presupuesto_riesgos").Value <> Nothing Or drwFilaGrilla.Cells("cod_presupuesto_riesgos").Value <> "" Then
                    If drwFilaGrilla.Cells("cod_debito_riesgos").Value <> "" Then dblValEmpleador += pg.f_Val(drwFilaGrilla.Cells("val_empleador_riesgos").Value)
                    If drwFilaGrilla.Cells("cod_debito_riesgos").Value <> "" Then intCausacionDetalle = f_IntGuardar_Detalle_Causacion(intCausacion, drwFilaGrilla.Cells("cod_debito_riesgos").Value, drwFilaGrilla.Cells("nom_debito_riesgos").Value, drwFilaGrilla.Cells("cod_credito_riesgos").Value, drwFilaGrilla.Cells("nom_credito_riesgos").Value, drwFilaGrilla.Cells("cod_presupuesto_riesgos").Value, Nothing, drwFilaGrilla.Cells("val_empleador_riesgos").Value, strDetalleCausacion) Else intCausacionDetalle = Nothing
                    If drwFilaGrilla.Cells("cod_credito_riesgos").Value <> "" Then Guardar_Detalle_Debito_Egreso_Patrono(intEgreso, drwFilaGrilla.Cells("cod_credito_riesgos").Value, drwFilaGrilla.Cells("nom_credito_riesgos").Value, drwFilaGrilla.Cells("cod_presupuesto_riesgos").Value, intCausacionDetalle, drwFilaGrilla.Cells("val_empleador_riesgos").Value, strDetalleEgreso)
                End If
                drwFilaGrilla = Nothing
            Next
        End With

        ' Levy rows have no debit-code guard. Each row with a budget code gets an accrual line and
        ' a linked payment line, and its contribution is always added to the total.
        With dgvParafiscales
            For intFilas = 0 To .Rows.Count - 1
                drwFilaGrilla = .Rows(intFilas)
                If drwFilaGrilla.Cells("cod_presupuesto_parafiscal").Value <> Nothing Or drwFilaGrilla.Cells("cod_presupuesto_parafiscal").Value <> "" Then
                    dblValEmpleador += pg.f_Val(drwFilaGrilla.Cells("val_aporte_parafiscal").Value)
                    intCausacionDetalle = f_IntGuardar_Detalle_Causacion(intCausacion, drwFilaGrilla.Cells("cod_debito_parafiscal").Value, drwFilaGrilla.Cells("nom_debito_parafiscal").Value, drwFilaGrilla.Cells("cod_credito_parafiscal").Value, drwFilaGrilla.Cells("nom_credito_parafiscal").Value, drwFilaGrilla.Cells("cod_presupuesto_parafiscal").Value, Nothing, drwFilaGrilla.Cells("val_aporte_parafiscal").Value, strDetalleCausacion)
                    Guardar_Detalle_Debito_Egreso_Patrono(intEgreso, drwFilaGrilla.Cells("cod_credito_parafiscal").Value, drwFilaGrilla.Cells("nom_credito_parafiscal").Value, drwFilaGrilla.Cells("cod_presupuesto_parafiscal").Value, intCausacionDetalle, drwFilaGrilla.Cells("val_aporte_parafiscal").Value, strDetalleEgreso)
                End If
                drwFilaGrilla = Nothing
            Next
        End With

        ' This second pension pass picks up the rows with an empty budget code that the first pass
        ' skipped. It pays the employee share against the row's own debit account instead of the
        ' deduction lookup.
        With dgvAportePension
            For intFilas = 0 To .Rows.Count - 1
                drwFilaGrilla = .Rows(intFilas)
                If drwFilaGrilla.Cells("cod_presupuesto_pension").Value = "" Then
                    Guardar_Detalle_Debito_Egreso_Empleado(intEgreso, drwFilaGrilla.Cells("cod_debito_pension").Value, drwFilaGrilla.Cells("nom_debito_pension").Value, "", intFilas, drwFilaGrilla.Cells("val_empleado_pension").Value, strDetalleEgreso)
                    dblValEmpleador += pg.f_Val(drwFilaGrilla.Cells("val_empleado_pension").Value)
                End If
                drwFilaGrilla = Nothing
            Next
        End With

        ' Credits the bank with the sum of every share added above, which should balance the
        ' payment debits written in the loops.
        Guardar_Detalle_Credito_Egreso(intEgreso, dt_operador.Rows(0).Item("cod_cuenta_banco"), dt_operador.Rows(0).Item("nom_cuenta_banco"), 1, dblValEmpleador, strDetalleEgreso)

        'GUARDAMOS TOTAL DEBITO Y CREDITO - CAUSACION
        Dim dts As DataSet = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intCausacion & "'", "c", cn, g_Tran)
        ' Str renders numbers with a period as the decimal separator and a leading space for
        ' positive values, so 1500.5 is written as " 1500.5" whatever the regional settings. For
        ' an accrual, the document value is the debit sum.
        SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dts.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dts.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dts.Tables(0).Rows(0).Item("debito")) & "' WHERE id_enc ='" & intCausacion & "'", cn, g_Tran)


        'GUARDAMOS TOTAL DEBITO Y CREDITO - EGRESO
        dts = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intEgreso & "'", "c", cn, g_Tran)
        SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dts.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dts.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dts.Tables(0).Rows(0).Item("credito")) & "' WHERE id_enc ='" & intEgreso & "'", cn, g_Tran)

        'ACTUALIZAR EL VALOR DEL EGRESO A NOMINA
        dts = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS pago FROM VIEW_CON_ENCABEZADO_DETALLE WHERE cod_tmc ='EGR' AND cod_afe ='NOM' AND num_afe ='" & m_strNumeroCausacion & "'", "c", cn, g_Tran)
        ' SUM returns NULL when no payment rows affect this payroll number, so the value passes
        ' through pg.f_dblNulo. The reused variable no longer holds the running total.
        dblValEmpleador = pg.f_dblNulo(dts.Tables(0).Rows(0).Item("pago"))
        SqlS.f_intSQL("UPDATE CON_ENCABEZADO_MOVIMIENTO SET deb_enc ='" & Str(dblValEmpleador) & "' WHERE cod_tmc ='NOM' AND Num_Enc ='" & m_strNumeroCausacion & "'", cn, g_Tran)

        ' The period is matched by month name and by its start date formatted yyyyMMdd, which must
        ' match how per_desde is stored.
        SqlS.f_intSQL("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_patronal_parafiscal ='S' WHERE mes_periodo ='" & m_strNombreMes & "' AND per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "'", cn, g_Tran)
    End Sub
#End Region

#Region "EVENTOS"


    ''' <summary>
    ''' Only closes the form. This handler touches neither the grids nor the database.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


#End Region
End Class
