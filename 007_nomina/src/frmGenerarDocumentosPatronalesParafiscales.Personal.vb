' Fills the dgvLiquidarAportes grid with one row for each active employee of payroll class 1 in
' year g_intAño who has liquidation data for month m_strNombreMes. For each such employee it reads
' the yearly salary record and sums bonus, overtime, retroactive and incentive novelties dated
' from m_dtmFechaInicio to m_dtmFechaFin. From these it derives a contribution base, and from that
' base the pension, solidarity, health, CCF, risk and parafiscal amounts. Those form fields must
' hold the target year, month and period before the procedure runs. Rows are appended, so any rows
' already in the grid stay.
Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each employee costs several queries: the liquidation check, the salary row, four novelty
    ''' sums and the minimum salary. Run time therefore grows with the number of active employees.
    ''' </summary>
    Private Sub Llenar_Personal()
        Dim r_dtpersonal, r_dttercero_salario, r_dtsalario, r_dtsalario_minimo, r_dtbonificacion, r_dthorasextras, r_dtretroactivo, r_dtincentivo As DataTable
        Dim r_dbltotaldevengado, r_dblingresobase As Double
        Dim l_int As Integer
        ' The year's percentages are loaded once, before the loop. Only the first row is read, and
        ' its employer and employee shares are added together for pension and for health.
        Dim r_dtdescuentos As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_porcentaje_descuentos WHERE año_porcentaje ='" & g_intAño & "'", g_strConexion)

        ' Sorted by name, so grid rows appear in alphabetical order of employee.
        r_dtpersonal = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_clase_nomina ='1' AND año_salario ='" & g_intAño & "' AND est_tercero ='1' ORDER BY nom_ter", g_strConexion)
        For l_int = 0 To r_dtpersonal.Rows.Count - 1
            r_dttercero_salario = SqlS.f_dtDataTable("SELECT * FROM view_nom_liquidar_nomina WHERE" & _
                                                     " cod_tercero ='" & r_dtpersonal.Rows(l_int)("cod_ter") & "' AND" & _
                                                     " mes_periodo ='" & m_strNombreMes & "' " & _
                                                     "ORDER BY nom_tercero", g_strConexion)
            r_dbltotaldevengado = 0
            ' An employee with no liquidation row for the month gets no grid row and no computed
            ' values.
            If r_dttercero_salario.Rows.Count > 0 Then

                dgvLiquidarAportes.Rows.Add()
                With dgvLiquidarAportes.Rows(dgvLiquidarAportes.RowCount - 1)
                    .Cells("ide_tercero_cargo").Value = r_dtpersonal.Rows(l_int)("ide_tercero_cargo")
                    .Cells("cod_ter").Value = r_dtpersonal.Rows(l_int)("cod_ter")
                    .Cells("nit_ter").Value = r_dtpersonal.Rows(l_int)("nit_ter")
                    .Cells("nom_ter").Value = r_dtpersonal.Rows(l_int)("nom_ter")

                    r_dtsalario = SqlS.f_dtDataTable("SELECT * FROM nom_salario_tercero WHERE" & _
                                                     " cod_tercero ='" & r_dtpersonal.Rows(l_int)("cod_ter") & "' AND" & _
                                                     " año_salario ='" & g_intAño & "'", g_strConexion)
                    ' Only the first salary row for the year is used. Its val_salario and
                    ' dia_trabajados drive the prorated base below.
                    .Cells("sal_basico").Value = r_dtsalario.Rows(0)("val_salario")

                    r_dtbonificacion = SqlS.f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE" & _
                                    " cod_ter ='" & r_dtpersonal.Rows(l_int)("cod_ter") & "' AND" & _
                                    " per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND" & _
                      " per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If r_dtbonificacion.Rows.Count > 0 Then
                        ' The bonus sum starts the accrued total by assignment, and the later
                        ' novelty sums add to it. SUM returns NULL when no novelty matches the
                        ' period, which is why each result goes through pg.f_dblNulo.
                        r_dbltotaldevengado = pg.f_dblNulo(r_dtbonificacion.Rows(0)("bonificacion"))
                    End If

                    r_dthorasextras = SqlS.f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras FROM view_nom_tercero_novedad_horasextras WHERE" & _
                                                         " cod_ter ='" & r_dtpersonal.Rows(l_int)("cod_ter") & "' AND" & _
                                                         " per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND" & _
                                          " per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If r_dthorasextras.Rows.Count > 0 Then
                        r_dbltotaldevengado += pg.f_dblNulo(r_dthorasextras.Rows(0)("horasextras"))
                    End If

                    r_dtretroactivo = SqlS.f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE" & _
                                                         " cod_ter ='" & r_dtpersonal.Rows(l_int)("cod_ter") & "' AND" & _
                                                         " per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND" & _
                                          " per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If r_dtretroactivo.Rows.Count > 0 Then
                        r_dbltotaldevengado += pg.f_dblNulo(r_dtretroactivo.Rows(0)("retroactivo"))
                    End If

                    r_dtincentivo = SqlS.f_dtDataTable("SELECT SUM(val_novedad_incentivo) AS incentivo FROM view_nom_tercero_novedad_incentivo WHERE" & _
                                                         " cod_ter ='" & r_dtpersonal.Rows(l_int)("cod_ter") & "' AND" & _
                                                         " per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND" & _
                                          " per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)
                    If r_dtincentivo.Rows.Count > 0 Then
                        r_dbltotaldevengado += pg.f_dblNulo(r_dtincentivo.Rows(0)("incentivo"))
                    End If

                    ' The salary is prorated over a 30-day month, and the novelty total is added
                    ' to it. Example: 1,000,000 × 20 / 30 = 666,666.67, plus 0 in novelties, gives
                    ' 666,666.67.
                    r_dblingresobase = ((r_dtsalario.Rows(0)("val_salario") * r_dtsalario.Rows(0)("dia_trabajados")) / 30) + (r_dbltotaldevengado)
                    .Cells("dia_trabajados").Value = r_dtsalario.Rows(0)("dia_trabajados")
                    ' The base is rounded to the nearest thousand: 666,666.67 / 1000 = 666.67,
                    ' which rounds to 667, giving 667,000. Math.Round's default midpoint rule
                    ' rounds a .5 value to the even neighbour.
                    .Cells("ing_base_cotizacion").Value = Math.Round(r_dblingresobase / 1000, 0) * 1000

                    .Cells("por_pension").Value = r_dtdescuentos.Rows(0)("por_pension_empleador") + r_dtdescuentos.Rows(0)("por_pension_empleado")
                    ' The combined percentage is applied to the rounded base, and the result is
                    ' rounded to hundreds. Example: with 16, 0.16 × 667,000 = 106,720, and 1067.2
                    ' rounds to 1067, giving 106,700.
                    .Cells("val_pension").Value = (Math.Round(((.Cells("por_pension").Value / 100) * .Cells("ing_base_cotizacion").Value) / 100, 0)) * 100

                    'Calcular Fondo de Solidaridad
                    r_dtsalario_minimo = SqlS.f_dtDataTable("SELECT * FROM nom_salario_minimo WHERE" & _
                                                     " año_salario_minimo ='" & g_intAño & "'", g_strConexion)
                    If r_dtsalario_minimo.Rows.Count > 0 Then
                        ' Both funds are charged only when the basic salary is at least four times
                        ' the year's minimum salary. When no minimum-salary row exists, both are
                        ' also zero.
                        If .Cells("sal_basico").Value >= (r_dtsalario_minimo.Rows(0)("val_salario_minimo") * 4) Then
                            ' This uses the unrounded r_dblingresobase, not the thousand-rounded
                            ' cell. Example: 666,666.67 × 0.005 = 3,333.33, and 33.33 rounds to
                            ' 33, giving 3,300.
                            .Cells("fon_solidaridad").Value = (Math.Round(((r_dblingresobase * 0.005) / 100), 0)) * 100
                            .Cells("fon_subsistencia").Value = (Math.Round(((r_dblingresobase * 0.005) / 100), 0)) * 100
                        Else
                            .Cells("fon_solidaridad").Value = 0
                            .Cells("fon_subsistencia").Value = 0
                        End If
                    Else
                        .Cells("fon_solidaridad").Value = 0
                        .Cells("fon_subsistencia").Value = 0
                    End If

                    ' The total is stored as text formatted "N2", with group separators and two
                    ' decimals, not as a number.
                    .Cells("tot_pension").Value = Format(.Cells("val_pension").Value + .Cells("fon_solidaridad").Value + .Cells("fon_subsistencia").Value, "N2")
                    .Cells("por_salud").Value = r_dtdescuentos.Rows(0)("por_salud_empleador") + r_dtdescuentos.Rows(0)("por_salud_empleado")
                    .Cells("val_salud").Value = (Math.Round(((.Cells("por_salud").Value / 100) * .Cells("ing_base_cotizacion").Value) / 100, 0)) * 100
                    ' The CCF, risk and parafiscal rates are fixed in code rather than read from
                    ' the discount table. Each follows the same pattern: percentage of the rounded
                    ' base, then rounded to hundreds.
                    .Cells("por_ccf").Value = 4
                    .Cells("val_ccf").Value = (Math.Round(((.Cells("por_ccf").Value / 100) * .Cells("ing_base_cotizacion").Value) / 100, 0)) * 100
                    .Cells("por_riesgos").Value = 0.522
                    .Cells("val_riesgos").Value = (Math.Round(((.Cells("por_riesgos").Value / 100) * .Cells("ing_base_cotizacion").Value) / 100, 0)) * 100
                    ' Here 0.05 multiplies the base directly, while the other lines divide a
                    ' percentage by 100 first.
                    .Cells("val_parafiscal").Value = (Math.Round(((0.05 * .Cells("ing_base_cotizacion").Value) / 100), 0)) * 100
                    ' Releases this employee's minimum-salary, salary and liquidation tables
                    ' through pg.dtCerrar before the next employee is processed.
                    pg.dtCerrar(r_dtsalario_minimo)
                    pg.dtCerrar(r_dtsalario)
                    pg.dtCerrar(r_dttercero_salario)
                End With
            End If
        Next
        ' The employee list is released only after the loop, because every iteration reads from
        ' it.
        pg.dtCerrar(r_dtpersonal)

    End Sub
End Class
