' Builds the payroll-liquidation grid for the chosen period and shows that period's closing month
' and year. Choosing a period in cboPeriodo reads its row from nom_periodo_liquidacion_pago,
' stores the month of per_hasta in m_bytMesFinalPeriodo and fills txtMes and txtAño.
' Crear_Estructura_Grilla then adds columns to dgvNomina. It adds one column for each concept that
' has novedades in the combo's period, earnings first, then the devengado total, then deductions
' and discounts, and finally the net and cheque columns. Both methods filter on the period id held
' by cboPeriodo.
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of selection. It reads only the first row returned, so the period id is
    ''' expected to match at least one row.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        '*** Cargar el rango de fechas del Periodo
        Dim strFiltro As String = "SELECT * FROM nom_periodo_liquidacion_pago " & _
                                    "WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "'"
        Dim dtPeriodo As DataTable
        dtPeriodo = SqlS.f_dtDataTable(strFiltro, g_strConexion)

        ' Only the end date per_hasta is used. If it falls in month 6, m_bytMesFinalPeriodo
        ' becomes 6 and the field keeps that month for the rest of the form.
        m_bytMesFinalPeriodo = Month(dtPeriodo.Rows(0)("per_hasta"))
        ' MonthName returns the name in the current culture. UCase then shows month 6 as the
        ' upper-cased name of the sixth month.
        txtMes.Text = UCase(MonthName(m_bytMesFinalPeriodo))
        ' The year also comes from per_hasta, so a period that crosses a year end shows the year
        ' in which it closes.
        txtAño.Text = Year(dtPeriodo.Rows(0)("per_hasta"))

        pg.dtCerrar(dtPeriodo)
        ' Focus moves to the day box, since month and year are already filled.
        txtDia.Focus()
    End Sub

    ''' <summary>
    ''' Every dynamic column is named prefix plus id, such as "retroactivo_7" for id 7, with the
    ''' lower-cased concept name as its header. Code that writes values must build the same name to
    ''' find the column. The order in which blocks are added sets the left-to-right column order.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla()
        Dim strFiltro As String
        '*** Recorrer los retroactivos
        strFiltro = "SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo " & _
                    "WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' " & _
                    "GROUP BY ide_retroactivo, nom_retroactivo"
        Dim dtRetroactivo As DataTable
        dtRetroactivo = SqlS.f_dtDataTable(strFiltro, g_strConexion)
        ' GROUP BY returns one row per id and name pair for the period, so each retroactivo gets
        ' one column. An empty result adds no columns of this kind.
        For intPos = 0 To dtRetroactivo.Rows.Count - 1
            With dgvNomina
                ' The id is concatenated with &, so a numeric or text id both produce a string
                ' key.
                Dim strNombreColumna As String = "retroactivo_" & dtRetroactivo.Rows(intPos)("ide_retroactivo")
                .Columns.Add(strNombreColumna, dtRetroactivo.Rows(intPos)("nom_retroactivo").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' N0 shows thousands separators and no decimals, following the current culture.
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0" 'Sin centavos
            End With
        Next
        '*** Recorrer los incentivos
        strFiltro = "SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo " & _
                    "WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' " & _
                    "GROUP BY ide_incentivo, nom_incentivo"
        ' The same DataTable variable is reused for each concept query, and each query replaces
        ' the previous table.
        dtRetroactivo = SqlS.f_dtDataTable(strFiltro, g_strConexion)
        For intPos = 0 To dtRetroactivo.Rows.Count - 1
            With dgvNomina
                Dim strNombreColumna As String = "incentivo_" & dtRetroactivo.Rows(intPos)("ide_incentivo")
                .Columns.Add(strNombreColumna, dtRetroactivo.Rows(intPos)("nom_incentivo").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0" 'Sin centavos
            End With
        Next
        '*** Recorrer los auxilios
        strFiltro = "SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio " & _
                    "WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' " & _
                    "GROUP BY ide_auxilio, nom_auxilio"
        dtRetroactivo = SqlS.f_dtDataTable(strFiltro, g_strConexion)
        For intPos = 0 To dtRetroactivo.Rows.Count - 1
            With dgvNomina
                Dim strNombreColumna As String = "auxilio_" & dtRetroactivo.Rows(intPos)("ide_auxilio")
                .Columns.Add(strNombreColumna, dtRetroactivo.Rows(intPos)("nom_auxilio").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0" 'Sin centavos
            End With
        Next
        '*** Recorrer las bonificaciones
        strFiltro = "SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion " & _
                    "WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' " & _
                    "GROUP BY ide_bonificacion, nom_bonificacion"
        dtRetroactivo = SqlS.f_dtDataTable(strFiltro, g_strConexion)
        For intPos = 0 To dtRetroactivo.Rows.Count - 1
            With dgvNomina
                Dim strNombreColumna As String = "bonificacion_" & dtRetroactivo.Rows(intPos)("ide_bonificacion")
                .Columns.Add(strNombreColumna, dtRetroactivo.Rows(intPos)("nom_bonificacion").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0" 'Sin centavos
            End With
        Next
        '*** Recorrer las horas aditionales
        strFiltro = "SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras " & _
                    "WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' " & _
                    "GROUP BY ide_horasextras, nom_horasextras"
        dtRetroactivo = SqlS.f_dtDataTable(strFiltro, g_strConexion)
        For intPos = 0 To dtRetroactivo.Rows.Count - 1
            With dgvNomina
                Dim strNombreColumna As String = "horasextras_" & dtRetroactivo.Rows(intPos)("ide_horasextras")
                .Columns.Add(strNombreColumna, dtRetroactivo.Rows(intPos)("nom_horasextras").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0" 'Sin centavos
            End With
        Next

        '*** Recorrer las provisiones primas
        strFiltro = "SELECT ide_novedad_primas, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas " & _
                    "WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' " & _
                    "GROUP BY ide_novedad_primas, nom_aporte_primaservicios"
        ' Primas columns take their header from nom_aporte_primaservicios, while the key comes
        ' from ide_novedad_primas.
        dtRetroactivo = SqlS.f_dtDataTable(strFiltro, g_strConexion)
        For intPos = 0 To dtRetroactivo.Rows.Count - 1
            With dgvNomina
                Dim strNombreColumna As String = "primas_" & dtRetroactivo.Rows(intPos)("ide_novedad_primas")
                .Columns.Add(strNombreColumna, dtRetroactivo.Rows(intPos)("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0" 'Sin centavos
            End With
        Next


        '*** Recorrer las provisiones vacaciones
        strFiltro = "SELECT ide_novedad_vacaciones, nom_aporte_vacaciones FROM view_nom_tercero_novedad_vacaciones " & _
                    "WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' " & _
                    "GROUP BY ide_novedad_vacaciones, nom_aporte_vacaciones"
        ' Vacaciones is the last earnings block, so its columns sit just left of the devengado
        ' total.
        dtRetroactivo = SqlS.f_dtDataTable(strFiltro, g_strConexion)

        For intPos = 0 To dtRetroactivo.Rows.Count - 1
            With dgvNomina

                Dim strNombreColumna As String = "vacaciones_" & dtRetroactivo.Rows(intPos)("ide_novedad_vacaciones")
                .Columns.Add(strNombreColumna, dtRetroactivo.Rows(intPos)("nom_aporte_vacaciones").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0" 'Sin centavos
            End With
        Next

        '' Salario devengado
        dgvNomina.Columns.Add("val_devengado", "Salario Devengado")
        ' This fixed column comes after every earnings column and before all deduction columns,
        ' which keeps earnings and deductions on either side of the total.
        dgvNomina.Columns("val_devengado").Width = 130
        dgvNomina.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvNomina.Columns("val_devengado").DefaultCellStyle.Format = "N0" 'Sin centavos

        '*** Recorrer las deducciones
        strFiltro = "SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion " & _
                    "WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' " & _
                    "GROUP BY ide_deduccion, nom_deduccion"
        ' Deducción and descuento columns follow the devengado total, using the same naming rule
        ' with prefixes "deduccion_" and "descuento_".
        dtRetroactivo = SqlS.f_dtDataTable(strFiltro, g_strConexion)
        For intPos = 0 To dtRetroactivo.Rows.Count - 1
            With dgvNomina
                Dim strNombreColumna As String = "deduccion_" & dtRetroactivo.Rows(intPos)("ide_deduccion")
                .Columns.Add(strNombreColumna, dtRetroactivo.Rows(intPos)("nom_deduccion").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0" 'Sin centavos
            End With
        Next
        '*** Recorrer los Descuentos
        strFiltro = "SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento " & _
                    "WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' " & _
                    "GROUP BY ide_descuento, nom_descuento"
        ' Descuentos are the last dynamic block, so they sit just before Neto Pagado.
        dtRetroactivo = SqlS.f_dtDataTable(strFiltro, g_strConexion)
        For intPos = 0 To dtRetroactivo.Rows.Count - 1
            With dgvNomina
                Dim strNombreColumna As String = "descuento_" & dtRetroactivo.Rows(intPos)("ide_descuento")
                .Columns.Add(strNombreColumna, dtRetroactivo.Rows(intPos)("nom_descuento").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0" 'Sin centavos
            End With
        Next

        ' Neto pagado
        dgvNomina.Columns.Add("net_pagado", "Neto Pagado")
        ' Neto Pagado is 120 wide, narrower than the 130 used for the value columns, and uses the
        ' same right-aligned N0 format.
        dgvNomina.Columns("net_pagado").Width = 120
        dgvNomina.Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvNomina.Columns("net_pagado").DefaultCellStyle.Format = "N0" 'Sin centavos

        ' No. de Cheque
        dgvNomina.Columns.Add("num_cheque", "No. cheque")
        ' No.
        dgvNomina.Columns("num_cheque").Width = 70
        ' The cheque column is the only one that this method explicitly marks as editable, so the
        ' number can be typed into the grid.
        dgvNomina.Columns("num_cheque").ReadOnly = False

        ' Only the table from the last query, descuentos, is passed here. The earlier tables were
        ' replaced when the variable was reassigned.
        pg.dtCerrar(dtRetroactivo)
    End Sub
End Class
