' Fills two grids on the form, dgvAporteRiesgos and dgvParafiscales, with the employer
' contributions for the year in g_intAño, skipping lines whose ide_clase_nomina is '2'. Each grid
' row is one section-and-entity line and gets the budget account, its cod_equivalente from the
' presupuesto table, and the debit and credit causation accounts in both the regular and the NIIF
' sets. The amount on each row is built from the section's active employees: salary plus period
' novelties, prorated by days worked, rounded to the thousand and multiplied by the row's
' percentage. The running total is rounded to the hundred after each employee. Both routines read
' m_dtmFechaInicio and m_dtmFechaFin, so those fields must hold the period before either is
' called, and both append rows without clearing the grid first.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the risk grid from view_nom_aporte_patronal_arp, using por_patronal_arp as the
    ''' percentage applied to each employee's contribution base.
    ''' </summary>
    Private Sub Llenar_Aportes_Riesgos()
        ' Each row of this outer list becomes exactly one grid row, even when its section has no
        ' employees.
        Dim dtTablaRiesgos As DataTable = SqlS.f_dtDataTable("SELECT * " &
                                                             "FROM view_nom_aporte_patronal_arp " &
                                                             "WHERE año_patronal_arp ='" & g_intAño & "' AND ide_clase_nomina <> '2'", g_strConexion)
        For i As Integer = 0 To dtTablaRiesgos.Rows.Count - 1
            ' The new row is then addressed as the last one (RowCount - 1); calling the routine
            ' again appends the same lines a second time.
            dgvAporteRiesgos.Rows.Add()
            Dim dtTablaSeccionSalario As DataTable
            ' Account data is read again for the current entity and section, and only Rows(0) is
            ' used; that access sits inside the employee loop, so an empty result raises an error
            ' only when the section has employees.
            Dim dtTablaAporte As DataTable = SqlS.f_dtDataTable("SELECT * " &
                                                                "FROM view_nom_aporte_patronal_arp " &
                                                                "WHERE año_patronal_arp ='" & g_intAño & "' AND ide_entidad ='" & f_strLiteralSql(dtTablaRiesgos.Rows(i)("ide_entidad")) & "' AND " &
                                                                      "ide_seccion ='" & f_strLiteralSql(dtTablaRiesgos.Rows(i)("ide_seccion")) & "'", g_strConexion)
            With dgvAporteRiesgos.Rows(dgvAporteRiesgos.RowCount - 1)
                .Cells("ide_seccion_riesgos").Value = dtTablaRiesgos.Rows(i)("ide_seccion")
                .Cells("nom_seccion_riesgos").Value = dtTablaRiesgos.Rows(i)("nom_seccion")

                ' The entity shown is ide_patronal, while the account lookup above filters on
                ' ide_entidad.
                .Cells("ide_entidad_riesgos").Value = dtTablaRiesgos.Rows(i)("ide_patronal")
                .Cells("nom_entidad_riesgos").Value = dtTablaRiesgos.Rows(i)("nom_tercero")

                ' Lists the active employees (est_tercero '1') of the section who have a salary
                ' row for the year; each one costs three more novelty queries plus a budget query.
                Dim dtTablaEmpleados As DataTable = SqlS.f_dtDataTable("SELECT * " &
                                                                          "FROM view_nom_tercero_salario " &
                                                                          "WHERE ide_seccion ='" & f_strLiteralSql(dtTablaRiesgos.Rows(i)("ide_seccion")) & "' AND " &
                                                                          "est_tercero ='1' AND " &
                                                                          "año_salario ='" & g_intAño & "'", g_strConexion)

                ' With no employees the loop body never runs, so the row keeps only its section
                ' and entity, and the account and amount cells stay empty.
                For j As Integer = 0 To dtTablaEmpleados.Rows.Count - 1
                    Dim dblValorBonificacionEmpleado As Double = 0
                    ' per_desde and per_hasta must equal the period dates formatted as yyyyMMdd,
                    ' so novelties recorded under any other range are ignored. A SUM with no
                    ' matching rows still returns one row holding NULL, so the Rows.Count test
                    ' passes and that NULL is passed to pg.f_dblNulo.
                    dtTablaSeccionSalario = SqlS.f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion " &
                                                               "FROM view_nom_tercero_novedad_bonificacion " &
                                                               "WHERE cod_ter ='" & f_strLiteralSql(dtTablaEmpleados.Rows(j)("cod_ter")) & "' AND " &
                                                                 "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " &
                                                                 "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If dtTablaSeccionSalario.Rows.Count > 0 Then
                        dblValorBonificacionEmpleado = pg.f_dblNulo(dtTablaSeccionSalario.Rows(0)("bonificacion"))
                    End If
                    ' Overtime is added to the same accumulator, which despite its name holds
                    ' bonus, overtime and retroactive pay together; the risk base uses these three
                    ' novelty types only.
                    dtTablaSeccionSalario = SqlS.f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras " &
                                                               "FROM view_nom_tercero_novedad_horasextras " &
                                                               "WHERE cod_ter ='" & f_strLiteralSql(dtTablaEmpleados.Rows(j)("cod_ter")) & "' AND " &
                                                                 "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " &
                                                                 "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If dtTablaSeccionSalario.Rows.Count > 0 Then
                        dblValorBonificacionEmpleado += pg.f_dblNulo(dtTablaSeccionSalario.Rows(0)("horasextras"))
                    End If
                    dtTablaSeccionSalario = SqlS.f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo " &
                                                               "FROM view_nom_tercero_novedad_retroactivo_sueldo " &
                                                               "WHERE cod_ter ='" & f_strLiteralSql(dtTablaEmpleados.Rows(j)("cod_ter")) & "' AND " &
                                                                 "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " &
                                                                 "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If dtTablaSeccionSalario.Rows.Count > 0 Then
                        dblValorBonificacionEmpleado += pg.f_dblNulo(dtTablaSeccionSalario.Rows(0)("retroactivo"))
                    End If
                    ' The account cells are rewritten with identical values on every employee
                    ' pass, so the outcome is the same as writing them once.
                    .Cells("cod_presupuesto_riesgos").Value = dtTablaAporte.Rows(0)("cod_cuenta_presupuesto")
                    ' Rows(0) requires a presupuesto row for this account in anno_pre = g_intAño;
                    ' without one the line below raises an error.
                    Dim dtTablaPresupuesto As DataTable = SqlS.f_dtDataTable("SELECT cod_equivalente " &
                                                                             "FROM presupuesto " &
                                                                             "WHERE cod_cue ='" & f_strLiteralSql(dtTablaAporte.Rows(0)("cod_cuenta_presupuesto")) & "' AND " &
                                                                                   "anno_pre ='" & g_intAño & "'", g_strConexion)
                    .Cells("cod_equivalente_riesgos").Value = dtTablaPresupuesto.Rows(0)("cod_equivalente")

                    .Cells("nom_presupuesto_riesgos").Value = dtTablaAporte.Rows(0)("nom_cuenta_presupuesto")

                    .Cells("cod_debito_riesgos").Value = dtTablaAporte.Rows(0)("cod_cuenta_debito_causacion")
                    .Cells("nom_debito_riesgos").Value = dtTablaAporte.Rows(0)("nom_cuenta_debito_causacion")
                    .Cells("cod_credito_riesgos").Value = dtTablaAporte.Rows(0)("cod_cuenta_credito_causacion")
                    .Cells("nom_credito_riesgos").Value = dtTablaAporte.Rows(0)("nom_cuenta_credito_causacion")

                    ' The NIIF accounts are filled in parallel with the regular debit and credit
                    ' pair above.
                    .Cells("cod_debito_riesgos_niif").Value = dtTablaAporte.Rows(0)("cod_cuenta_debito_causacion_niif")
                    .Cells("nom_debito_riesgos_niif").Value = dtTablaAporte.Rows(0)("nom_cuenta_debito_causacion_niif")
                    .Cells("cod_credito_riesgos_niif").Value = dtTablaAporte.Rows(0)("cod_cuenta_credito_causacion_niif")
                    .Cells("nom_credito_riesgos_niif").Value = dtTablaAporte.Rows(0)("nom_cuenta_credito_causacion_niif")

                    ' The base is (salary + novelties) / 30 × days, rounded to the nearest
                    ' thousand, then multiplied by por_patronal_arp / 100. For example, 1,300,000
                    ' + 200,000 over 30 days gives 1,500,000, and at 0.522 the share is 7,830.
                    ' Math.Round uses banker's rounding by default, so 616,500 becomes 616,000.
                    ' The arithmetic on DataRow values is late-bound, which requires Option Strict
                    ' Off.
                    .Cells("val_empleador_riesgos").Value = pg.f_Val(.Cells("val_empleador_riesgos").Value) +
                                                            Math.Round((Math.Round(((dtTablaEmpleados.Rows(j)("val_salario") +
                                                                                     dblValorBonificacionEmpleado) / 30) * dtTablaEmpleados.Rows(j)("dia_trabajados") / 1000, 0) * 1000 * dtTablaRiesgos.Rows(i)("por_patronal_arp") / 100), 0)
                    ' The running total is rounded to the hundred after each employee, not once at
                    ' the end. Two shares of 7,830 give 7,800 and then 15,600, while rounding the
                    ' sum once would give 15,700.
                    .Cells("val_empleador_riesgos").Value = Math.Round(.Cells("val_empleador_riesgos").Value / 100, 0) * 100
                Next
            End With
        Next
    End Sub

    ''' <summary>
    ''' Builds the parafiscal grid with the same structure as the risk routine, driven by
    ''' view_nom_aporte_parafiscal and its por_parafiscal percentage, and counts four novelty types
    ''' instead of three.
    ''' </summary>
    Private Sub Llenar_Aportes_Parafiscales()
        Dim dtTablaParafiscales As DataTable = SqlS.f_dtDataTable("SELECT * " &
                                                                  "FROM view_nom_aporte_parafiscal " &
                                                                  "WHERE año_parafiscal ='" & g_intAño & "' AND ide_clase_nomina <> '2'", g_strConexion)
        For i As Integer = 0 To dtTablaParafiscales.Rows.Count - 1
            dgvParafiscales.Rows.Add()
            Dim dtTablaSeccionSalario As DataTable
            With dgvParafiscales.Rows(dgvParafiscales.RowCount - 1)
                .Cells("ide_seccion_parafiscal").Value = dtTablaParafiscales.Rows(i)("ide_seccion")
                .Cells("nom_seccion_parafiscal").Value = dtTablaParafiscales.Rows(i)("nom_seccion")

                ' The percentage is shown on the row and is also used in the amount formula below.
                .Cells("por_aporte_parafiscal").Value = dtTablaParafiscales.Rows(i)("por_parafiscal")
                .Cells("ide_entidad_parafiscal").Value = dtTablaParafiscales.Rows(i)("ide_parafiscal")
                .Cells("nom_entidad_parafiscal").Value = dtTablaParafiscales.Rows(i)("nom_parafiscal")

                ' Same employee filter as the risk routine: active, in the section, with salary
                ' for the year.
                Dim dtTablaEmpleados As DataTable = SqlS.f_dtDataTable("SELECT * " &
                                                                          "FROM view_nom_tercero_salario " &
                                                                          "WHERE ide_seccion ='" & f_strLiteralSql(dtTablaParafiscales.Rows(i)("ide_seccion")) & "' AND " &
                                                                          "est_tercero ='1' AND " &
                                                                          "año_salario ='" & g_intAño & "'", g_strConexion)

                ' If the section has no employees, the accounts and amount stay empty, as in the
                ' risk grid.
                For j As Integer = 0 To dtTablaEmpleados.Rows.Count - 1
                    Dim dblValorBonificacionEmpleado As Double = 0
                    ' The novelty sums use the same exact-match period filter and NULL handling
                    ' described for the risk routine.
                    dtTablaSeccionSalario = SqlS.f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion " &
                                                               "FROM view_nom_tercero_novedad_bonificacion " &
                                                               "WHERE cod_ter ='" & f_strLiteralSql(dtTablaEmpleados.Rows(j)("cod_ter")) & "' AND " &
                                                                 "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " &
                                                                 "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If dtTablaSeccionSalario.Rows.Count > 0 Then
                        dblValorBonificacionEmpleado = pg.f_dblNulo(dtTablaSeccionSalario.Rows(0)("bonificacion"))
                    End If

                    dtTablaSeccionSalario = SqlS.f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras " &
                                                               "FROM view_nom_tercero_novedad_horasextras " &
                                                               "WHERE cod_ter ='" & f_strLiteralSql(dtTablaEmpleados.Rows(j)("cod_ter")) & "' AND " &
                                                                 "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " &
                                                                 "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If dtTablaSeccionSalario.Rows.Count > 0 Then
                        dblValorBonificacionEmpleado += pg.f_dblNulo(dtTablaSeccionSalario.Rows(0)("horasextras"))
                    End If

                    dtTablaSeccionSalario = SqlS.f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo " &
                                                               "FROM view_nom_tercero_novedad_retroactivo_sueldo " &
                                                               "WHERE cod_ter ='" & f_strLiteralSql(dtTablaEmpleados.Rows(j)("cod_ter")) & "' AND " &
                                                                 "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " &
                                                                 "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If dtTablaSeccionSalario.Rows.Count > 0 Then
                        dblValorBonificacionEmpleado += pg.f_dblNulo(dtTablaSeccionSalario.Rows(0)("retroactivo"))
                    End If

                    ' Incentives are added only here, so the parafiscal base can exceed the risk
                    ' base for the same employee.
                    dtTablaSeccionSalario = SqlS.f_dtDataTable("SELECT SUM(val_novedad_incentivo) AS incentivo " &
                                                               "FROM view_nom_tercero_novedad_incentivo " &
                                                               "WHERE cod_ter ='" & f_strLiteralSql(dtTablaEmpleados.Rows(j)("cod_ter")) & "' AND " &
                                                                 "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " &
                                                                 "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If dtTablaSeccionSalario.Rows.Count > 0 Then
                        dblValorBonificacionEmpleado += pg.f_dblNulo(dtTablaSeccionSalario.Rows(0)("incentivo"))
                    End If

                    ' The account row is queried again for every employee and stored in the same
                    ' variable used for the novelty sums; the novelty values have already been
                    ' added by this point. Rows(0) below raises an error if no row matches this
                    ' ide_parafiscal and section.
                    dtTablaSeccionSalario = SqlS.f_dtDataTable("SELECT * " &
                                                               "FROM view_nom_aporte_parafiscal " &
                                                               "WHERE año_parafiscal ='" & g_intAño & "' AND " &
                                                                     "ide_parafiscal ='" & f_strLiteralSql(dtTablaParafiscales.Rows(i)("ide_parafiscal")) & "' AND " &
                                                                     "ide_seccion ='" & f_strLiteralSql(dtTablaParafiscales.Rows(i)("ide_seccion")) & "'", g_strConexion)
                    .Cells("cod_presupuesto_parafiscal").Value = dtTablaSeccionSalario.Rows(0)("cod_cuenta_presupuesto")
                    ' As in the risk routine, a presupuesto row for the account and year must
                    ' exist before Rows(0) is read.
                    Dim dtTablaPresupuesto As DataTable = SqlS.f_dtDataTable("SELECT cod_equivalente " &
                                                                "FROM presupuesto " &
                                                                "WHERE cod_cue ='" & f_strLiteralSql(dtTablaSeccionSalario.Rows(0)("cod_cuenta_presupuesto")) & "' AND " &
                                                                      "anno_pre ='" & g_intAño & "'", g_strConexion)
                    .Cells("cod_equivalente_parafiscal").Value = dtTablaPresupuesto.Rows(0)("cod_equivalente")

                    .Cells("nom_presupuesto_parafiscal").Value = dtTablaSeccionSalario.Rows(0)("nom_cuenta_presupuesto")

                    .Cells("cod_debito_parafiscal").Value = dtTablaSeccionSalario.Rows(0)("cod_cuenta_debito_causacion")
                    .Cells("nom_debito_parafiscal").Value = dtTablaSeccionSalario.Rows(0)("nom_cuenta_debito_causacion")
                    .Cells("cod_credito_parafiscal").Value = dtTablaSeccionSalario.Rows(0)("cod_cuenta_credito_causacion")
                    .Cells("nom_credito_parafiscal").Value = dtTablaSeccionSalario.Rows(0)("nom_cuenta_credito_causacion")

                    ' The NIIF accounts mirror the regular causation pair above.
                    .Cells("cod_debito_parafiscal_niif").Value = dtTablaSeccionSalario.Rows(0)("cod_cuenta_debito_causacion_niif")
                    .Cells("nom_debito_parafiscal_niif").Value = dtTablaSeccionSalario.Rows(0)("nom_cuenta_debito_causacion_niif")
                    .Cells("cod_credito_parafiscal_niif").Value = dtTablaSeccionSalario.Rows(0)("cod_cuenta_credito_causacion_niif")
                    .Cells("nom_credito_parafiscal_niif").Value = dtTablaSeccionSalario.Rows(0)("nom_cuenta_credito_causacion_niif")

                    ' Same base as the risk amount, multiplied by por_parafiscal / 100; for
                    ' example, a 1,500,000 base at 4 gives 60,000 for that employee.
                    .Cells("val_aporte_parafiscal").Value = pg.f_Val(.Cells("val_aporte_parafiscal").Value) +
                                                            Math.Round((Math.Round(((dtTablaEmpleados.Rows(j)("val_salario") +
                                                                                     dblValorBonificacionEmpleado) / 30) * dtTablaEmpleados.Rows(j)("dia_trabajados") / 1000, 0) * 1000 * dtTablaParafiscales.Rows(i)("por_parafiscal") / 100), 0)
                    ' As in the risk grid, the running total is re-rounded to the hundred after
                    ' each employee, so the final value can differ from rounding the full sum
                    ' once.
                    .Cells("val_aporte_parafiscal").Value = Math.Round(.Cells("val_aporte_parafiscal").Value / 100, 0) * 100
                Next
            End With
        Next
    End Sub

End Class
