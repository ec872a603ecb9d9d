' Builds and fills a payroll grid for the period selected in cboPeriodo. Crear_Estructura_Grilla
' reads each kind of payroll novelty for that period from the database views and appends one
' numeric column per distinct item. Each column is named by a kind prefix plus the item id, with
' earnings first, then a Salario Devengado total, then deductions and discounts, then Neto Pagado.
' Asignar_Nomina_Grilla then adds one row per employee in nom_liquidar_nomina, prorates salary and
' some novelties by days worked, writes each novelty into the column with the matching prefix and
' id, and derives the earned and net totals. The structure step must run first for the same
' period, because the fill step addresses cells by those generated names and by fixed columns such
' as cod_tern and nom_ter that must already exist in the grid.
Partial Public Class frmdian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends columns to dgv without clearing it, so calling it twice for the same grid adds every
    ''' dynamic column again. Column order on screen follows the order of the Add calls: earning
    ''' kinds, the devengado total, deduction kinds, discount kinds, net.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(dgv As DataGridView)


        ' GROUP BY returns one row per distinct id and name pair used in the period, so an item
        ' nobody has in that period gets no column. Quotes in the period key are doubled so the
        ' value stays inside the SQL string literal.
        Dim dtRetroactivos As DataTable = SqlS.f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        Dim strColuma As String
        For intFor As Integer = 0 To dtRetroactivos.Rows.Count - 1
            ' The name "retroactivo_" plus the id is the key Asignar_Nomina_Grilla rebuilds from
            ' nom_novedad_retroactivo rows; both sides must use the same prefix and id for the
            ' cell lookup to resolve. For example, id 3 gives the column retroactivo_3.
            strColuma = "retroactivo_" & dtRetroactivos.Rows(intFor)("ide_retroactivo")
            With dgv
                ' The header is the item name in lower case, while the column name carries the id.
                .Columns.Add(strColuma, dtRetroactivos.Rows(intFor)("nom_retroactivo").ToString.ToLower)
                .Columns(strColuma).Width = 130
                .Columns(strColuma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' N0 shows whole numbers with group separators, which only affects numeric cell
                ' values; the fill step stores strings already formatted this way.
                .Columns(strColuma).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Same pattern as the retroactive columns, with the prefix "incentivo_" taken from
        ' view_nom_tercero_novedad_incentivo.
        Dim dtIncentivo As DataTable = SqlS.f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)

        For intFor As Integer = 0 To dtIncentivo.Rows.Count - 1
            strColuma = "incentivo_" & dtIncentivo.Rows(intFor)("ide_incentivo")
            With dgv
                .Columns.Add(strColuma, dtIncentivo.Rows(intFor)("nom_incentivo").ToString.ToLower)
                .Columns(strColuma).Width = 130
                .Columns(strColuma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColuma).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Allowance columns use prefix "auxilio_" and a narrower width of 100, as do the deduction
        ' and discount groups further down.
        Dim dtAuxilio As DataTable = SqlS.f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)

        For intFor As Integer = 0 To dtAuxilio.Rows.Count - 1
            strColuma = "auxilio_" & dtAuxilio.Rows(intFor)("ide_auxilio")
            With dgv
                .Columns.Add(strColuma, dtAuxilio.Rows(intFor)("nom_auxilio").ToString.ToLower)
                .Columns(strColuma).Width = 100
                .Columns(strColuma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColuma).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Bonus columns use prefix "bonificacion_"; in the fill step these values are taken whole,
        ' not prorated by days.
        Dim dtBono As DataTable = SqlS.f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)

        For intFor As Integer = 0 To dtBono.Rows.Count - 1
            strColuma = "bonificacion_" & dtBono.Rows(intFor)("ide_bonificacion")
            With dgv
                .Columns.Add(strColuma, dtBono.Rows(intFor)("nom_bonificacion").ToString.ToLower)
                .Columns(strColuma).Width = 130
                .Columns(strColuma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColuma).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Overtime columns use prefix "horasextras_", also filled with unprorated values.
        Dim dtHorasextras As DataTable = SqlS.f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)

        For intFor As Integer = 0 To dtHorasextras.Rows.Count - 1
            strColuma = "horasextras_" & dtHorasextras.Rows(intFor)("ide_horasextras")
            With dgv
                .Columns.Add(strColuma, dtHorasextras.Rows(intFor)("nom_horasextras").ToString.ToLower)
                .Columns(strColuma).Width = 130
                .Columns(strColuma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColuma).DefaultCellStyle.Format = "N0"
            End With
        Next


        ' The column name comes from ide_novedad_primas, but the header comes from
        ' nom_aporte_primaservicios, so both fields must be present in the view.
        Dim dtPrimas As DataTable = SqlS.f_dtDataTable("SELECT ide_novedad_primas, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_novedad_primas, nom_aporte_primaservicios", g_strConexion)

        For intFor As Integer = 0 To dtPrimas.Rows.Count - 1
            strColuma = "primas_" & dtPrimas.Rows(intFor)("ide_novedad_primas")
            With dgv
                .Columns.Add(strColuma, dtPrimas.Rows(intFor)("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(strColuma).Width = 130
                .Columns(strColuma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColuma).DefaultCellStyle.Format = "N0"
            End With
        Next


        ' Vacation columns follow the same split: name from ide_novedad_vacaciones, header from
        ' nom_aporte_vacaciones.
        Dim dtVacaciones As DataTable = SqlS.f_dtDataTable("SELECT ide_novedad_vacaciones, nom_aporte_vacaciones FROM view_nom_tercero_novedad_vacaciones WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_novedad_vacaciones, nom_aporte_vacaciones", g_strConexion)

        For intFor As Integer = 0 To dtVacaciones.Rows.Count - 1
            strColuma = "vacaciones_" & dtVacaciones.Rows(intFor)("ide_novedad_vacaciones")
            With dgv
                .Columns.Add(strColuma, dtVacaciones.Rows(intFor)("nom_aporte_vacaciones").ToString.ToLower)
                .Columns(strColuma).Width = 130
                .Columns(strColuma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColuma).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Fixed total column placed after all earning groups; it holds prorated salary plus every
        ' earning novelty.
        With dgv
            .Columns.Add("val_devengado", "Salario Devengado")
            .Columns("val_devengado").Width = 130
            .Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("val_devengado").DefaultCellStyle.Format = "N0"
        End With

        ' Deduction columns come after the devengado total and use prefix "deduccion_"; their
        ' values are subtracted, not added, in the fill step.
        Dim dtDeducciones As DataTable = SqlS.f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)

        For intFor As Integer = 0 To dtDeducciones.Rows.Count - 1
            strColuma = "deduccion_" & dtDeducciones.Rows(intFor)("ide_deduccion")
            With dgv
                .Columns.Add(strColuma, dtDeducciones.Rows(intFor)("nom_deduccion").ToString.ToLower)
                .Columns(strColuma).Width = 100
                .Columns(strColuma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColuma).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Discount columns use prefix "descuento_" and are the last dynamic group before the net
        ' column.
        Dim dtDescuento As DataTable = SqlS.f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)

        For intFor As Integer = 0 To dtDescuento.Rows.Count - 1
            strColuma = "descuento_" & dtDescuento.Rows(intFor)("ide_descuento")
            With dgv
                .Columns.Add(strColuma, dtDescuento.Rows(intFor)("nom_descuento").ToString.ToLower)
                .Columns(strColuma).Width = 100
                .Columns(strColuma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColuma).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Fixed net column, filled as devengado minus the sum of deductions and discounts.
        With dgv
            .Columns.Add("net_pagado", "Neto Pagado")
            .Columns("net_pagado").Width = 120
            .Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("net_pagado").DefaultCellStyle.Format = "N0"
        End With

        pg.dtCerrar(dtDescuento)

    End Sub

    ''' <summary>
    ''' m_intDiasPeriodo is the divisor for every prorated value, so it must be the day count of the
    ''' selected period and must not be zero. Each employee row costs nine extra queries, one per
    ''' novelty kind.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(dgv As DataGridView, m_intDiasPeriodo As Integer)
        ' Rows are ordered by employee name, which sets the grid row order.
        Dim dtNomina As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_liquidar_nomina WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' ORDER BY nom_tercero", g_strConexion)
        Dim dtNovedad As DataTable
        Dim strColuma As String
        Dim db_SumaValor As Double
        ' Each pass adds one grid row and works on it through the With block on the last row.
        For intFor As Integer = 0 To dtNomina.Rows.Count - 1
            dgv.Rows.Add()
            ' The deduction accumulator is reset for each employee so one person's deductions
            ' never reduce the next person's net.
            db_SumaValor = 0
            With dgv.Rows(dgv.RowCount - 1)
                .Cells("cod_tern").Value = dtNomina.Rows(intFor)("cod_tercero")
                .Cells("nit_ter").Value = dtNomina.Rows(intFor)("nit_tercero")
                .Cells("nom_ter").Value = dtNomina.Rows(intFor)("nom_tercero")
                .Cells("val_salario").Value = dtNomina.Rows(intFor)("sal_basico")
                .Cells("dia_trabajados").Value = dtNomina.Rows(intFor)("dia_trabajados")
                ' The cells consecutivon and cune receive the utility-centre code and name; the
                ' fill writes into these existing columns as they are named.
                .Cells("consecutivon").Value = dtNomina.Rows(intFor)("cod_centro_utilidad")
                .Cells("cune").Value = dtNomina.Rows(intFor)("nom_centro_utilidad")
                .Cells("ide_nomina").Value = dtNomina.Rows(intFor)("ide_nomina")
                ' Prorated base salary: salario / m_intDiasPeriodo * dias trabajados. With salary
                ' 1,200,000, a 30-day period and 15 days worked, the result is 600,000.
                .Cells("bas_devengado").Value = pg.f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value)
                ' val_devengado starts at the same prorated salary, and the earning loops below
                ' add to it; bas_devengado keeps the salary-only figure.
                .Cells("val_devengado").Value = pg.f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value)

                ' The employee code is quoted the same way as the period key. If the employee has
                ' no retroactive novelty, the loop body does not run and the dynamic cells stay
                ' empty.
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "' AND cod_tercero ='" & Replace(dtNomina.Rows(intFor)("cod_tercero").ToString, "'", "''") & "'", g_strConexion)
                For Usuario As Integer = 0 To dtNovedad.Rows.Count - 1
                    ' The name rebuilt here must match a column created by Crear_Estructura_Grilla
                    ' for the same period; otherwise the named cell lookup throws.
                    strColuma = "retroactivo_" & dtNovedad.Rows(Usuario)("ide_retroactivo")
                    ' Retroactive pay is prorated like salary and stored as an N0 string, so it is
                    ' rounded to whole units. For example, 100,000 / 30 * 7 = 23,333.33 is stored
                    ' as "23,333".
                    .Cells(strColuma).Value = Format((pg.f_Val(dtNovedad.Rows(Usuario)("val_novedad_retroactivo")) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value)), "N0")
                    ' The rounded cell value, not the unrounded product, is read back through
                    ' pg.f_Val and added to the running devengado. The total therefore matches the
                    ' visible figures.
                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColuma).Value)
                Next


                ' Incentives are prorated by days worked, the same way as retroactive pay.
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "' AND cod_tercero ='" & Replace(dtNomina.Rows(intFor)("cod_tercero").ToString, "'", "''") & "'", g_strConexion)
                For Usuario As Integer = 0 To dtNovedad.Rows.Count - 1
                    strColuma = "incentivo_" & dtNovedad.Rows(Usuario)("ide_incentivo")
                    .Cells(strColuma).Value = Format(pg.f_Val(dtNovedad.Rows(Usuario)("val_novedad_incentivo")) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColuma).Value)
                Next


                ' Allowances are also prorated, so an allowance of 90,000 for 15 of 30 days
                ' contributes 45,000.
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "' AND cod_tercero ='" & Replace(dtNomina.Rows(intFor)("cod_tercero").ToString, "'", "''") & "'", g_strConexion)
                For Usuario As Integer = 0 To dtNovedad.Rows.Count - 1
                    strColuma = "auxilio_" & dtNovedad.Rows(Usuario)("ide_auxilio")
                    .Cells(strColuma).Value = Format(pg.f_Val(dtNovedad.Rows(Usuario)("val_novedad_auxilio")) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColuma).Value)
                Next


                ' From here on, earning kinds are stored at their full recorded value with no day
                ' proration.
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "' AND cod_tercero ='" & Replace(dtNomina.Rows(intFor)("cod_tercero").ToString, "'", "''") & "'", g_strConexion)
                For Usuario As Integer = 0 To dtNovedad.Rows.Count - 1
                    strColuma = "bonificacion_" & dtNovedad.Rows(Usuario)("ide_bonificacion")
                    ' Bonus is only formatted and rounded, so 50,000 stays 50,000 whatever the
                    ' days worked.
                    .Cells(strColuma).Value = Format(pg.f_Val(dtNovedad.Rows(Usuario)("val_novedad_bonificacion")), "N0")
                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColuma).Value)
                Next

                ' Overtime is taken whole and added to devengado.
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "' AND cod_tercero ='" & Replace(dtNomina.Rows(intFor)("cod_tercero").ToString, "'", "''") & "'", g_strConexion)
                For Usuario As Integer = 0 To dtNovedad.Rows.Count - 1
                    strColuma = "horasextras_" & dtNovedad.Rows(Usuario)("ide_horasextras")
                    .Cells(strColuma).Value = Format(pg.f_Val(dtNovedad.Rows(Usuario)("val_novedad_horasextras")), "N0")
                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColuma).Value)
                Next


                ' Primas are taken whole and keyed by ide_novedad_primas to match the column
                ' names.
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "' AND cod_tercero ='" & Replace(dtNomina.Rows(intFor)("cod_tercero").ToString, "'", "''") & "'", g_strConexion)
                For Usuario As Integer = 0 To dtNovedad.Rows.Count - 1
                    strColuma = "primas_" & dtNovedad.Rows(Usuario)("ide_novedad_primas")
                    .Cells(strColuma).Value = Format(pg.f_Val(dtNovedad.Rows(Usuario)("val_novedad_primas")), "N0")
                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColuma).Value)
                Next


                ' Vacation values are taken whole; this is the last earning kind added to
                ' devengado.
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_vacaciones WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "' AND cod_tercero ='" & Replace(dtNomina.Rows(intFor)("cod_tercero").ToString, "'", "''") & "'", g_strConexion)
                For Usuario As Integer = 0 To dtNovedad.Rows.Count - 1
                    strColuma = "vacaciones_" & dtNovedad.Rows(Usuario)("ide_novedad_vacaciones")
                    .Cells(strColuma).Value = Format(pg.f_Val(dtNovedad.Rows(Usuario)("val_novedad_vacaciones")), "N0")
                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColuma).Value)
                Next

                ' Devengado is turned into an N0 string only after every earning kind has been
                ' added, so the sum is built from numbers before being formatted once. Continuing
                ' the example, 600,000 + 45,000 + 50,000 is shown as "695,000".
                .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")

                ' Deductions go into db_SumaValor instead of devengado.
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "' AND cod_tercero ='" & Replace(dtNomina.Rows(intFor)("cod_tercero").ToString, "'", "''") & "'", g_strConexion)
                For Usuario As Integer = 0 To dtNovedad.Rows.Count - 1
                    strColuma = "deduccion_" & dtNovedad.Rows(Usuario)("ide_deduccion")
                    ' Deductions are prorated by days worked, so 40,000 for 15 of 30 days becomes
                    ' "20,000".
                    .Cells(strColuma).Value = Format(pg.f_Val(dtNovedad.Rows(Usuario)("val_novedad_deduccion")) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value), "N0")
                    ' The rounded, displayed value is what gets accumulated.
                    db_SumaValor = db_SumaValor + pg.f_Val(.Cells(strColuma).Value)
                Next

                ' Discounts are the second and final group that reduces net pay.
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "' AND cod_tercero ='" & Replace(dtNomina.Rows(intFor)("cod_tercero").ToString, "'", "''") & "'", g_strConexion)
                For Usuario As Integer = 0 To dtNovedad.Rows.Count - 1
                    strColuma = "descuento_" & dtNovedad.Rows(Usuario)("ide_descuento")
                    ' Discounts are taken at full value, without proration.
                    .Cells(strColuma).Value = Format(pg.f_Val(dtNovedad.Rows(Usuario)("val_novedad_descuento")), "N0")
                    db_SumaValor = db_SumaValor + pg.f_Val(.Cells(strColuma).Value)
                Next


                ' Net pay is the formatted devengado read back through pg.f_Val, minus all
                ' deductions and discounts. With devengado 695,000, deduction 20,000 and discount
                ' 15,000, the net is "660,000". The result can be negative if deductions exceed
                ' earnings.
                .Cells("net_pagado").Value = Format(pg.f_Val(.Cells("val_devengado").Value) - db_SumaValor, "N0")


                pg.dtCerrar(dtNovedad)

            End With

        Next


        pg.dtCerrar(dtNomina)

    End Sub

End Class
