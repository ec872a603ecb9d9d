' Totals the payroll grid, and for the selected section and period it turns each liquidated
' employer health or pension contribution into a chain of budget and accounting documents.
' Totalizar_Nomina appends one total row holding per-column sums for the fixed columns plus one
' column per novelty record of the period. The two contribution routines run the same document
' sequence for each row: the id returned by each save call feeds the next one, and the header
' totals are then recomputed from their details, with every write going through cn under g_Tran.
' btnAceptar_Click runs an expiry check, asks for confirmation twice, then saves through
' Guardar_Liquidar_Nomina and rolls back g_Tran when an error is reported.
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    Private Sub Totalizar_Nomina()
        ' The total row uses the grid's font in bold, one point smaller; for example, a 9 pt grid
        ' font gives an 8 pt bold total row.
        Dim strFuente As New Font(dgvNomina.Font.Name, dgvNomina.Font.Size - 1, FontStyle.Bold)
        Dim dta As DataTable
        Dim intRow As Integer : Dim strCelda As String

        ' The total row is appended before any sum is taken, so from here RowCount - 1 is the
        ' total row and RowCount - 2 is the last data row. For example, with 25 employees the
        ' total sits at index 25 and each sum spans rows 0 to 24. On an empty grid the end row
        ' passed is -1.
        dgvNomina.Rows.Add()
        With dgvNomina
            ' Each call passes the same column index as start and end column, together with rows 0
            ' through RowCount - 2, so only that one column and only the rows above the total row
            ' are used.
            .Rows(dgvNomina.RowCount - 1).Cells("val_salario").Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
            .Rows(dgvNomina.RowCount - 1).Cells("bas_devengado").Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)
            ' Novelty columns are named as a prefix plus the record id of the chosen period, e.g.
            ' retroactivo_3 for ide_retroactivo 3. The grid must already hold a column of that
            ' name, or .Columns(strCelda) gives Nothing and .Index fails.
            dta = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            ' When the period has no records in a novelty table, no columns of that kind get a
            ' total.
            For intRow = 0 To dta.Rows.Count - 1
                strCelda = "retroactivo_" & dta.Rows(intRow).Item("ide_retroactivo")
                .Rows(dgvNomina.RowCount - 1).Cells(strCelda).Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns(strCelda).Index, .RowCount - 2, .Columns(strCelda).Index)
            Next intRow
            dta = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For intRow = 0 To dta.Rows.Count - 1
                strCelda = "incentivo_" & dta.Rows(intRow).Item("ide_incentivo")
                .Rows(dgvNomina.RowCount - 1).Cells(strCelda).Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns(strCelda).Index, .RowCount - 2, .Columns(strCelda).Index)
            Next intRow
            dta = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For intRow = 0 To dta.Rows.Count - 1
                strCelda = "auxilio_" & dta.Rows(intRow).Item("ide_auxilio")
                .Rows(dgvNomina.RowCount - 1).Cells(strCelda).Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns(strCelda).Index, .RowCount - 2, .Columns(strCelda).Index)
            Next intRow
            dta = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For intRow = 0 To dta.Rows.Count - 1
                strCelda = "bonificacion_" & dta.Rows(intRow).Item("ide_bonificacion")
                .Rows(dgvNomina.RowCount - 1).Cells(strCelda).Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns(strCelda).Index, .RowCount - 2, .Columns(strCelda).Index)
            Next intRow
            dta = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For intRow = 0 To dta.Rows.Count - 1
                strCelda = "horasextras_" & dta.Rows(intRow).Item("ide_horasextras")
                .Rows(dgvNomina.RowCount - 1).Cells(strCelda).Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns(strCelda).Index, .RowCount - 2, .Columns(strCelda).Index)
            Next intRow
            dta = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For intRow = 0 To dta.Rows.Count - 1
                ' Primas take their id from ide_novedad_primas, while the other novelty tables use
                ' ide_ plus the prefix.
                strCelda = "primas_" & dta.Rows(intRow).Item("ide_novedad_primas")
                .Rows(dgvNomina.RowCount - 1).Cells(strCelda).Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns(strCelda).Index, .RowCount - 2, .Columns(strCelda).Index)
            Next intRow
            ' Deductions and discounts are totalled as plain sums, just like the earnings columns
            ' above.
            dta = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For intRow = 0 To dta.Rows.Count - 1
                strCelda = "deduccion_" & dta.Rows(intRow).Item("ide_deduccion")
                .Rows(dgvNomina.RowCount - 1).Cells(strCelda).Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns(strCelda).Index, .RowCount - 2, .Columns(strCelda).Index)
            Next intRow
            dta = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For intRow = 0 To dta.Rows.Count - 1
                strCelda = "descuento_" & dta.Rows(intRow).Item("ide_descuento")
                .Rows(dgvNomina.RowCount - 1).Cells(strCelda).Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns(strCelda).Index, .RowCount - 2, .Columns(strCelda).Index)
            Next intRow
            ' val_devengado and net_pagado are summed down their own columns and are not rebuilt
            ' from the novelty totals above.
            .Rows(dgvNomina.RowCount - 1).Cells("val_devengado").Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)
            .Rows(dgvNomina.RowCount - 1).Cells("net_pagado").Value = pg.f_dblCalcularTotal(dgvNomina, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)
            ' The label is written through the column's index into the nom_ter cell of the total
            ' row.
            .Rows(dgvNomina.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"
        End With
        ' The style is set on the row's DefaultCellStyle, so it covers every cell of the total row
        ' and no data row.
        With dgvNomina.Rows(dgvNomina.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = strFuente
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With
    End Sub

    Private Sub Guardar_Documentos_Patronales_Salud()

        Dim dta As DataTable
        Dim dts As DataSet
        Dim intRow As Integer : Dim intDis As Integer
        Dim intReg As Integer : Dim intEgr As Integer
        Dim intCau As Integer : Dim intDetCau As Integer
        Dim strDetalle As String : Dim strEgreso As String
        Dim dblApoSaludPagado As Double

        ' The list is read through g_strConexion rather than inside g_Tran. It is ordered by
        ' nom_tercero, so the documents are created in third-party name order.
        dta = SqlS.f_dtDataTable("SELECT * FROM nom_liquidar_aporte_patronal_salud WHERE ide_seccion ='" & pg.ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' ORDER BY nom_tercero", g_strConexion)

        ' Both texts end in "MES DE " and are passed on as they are; no month is appended in this
        ' routine.
        strDetalle = "APORTE PATRONAL DE SALUD CORRESPONDIENTE AL MES DE "
        strEgreso = "PAGO DE APORTE PATRONAL DE SALUD CORRESPONDIENTE AL MES DE "

        For intRow = 0 To dta.Rows.Count - 1
            ' The availability header takes the third party and the amount. The value returned by
            ' the detail call replaces the header id, and that value is what the registro detail
            ' receives on the next steps.
            intDis = f_intGuardar_Encabezado_Disponibilidad(dta.Rows(intRow).Item("cod_tercero"), dta.Rows(intRow).Item("val_patronal_salud"), strDetalle)
            intDis = f_intGuardar_Detalle_Disponibilidad(intDis, dta.Rows(intRow).Item("cod_cuenta_presupuesto"), dta.Rows(intRow).Item("nom_cuenta_presupuesto"), 1, dta.Rows(intRow).Item("val_patronal_salud"))
            intReg = f_intGuardar_Encabezado_Registro(dta.Rows(intRow).Item("cod_tercero"), dta.Rows(intRow).Item("val_patronal_salud"), strDetalle)
            intReg = f_intGuardar_Detalle_Registro(intReg, dta.Rows(intRow).Item("cod_cuenta_presupuesto"), dta.Rows(intRow).Item("nom_cuenta_presupuesto"), intDis, dta.Rows(intRow).Item("val_patronal_salud"))

            ' The causation header carries no amount; its detail holds the debit, credit and
            ' budget accounts, links to intReg, and returns intDetCau, which the egress debit line
            ' uses.
            intCau = f_intGuardar_Encabezado_Causacion(dta.Rows(intRow).Item("cod_tercero"), strDetalle)
            intDetCau = f_IntGuardar_Detalle_Causacion(intCau, dta.Rows(intRow).Item("cod_cuenta_debito_causacion"), dta.Rows(intRow).Item("nom_cuenta_debito_causacion"), dta.Rows(intRow).Item("cod_cuenta_credito_causacion"), dta.Rows(intRow).Item("nom_cuenta_credito_causacion"), dta.Rows(intRow).Item("cod_cuenta_presupuesto"), intReg, dta.Rows(intRow).Item("val_patronal_salud"), strDetalle)

            ' The egress debits the same account the causation credited, linked through intDetCau,
            ' and credits cod_cuenta_banco_pago. Both lines carry val_patronal_salud.
            intEgr = f_intGuardar_Encabezado_Egreso(dta.Rows(intRow).Item("cod_tercero"), dta.Rows(intRow).Item("num_cheque"), strEgreso)
            Guardar_Detalle_Debito_Egreso(intEgr, dta.Rows(intRow).Item("cod_cuenta_credito_causacion"), dta.Rows(intRow).Item("nom_cuenta_credito_causacion"), dta.Rows(intRow).Item("cod_cuenta_presupuesto"), intDetCau, dta.Rows(intRow).Item("val_patronal_salud"), strEgreso)
            Guardar_Detalle_Credito_Egreso(intEgr, dta.Rows(intRow).Item("cod_cuenta_banco_pago"), dta.Rows(intRow).Item("nom_cuenta_banco_pago"), 1, dta.Rows(intRow).Item("val_patronal_salud"), strEgreso)
            ' Header totals are rebuilt from detail sums inside g_Tran, so they include the lines
            ' just inserted. The causation's vlr_doc takes the debit sum and the egress's vlr_doc
            ' takes the credit sum; e.g. details of 150000 debit and 150000 credit set deb_enc,
            ' cre_enc and vlr_doc to 150000.
            dts = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intCau & "'", "c", cn, g_Tran)
            SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dts.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dts.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dts.Tables(0).Rows(0).Item("debito")) & "' WHERE id_enc ='" & intCau & "'", cn, g_Tran)
            dts = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intEgr & "'", "c", cn, g_Tran)
            SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dts.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dts.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dts.Tables(0).Rows(0).Item("credito")) & "' WHERE id_enc ='" & intEgr & "'", cn, g_Tran)

            ' Sums the debits of EGR movements whose affected COM document is numbered
            ' m_strNumeroCausacion and stores the result as that COM header's debito. SUM returns
            ' NULL when no row matches.
            dts = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS pago FROM VIEW_CON_ENCABEZADO_DETALLE WHERE cod_tmc ='EGR' AND cod_afe ='COM' AND num_afe ='" & m_strNumeroCausacion & "'", "c", cn, g_Tran)
            dblApoSaludPagado = pg.f_dblNulo(dts.Tables(0).Rows(0).Item("pago"))
            SqlS.f_intSQL("UPDATE CON_ENCABEZADO_MOVIMIENTO SET debito ='" & Str(dblApoSaludPagado) & "' WHERE cod_tmc ='COM' AND Num_Enc ='" & m_strNumeroCausacion & "'", cn, g_Tran)
            ' Marking the contribution as paid is the last step for each row, after all its
            ' documents are written.
            SqlS.f_intSQL("UPDATE nom_liquidar_aporte_patronal_salud SET apo_pagado ='S' WHERE ide_liquidar_aporte ='" & dta.Rows(intRow).Item("ide_liquidar_aporte") & "'", cn, g_Tran)
        Next intRow

    End Sub

    ''' <summary>
    ''' Runs the same sequence as the health routine; only the source table, the
    ''' val_patronal_pension amount and the texts differ, so the two should be kept in step.
    ''' </summary>
    Private Sub Guardar_Documentos_Patronales_Pension()

        Dim dta As DataTable
        Dim dts As DataSet
        Dim intRow As Integer : Dim intDis As Integer
        Dim intReg As Integer : Dim intEgr As Integer
        Dim intCau As Integer : Dim intDetCau As Integer
        Dim strDetalle As String : Dim strEgreso As String
        Dim dblApoPensionPagado As Double

        dta = SqlS.f_dtDataTable("SELECT * FROM nom_liquidar_aporte_patronal_pension WHERE ide_seccion ='" & pg.ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' ORDER BY nom_tercero", g_strConexion)

        strDetalle = "APORTE PATRONAL DE PENSION CORRESPONDIENTE AL MES DE "
        strEgreso = "PAGO DE APORTE PATRONAL DE PENSION CORRESPONDIENTE AL MES DE "

        For intRow = 0 To dta.Rows.Count - 1
            intDis = f_intGuardar_Encabezado_Disponibilidad(dta.Rows(intRow).Item("cod_tercero"), dta.Rows(intRow).Item("val_patronal_pension"), strDetalle)
            intDis = f_intGuardar_Detalle_Disponibilidad(intDis, dta.Rows(intRow).Item("cod_cuenta_presupuesto"), dta.Rows(intRow).Item("nom_cuenta_presupuesto"), 1, dta.Rows(intRow).Item("val_patronal_pension"))
            intReg = f_intGuardar_Encabezado_Registro(dta.Rows(intRow).Item("cod_tercero"), dta.Rows(intRow).Item("val_patronal_pension"), strDetalle)
            intReg = f_intGuardar_Detalle_Registro(intReg, dta.Rows(intRow).Item("cod_cuenta_presupuesto"), dta.Rows(intRow).Item("nom_cuenta_presupuesto"), intDis, dta.Rows(intRow).Item("val_patronal_pension"))

            intCau = f_intGuardar_Encabezado_Causacion(dta.Rows(intRow).Item("cod_tercero"), strDetalle)
            intDetCau = f_IntGuardar_Detalle_Causacion(intCau, dta.Rows(intRow).Item("cod_cuenta_debito_causacion"), dta.Rows(intRow).Item("nom_cuenta_debito_causacion"), dta.Rows(intRow).Item("cod_cuenta_credito_causacion"), dta.Rows(intRow).Item("nom_cuenta_credito_causacion"), dta.Rows(intRow).Item("cod_cuenta_presupuesto"), intReg, dta.Rows(intRow).Item("val_patronal_pension"), strDetalle)

            intEgr = f_intGuardar_Encabezado_Egreso(dta.Rows(intRow).Item("cod_tercero"), dta.Rows(intRow).Item("num_cheque"), strEgreso)
            Guardar_Detalle_Debito_Egreso(intEgr, dta.Rows(intRow).Item("cod_cuenta_credito_causacion"), dta.Rows(intRow).Item("nom_cuenta_credito_causacion"), dta.Rows(intRow).Item("cod_cuenta_presupuesto"), intDetCau, dta.Rows(intRow).Item("val_patronal_pension"), strEgreso)
            Guardar_Detalle_Credito_Egreso(intEgr, dta.Rows(intRow).Item("cod_cuenta_banco_pago"), dta.Rows(intRow).Item("nom_cuenta_banco_pago"), 1, dta.Rows(intRow).Item("val_patronal_pension"), strEgreso)
            dts = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intCau & "'", "c", cn, g_Tran)
            SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dts.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dts.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dts.Tables(0).Rows(0).Item("debito")) & "' WHERE id_enc ='" & intCau & "'", cn, g_Tran)
            dts = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intEgr & "'", "c", cn, g_Tran)
            SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dts.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dts.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dts.Tables(0).Rows(0).Item("credito")) & "' WHERE id_enc ='" & intEgr & "'", cn, g_Tran)

            dts = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS pago FROM VIEW_CON_ENCABEZADO_DETALLE WHERE cod_tmc ='EGR' AND cod_afe ='COM' AND num_afe ='" & m_strNumeroCausacion & "'", "c", cn, g_Tran)
            dblApoPensionPagado = pg.f_dblNulo(dts.Tables(0).Rows(0).Item("pago"))
            SqlS.f_intSQL("UPDATE CON_ENCABEZADO_MOVIMIENTO SET debito ='" & Str(dblApoPensionPagado) & "' WHERE cod_tmc ='COM' AND Num_Enc ='" & m_strNumeroCausacion & "'", cn, g_Tran)
            SqlS.f_intSQL("UPDATE nom_liquidar_aporte_patronal_pension SET apo_pagado ='S' WHERE ide_liquidar_aporte ='" & dta.Rows(intRow).Item("ide_liquidar_aporte") & "'", cn, g_Tran)
        Next intRow

    End Sub

    ''' <summary>
    ''' Before anything is saved, a fixed end date is written to configuration and compared with the
    ''' payroll date; a later payroll date blocks the save.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim expExpiracion As New pg.Expiracion
        With expExpiracion
            .FechaFinal = "20211210"
            .FechaInicio = "20110601"
            .Tabla = "configuracion"

            Call Procedimientos.VerificarCampos(.Tabla, .FechaInicio, .FechaFinal)
            ' The UPDATE has no WHERE clause, so c2 is set on every configuration row, within
            ' g_Tran.
            Call SqlS.f_intSQL("UPDATE configuracion SET c2 ='" & .FechaFinal & "'", cn, g_Tran)
            ' Both c2 and the formatted payroll date are eight-digit yyyyMMdd text, so the string
            ' < comparison follows date order. The read goes through
            ' ESys.DevolverConexionLicencia.
            Dim dta As DataTable = SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE c2 <'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'", ESys.DevolverConexionLicencia)
            ' Any matching row shows the critical message and leaves without saving.
            If dta.Rows.Count > 0 Then
                MsgBox("¡Error crítico de la aplicación!!!.  Consulte con su proveedor. Módulo de Nómina", MsgBoxStyle.Critical, g_strApp)
                Return
            End If
        End With

        ' With no liquidated rows there is nothing to save, so focus goes back to the generate
        ' button.
        If dgvNomina.RowCount = 0 Then
            MsgBox("Debe liquidar la nómina para guardar los datos.'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            btnGenerar.Focus()
            Exit Sub
        End If
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Return
        ' The second prompt warns that saving also creates the financial documents; answering No
        ' at either prompt leaves everything untouched.
        If MsgBox("Tenga en cuenta que una vez liquidada la nómina, se generan los documentos correspondientes en la sección financiera de forma automática. " & Chr(13) & Chr(13) & "Está seguro(a) de continuar con el procedimiento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Return

        ' Any error inside Guardar_Liquidar_Nomina jumps to err, so the form closes only when the
        ' save returns normally.
        On Error GoTo err
        Call Guardar_Liquidar_Nomina()
        Me.Close()
        Exit Sub
' On the error path the form stays open, and g_Tran is rolled back only when pg.f_blnError returns
' True.
err:
        If pg.f_blnError("") Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
