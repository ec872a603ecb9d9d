' Drives the payroll settlement form for period selection, the TOTAL row under the settled grid,
' the save confirmation, and the posting of employer health and pension contributions as chained
' budget and accounting documents. Choosing a period fills the month and year boxes from the
' period's end date. Accepting runs a date check against the configuracion table, requires a
' non-empty grid and two confirmations, and then calls Guardar_Liquidar_Nomina under On Error so
' that a failure rolls back g_Tran. Both contribution routines read their source rows through
' g_strConexion but write every document through cn and g_Tran, so those writes commit or roll
' back together with that transaction.
Imports pg = Procedimientos.ProcedimientosGenerales
Imports SqlS = Asistente.SqlSentencias
Imports rpt = Asistente.Reportes
Imports Rpts
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires whenever the period combo changes, including when it is filled by code, so the month
    ''' and year boxes always reflect the selected period's per_hasta date.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        Dim dtDatos As DataTable

        ' The period id comes from the item data at the combo's current index. If no row matches
        ' that id, Rows(0) below raises an error, so every combo entry must exist in
        ' nom_periodo_liquidacion_pago.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)
        ' Only the month of the end date is kept in this field. A period whose per_hasta falls in
        ' March stores 3, even if the period started in an earlier month.
        m_bytMesFinalPeriodo = Month(dtDatos.Rows(0).Item("per_hasta"))
        ' MonthName with False returns the full name in the current culture, which is then
        ' upper-cased. For month 3 under a Spanish culture this gives "MARZO".
        txtMes.Text = UCase(MonthName(m_bytMesFinalPeriodo, False))
        txtAño.Text = Year(dtDatos.Rows(0).Item("per_hasta"))
        pg.dtCerrar(dtDatos)
        ' Sends the cursor to the day box, because the month and year are now filled in and only
        ' the day still needs to be typed.
        txtDia.Focus()

    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Appends one summary row to dgvNomina. It writes a column total for the fixed salary,
    ''' accrued, net and paid columns, and one for each novelty column of the selected period. The
    ''' grid must already hold the settled rows and every novelty column, or the column lookups
    ''' below fail.
    ''' </summary>
    Private Sub Totalizar_Nomina()
        Dim dtDatos As DataTable
        Dim objFuente As Drawing.Font
        Dim lngIndice As Integer
        Dim strColumna As String
        Dim objFilaNomina As DataGridViewRow

        ' Builds a bold font one point smaller than the grid's font for the summary row. The font
        ' size must stay above zero for this constructor to succeed.
        objFuente = New Drawing.Font(dgvNomina.Font.Name, dgvNomina.Font.Size - 1, FontStyle.Bold)
        ' The new row becomes the last row. From here on, RowCount - 1 addresses the total row and
        ' RowCount - 2 is the last data row. With 5 employee rows, RowCount is 6, the totals go to
        ' row 5, and the summed range is rows 0 through 4, so the total never counts itself.
        dgvNomina.Rows.Add()
        With dgvNomina
            ' Every call passes the same column index as start and end, so each total spans a
            ' single column from row 0 down to the last data row.
            .Rows(dgvNomina.RowCount - 1).Cells("val_salario").Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns("val_salario").Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns("val_salario").Index)
            .Rows(dgvNomina.RowCount - 1).Cells("bas_devengado").Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns("bas_devengado").Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns("bas_devengado").Index)

            ' Novelty columns are named with a prefix plus the novelty's id. This loop rebuilds
            ' those names from the period's retroactivo rows. A name not present in the grid makes
            ' Columns(strColumna) return Nothing, and reading its Index then raises an error.
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For lngIndice = 0 To dtDatos.Rows.Count - 1
                strColumna = "retroactivo_" & dtDatos.Rows(lngIndice).Item("ide_retroactivo")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns(strColumna).Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns(strColumna).Index)
            Next

            ' Incentive columns follow the same rule: "incentivo_" plus ide_incentivo, one total
            ' per incentive defined for the period.
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For lngIndice = 0 To dtDatos.Rows.Count - 1
                strColumna = "incentivo_" & dtDatos.Rows(lngIndice).Item("ide_incentivo")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns(strColumna).Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns(strColumna).Index)
            Next

            ' Auxilio columns are totalled the same way, one per auxilio row of the period.
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For lngIndice = 0 To dtDatos.Rows.Count - 1
                strColumna = "auxilio_" & dtDatos.Rows(lngIndice).Item("ide_auxilio")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns(strColumna).Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns(strColumna).Index)
            Next

            ' Bonificación columns are totalled the same way, one per bonificación row of the
            ' period.
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For lngIndice = 0 To dtDatos.Rows.Count - 1
                strColumna = "bonificacion_" & dtDatos.Rows(lngIndice).Item("ide_bonificacion")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns(strColumna).Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns(strColumna).Index)
            Next

            ' Overtime columns are totalled the same way, one per horasextras row of the period.
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For lngIndice = 0 To dtDatos.Rows.Count - 1
                strColumna = "horasextras_" & dtDatos.Rows(lngIndice).Item("ide_horasextras")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns(strColumna).Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns(strColumna).Index)
            Next

            ' For primas, the column suffix comes from ide_novedad_primas rather than a field
            ' named after the prefix, so the grid's column names must use that id.
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For lngIndice = 0 To dtDatos.Rows.Count - 1
                strColumna = "primas_" & dtDatos.Rows(lngIndice).Item("ide_novedad_primas")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns(strColumna).Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns(strColumna).Index)
            Next

            ' Deduction columns are totalled the same way as the earnings novelties. Sign handling
            ' is left entirely to f_dblCalcularTotal and to the values already in the cells.
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For lngIndice = 0 To dtDatos.Rows.Count - 1
                strColumna = "deduccion_" & dtDatos.Rows(lngIndice).Item("ide_deduccion")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns(strColumna).Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns(strColumna).Index)
            Next

            ' Descuento columns are the last novelty group summed before the overall accrued and
            ' net columns.
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)
            For lngIndice = 0 To dtDatos.Rows.Count - 1
                strColumna = "descuento_" & dtDatos.Rows(lngIndice).Item("ide_descuento")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns(strColumna).Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns(strColumna).Index)
            Next

            ' The accrued and net-paid totals are taken from the per-row values already in the
            ' grid, not recomputed from the novelty totals above.
            .Rows(dgvNomina.RowCount - 1).Cells("val_devengado").Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns("val_devengado").Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns("val_devengado").Index)
            .Rows(dgvNomina.RowCount - 1).Cells("net_pagado").Value = pg.f_dblCalcularTotal(dgvNomina, _
                                                                                            0, _
                                                                                            .Columns("net_pagado").Index, _
                                                                                            .RowCount - 2, _
                                                                                            .Columns("net_pagado").Index)

            ' The label goes in the third-party name column, so the total row can be recognised by
            ' "TOTAL" in nom_ter.
            .Rows(dgvNomina.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"

        End With

        ' The styling applies only to the summary row and leaves the data rows with the grid's
        ' default style.
        objFilaNomina = dgvNomina.Rows(dgvNomina.RowCount - 1)
        With objFilaNomina
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = objFuente
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With

    End Sub
    ''' <summary>
    ''' Saves the settlement only after a date check against the configuracion table, a non-empty
    ''' grid and two Yes answers. Any No or failed check leaves the form open with nothing saved.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim objExpiracion As pg.Expiracion = New pg.Expiracion

        ' The start and end dates, as yyyyMMdd strings, are handed to VerificarCampos along with
        ' the table name before c2 is written.
        objExpiracion.FechaInicio = "20110601"
        objExpiracion.FechaFinal = "20311210"
        objExpiracion.Tabla = "configuracion"
        Call VerificarCampos("configuracion", objExpiracion.FechaInicio, objExpiracion.FechaFinal)
        ' Writes the end date into c2 on every configuracion row through cn inside g_Tran, before
        ' the comparison below reads the table.
        SqlS.f_intSQL("UPDATE configuracion SET c2 ='" & objExpiracion.FechaFinal & "'", cn, g_Tran)
        ' Both sides are yyyyMMdd strings, so comparing them as text matches comparing them as
        ' dates. mskFechaNomina must hold a valid date, because CDate raises an error here, before
        ' any On Error handler is active.
        If SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE c2 <'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'", g_strConexion).Rows.Count > 0 Then
            MsgBox("¡Error crítico de la aplicación!!!.  Consulte con su proveedor. Módulo de Nómina", MsgBoxStyle.Critical, g_strApp)
            Exit Sub
        End If
        objExpiracion = Nothing

        ' A grid with no rows means no settlement has been generated yet, so focus moves to the
        ' generate button instead.
        If dgvNomina.RowCount = 0 Then
            MsgBox("Debe liquidar la nómina para guardar los datos.'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            btnGenerar.Focus()
            Exit Sub
        End If
        ' This is the first of two confirmations. Answering No to either one returns without
        ' touching the database.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' This second prompt tells the user that accounting documents are generated automatically,
        ' so No is the last point where nothing gets posted.
        If MsgBox("Tenga en cuenta que una vez liquidada la nómina, se generan los documentos correspondientes en la sección financiera de forma automática. " _
                & vbNewLine & vbNewLine _
                & "Está seguro(a) de continuar con el procedimiento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The handler is set only now, so errors from the earlier checks and prompts are not
        ' routed to the rollback below.
        On Error GoTo HayError

        ' The form closes only if this call returns without raising an error. On failure, control
        ' jumps to HayError and the form stays open.
        Call Guardar_Liquidar_Nomina()

        Me.Close()
        Exit Sub


' The rollback of g_Tran runs only when pg.f_blnError() returns True. Otherwise the sub simply
' ends.
HayError:
        If pg.f_blnError() Then Call SqlS.DeshacerTransaccion(g_Tran)

    End Sub
    ''' <summary>
    ''' For each employer health contribution row of the selected section and period, this posts a
    ''' full chain of documents. It creates a disponibilidad, then a registro linked to the
    ''' disponibilidad detail, then a causación linked to the registro detail, and then an egreso
    ''' that pays the causación. Afterwards it refreshes the header totals and marks the row as
    ''' paid.
    ''' </summary>
    Private Sub Guardar_Documentos_Patronales_Salud()
        Dim dtDatos As DataTable
        Dim intEncabezadoDisponibilidad As Integer
        Dim intDetalleDisponibilidad As Integer
        Dim intEncabezadoRegistro As Integer
        Dim intDetalleRegistro As Integer
        Dim intEncabezadoCausacion As Integer
        Dim intDetalleCausacion As Integer
        Dim intEncabezadoEgreso As Integer
        Dim strDetalle As String
        Dim strDetalleFormaPago As String

        ' Rows are read through g_strConexion in third-party name order, so documents are created
        ' in alphabetical order of nom_tercero. An empty result posts nothing.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_liquidar_aporte_patronal_salud WHERE ide_seccion ='" & pg.ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' ORDER BY nom_tercero", g_strConexion)
        strDetalle = "APORTE PATRONAL DE SALUD CORRESPONDIENTE AL MES DE "
        strDetalleFormaPago = "PAGO DE APORTE PATRONAL DE SALUD CORRESPONDIENTE AL MES DE "

        ' Each row is handled on its own. Every document header and detail id returned in one pass
        ' feeds only the next step of that same pass.
        For lngIndice As Integer = 0 To dtDatos.Rows.Count - 1
            ' The returned header id is needed for the detail call that follows. The detail id, in
            ' turn, links the registro detail to this disponibilidad.
            intEncabezadoDisponibilidad = f_intGuardar_Encabezado_Disponibilidad(dtDatos.Rows(lngIndice).Item("cod_tercero"), dtDatos.Rows(lngIndice).Item("val_patronal_salud"), strDetalle)
            intDetalleDisponibilidad = f_intGuardar_Detalle_Disponibilidad(intEncabezadoDisponibilidad, dtDatos.Rows(lngIndice).Item("cod_cuenta_presupuesto"), dtDatos.Rows(lngIndice).Item("nom_cuenta_presupuesto"), 1, dtDatos.Rows(lngIndice).Item("val_patronal_salud"))

            ' The registro uses the same third party, amount and text as the disponibilidad. Its
            ' detail receives intDetalleDisponibilidad, which ties the two budget documents
            ' together.
            intEncabezadoRegistro = f_intGuardar_Encabezado_Registro(dtDatos.Rows(lngIndice).Item("cod_tercero"), dtDatos.Rows(lngIndice).Item("val_patronal_salud"), strDetalle)
            intDetalleRegistro = f_intGuardar_Detalle_Registro(intEncabezadoRegistro, dtDatos.Rows(lngIndice).Item("cod_cuenta_presupuesto"), dtDatos.Rows(lngIndice).Item("nom_cuenta_presupuesto"), intDetalleDisponibilidad, dtDatos.Rows(lngIndice).Item("val_patronal_salud"))

            ' The causación header takes no amount. Its value comes from the detail, which debits
            ' and credits the row's causación accounts and links back through intDetalleRegistro.
            intEncabezadoCausacion = f_intGuardar_Encabezado_Causacion(dtDatos.Rows(lngIndice).Item("cod_tercero"), strDetalle)
            intDetalleCausacion = f_IntGuardar_Detalle_Causacion(intEncabezadoCausacion, dtDatos.Rows(lngIndice).Item("cod_cuenta_debito_causacion"), dtDatos.Rows(lngIndice).Item("nom_cuenta_debito_causacion"), dtDatos.Rows(lngIndice).Item("cod_cuenta_credito_causacion"), dtDatos.Rows(lngIndice).Item("nom_cuenta_credito_causacion"), dtDatos.Rows(lngIndice).Item("cod_cuenta_presupuesto"), intDetalleRegistro, dtDatos.Rows(lngIndice).Item("val_patronal_salud"), strDetalle)

            ' The egreso header carries the row's cheque number and the payment text, not the
            ' causación text.
            intEncabezadoEgreso = f_intGuardar_Encabezado_Egreso(dtDatos.Rows(lngIndice).Item("cod_tercero"), dtDatos.Rows(lngIndice).Item("num_cheque"), strDetalleFormaPago)
            ' The debit side of the payment uses the causación's credit account and its NIIF
            ' counterpart, which cancels the liability posted by the causación. It is linked
            ' through intDetalleCausacion.
            Guardar_Detalle_Debito_Egreso(intEncabezadoEgreso, dtDatos.Rows(lngIndice).Item("cod_cuenta_credito_causacion"), dtDatos.Rows(lngIndice).Item("nom_cuenta_credito_causacion"), dtDatos.Rows(lngIndice).Item("cod_cuenta_credito_causacion_niif"), dtDatos.Rows(lngIndice).Item("nom_cuenta_credito_causacion_niif"), dtDatos.Rows(lngIndice).Item("cod_cuenta_presupuesto"), intDetalleCausacion, dtDatos.Rows(lngIndice).Item("val_patronal_salud"), strDetalleFormaPago)
            ' Each payment credits its own row's bank account with the current row's amount.
            Guardar_Detalle_Credito_Egreso(intEncabezadoEgreso, dtDatos.Rows(lngIndice).Item("cod_cuenta_banco_pago"), dtDatos.Rows(lngIndice).Item("nom_cuenta_banco_pago"), dtDatos.Rows(lngIndice).Item("cod_cuenta_banco_pago_niif"), dtDatos.Rows(lngIndice).Item("nom_cuenta_banco_pago_niif"), 1, dtDatos.Rows(lngIndice).Item("val_patronal_salud"), strDetalleFormaPago)

            ' Sums the causación's detail lines and writes them to its header, with vlr_doc set to
            ' the debit sum. Str keeps a period as the decimal separator whatever the regional
            ' settings, so the SQL text stays parseable.
            With SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intEncabezadoCausacion & "'", "c", cn, g_Tran)
                SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(.Tables(0).Rows(0).Item("debito")) & "' WHERE id_enc ='" & intEncabezadoCausacion & "'", cn, g_Tran)
            End With
            ' The same refresh is done for the egreso header, except that vlr_doc takes the credit
            ' sum, which is the amount paid out.
            With SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intEncabezadoEgreso & "'", "c", cn, g_Tran)
                SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(.Tables(0).Rows(0).Item("credito")) & "' WHERE id_enc ='" & intEncabezadoEgreso & "'", cn, g_Tran)
            End With
            ' Sums the debits of every EGR movement that affects the COM document numbered
            ' m_strNumeroCausacion and stores the result in that header's debito column. SUM
            ' yields NULL when nothing matches, and that value passes through pg.f_dblNulo before
            ' Str.
            With SqlS.f_dsDataSet("SELECT SUM(deb_det) AS pago FROM VIEW_CON_ENCABEZADO_DETALLE WHERE cod_tmc ='EGR' AND cod_afe ='COM' AND num_afe ='" & m_strNumeroCausacion & "'", "c", cn, g_Tran)
                SqlS.f_intSQL("UPDATE CON_ENCABEZADO_MOVIMIENTO SET debito ='" & Str(pg.f_dblNulo(.Tables(0).Rows(0).Item("pago"))) & "' WHERE cod_tmc ='COM' AND Num_Enc ='" & m_strNumeroCausacion & "'", cn, g_Tran)
            End With

            ' The paid flag is set last and inside g_Tran, so a rollback also clears it. Rows
            ' already marked 'S' are still read by the query above.
            SqlS.f_intSQL("UPDATE nom_liquidar_aporte_patronal_salud SET apo_pagado ='S' WHERE ide_liquidar_aporte ='" & dtDatos.Rows(lngIndice).Item("ide_liquidar_aporte") & "'", cn, g_Tran)
        Next

    End Sub
    ''' <summary>
    ''' Posts employer pension contributions with the same document chain, totals refresh and paid
    ''' flag as the health routine. Its data comes from nom_liquidar_aporte_patronal_pension and
    ''' val_patronal_pension, and it uses pension texts.
    ''' </summary>
    Private Sub Guardar_Documentos_Patronales_Pension()
        Dim dtDatos As DataTable
        Dim intEncabezadoDisponibilidad As Integer
        Dim intDetalleDisponibilidad As Integer
        Dim intEncabezadoRegistro As Integer
        Dim intDetalleRegistro As Integer
        Dim intEncabezadoCausacion As Integer
        Dim intDetalleCausacion As Integer
        Dim intEncabezadoEgreso As Integer
        Dim strDetalle As String
        Dim strDetalleFormaPago As String

        strDetalle = "APORTE PATRONAL DE PENSION CORRESPONDIENTE AL MES DE "
        strDetalleFormaPago = "PAGO DE APORTE PATRONAL DE PENSION CORRESPONDIENTE AL MES DE "

        ' This reads the same section and period filter and the same third-party ordering as the
        ' health query, from the pension table.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_liquidar_aporte_patronal_pension WHERE ide_seccion ='" & pg.ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' ORDER BY nom_tercero", g_strConexion)

        ' Each pass chains disponibilidad, registro, causación and egreso documents for one
        ' contributor, passing each returned id to the next step.
        For lngIndice As Integer = 0 To dtDatos.Rows.Count - 1
            intEncabezadoDisponibilidad = f_intGuardar_Encabezado_Disponibilidad(dtDatos.Rows(lngIndice).Item("cod_tercero"), dtDatos.Rows(lngIndice).Item("val_patronal_pension"), strDetalle)
            intDetalleDisponibilidad = f_intGuardar_Detalle_Disponibilidad(intEncabezadoDisponibilidad, dtDatos.Rows(lngIndice).Item("cod_cuenta_presupuesto"), dtDatos.Rows(lngIndice).Item("nom_cuenta_presupuesto"), 1, dtDatos.Rows(lngIndice).Item("val_patronal_pension"))

            intEncabezadoRegistro = f_intGuardar_Encabezado_Registro(dtDatos.Rows(lngIndice).Item("cod_tercero"), dtDatos.Rows(lngIndice).Item("val_patronal_pension"), strDetalle)
            intDetalleRegistro = f_intGuardar_Detalle_Registro(intEncabezadoRegistro, dtDatos.Rows(lngIndice).Item("cod_cuenta_presupuesto"), dtDatos.Rows(lngIndice).Item("nom_cuenta_presupuesto"), intDetalleDisponibilidad, dtDatos.Rows(lngIndice).Item("val_patronal_pension"))

            intEncabezadoCausacion = f_intGuardar_Encabezado_Causacion(dtDatos.Rows(lngIndice).Item("cod_tercero"), strDetalle)
            intDetalleCausacion = f_IntGuardar_Detalle_Causacion(intEncabezadoCausacion, dtDatos.Rows(lngIndice).Item("cod_cuenta_debito_causacion"), dtDatos.Rows(lngIndice).Item("nom_cuenta_debito_causacion"), dtDatos.Rows(lngIndice).Item("cod_cuenta_credito_causacion"), dtDatos.Rows(lngIndice).Item("nom_cuenta_credito_causacion"), dtDatos.Rows(lngIndice).Item("cod_cuenta_presupuesto"), intDetalleRegistro, dtDatos.Rows(lngIndice).Item("val_patronal_pension"), strDetalle)

            intEncabezadoEgreso = f_intGuardar_Encabezado_Egreso(dtDatos.Rows(lngIndice).Item("cod_tercero"), dtDatos.Rows(lngIndice).Item("num_cheque"), strDetalleFormaPago)
            Guardar_Detalle_Debito_Egreso(intEncabezadoEgreso, dtDatos.Rows(lngIndice).Item("cod_cuenta_credito_causacion"), dtDatos.Rows(lngIndice).Item("nom_cuenta_credito_causacion"), dtDatos.Rows(lngIndice).Item("cod_cuenta_credito_causacion_niif"), dtDatos.Rows(lngIndice).Item("nom_cuenta_credito_causacion_niif"), dtDatos.Rows(lngIndice).Item("cod_cuenta_presupuesto"), intDetalleCausacion, dtDatos.Rows(lngIndice).Item("val_patronal_pension"), strDetalleFormaPago)
            ' Each payment credits its own row's bank account.
            Guardar_Detalle_Credito_Egreso(intEncabezadoEgreso, dtDatos.Rows(lngIndice).Item("cod_cuenta_banco_pago"), dtDatos.Rows(lngIndice).Item("nom_cuenta_banco_pago"), dtDatos.Rows(lngIndice).Item("cod_cuenta_banco_pago_niif"), dtDatos.Rows(lngIndice).Item("nom_cuenta_banco_pago_niif"), 1, dtDatos.Rows(lngIndice).Item("val_patronal_pension"), strDetalleFormaPago)
            ' Header totals are recomputed from the detail lines of the causación and egreso just
            ' created. The causación's vlr_doc uses debits and the egreso's vlr_doc uses credits.
            With SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intEncabezadoCausacion & "'", "c", cn, g_Tran)
                SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(.Tables(0).Rows(0).Item("debito")) & "' WHERE id_enc ='" & intEncabezadoCausacion & "'", cn, g_Tran)
            End With
            With SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intEncabezadoEgreso & "'", "c", cn, g_Tran)
                SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(.Tables(0).Rows(0).Item("credito")) & "' WHERE id_enc ='" & intEncabezadoEgreso & "'", cn, g_Tran)
            End With
            ' Refreshes the debito column of the COM header numbered m_strNumeroCausacion from the
            ' sum of EGR debits that affect it.
            With SqlS.f_dsDataSet("SELECT SUM(deb_det) AS pago FROM VIEW_CON_ENCABEZADO_DETALLE WHERE cod_tmc ='EGR' AND cod_afe ='COM' AND num_afe ='" & m_strNumeroCausacion & "'", "c", cn, g_Tran)
                SqlS.f_intSQL("UPDATE CON_ENCABEZADO_MOVIMIENTO SET debito ='" & Str(pg.f_dblNulo(.Tables(0).Rows(0).Item("pago"))) & "' WHERE cod_tmc ='COM' AND Num_Enc ='" & m_strNumeroCausacion & "'", cn, g_Tran)
            End With
            ' Marks this pension contribution row as paid within g_Tran, so that a rollback
            ' restores it to unpaid.
            SqlS.f_intSQL("UPDATE nom_liquidar_aporte_patronal_pension SET apo_pagado ='S' WHERE ide_liquidar_aporte ='" & dtDatos.Rows(lngIndice).Item("ide_liquidar_aporte") & "'", cn, g_Tran)

        Next

    End Sub
End Class
