' Fills the dgvLiquidarAportes grid with one row per active employee who has payroll for the
' selected month, computing that employee's social-security and parafiscal contributions for the
' period. It reads the year g_intAño, the month name m_strNombreMes and the period bounds
' m_dtmFechaInicio and m_dtmFechaFin, which must be set before Llenar_Personal runs. Each
' employee's contribution base is the salary prorated by days worked plus the bonus, overtime,
' retroactive and incentive novelties for the exact period. Pension, health, family-compensation,
' risk and parafiscal amounts are then derived from that base using the year's percentage table
' and fixed rates.
Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region

#Region "Procedimientos"

    ''' <summary>
    ''' Appends rows without clearing the grid first, so calling it twice duplicates employees.
    ''' </summary>
    Private Sub Llenar_Personal()
        Dim l_dtbDescuentos As DataTable
        Dim l_dtbEmpleados As DataTable
        Dim l_dtbNomina As DataTable
        Dim l_dtbNovedades As DataTable
        Dim l_dtbSalario As DataTable
        Dim l_dtbSalarioMinimo As DataTable

        Dim l_drwEmpleados As DataRow

        Dim l_dblBaseAporte As Double
        Dim l_dblIngresos As Double

        Dim l_inti As Integer

        ' Only the first row is read later, so one row for the year supplies every pension and
        ' health percentage; an empty result makes the Rows(0) reads below throw.
        l_dtbDescuentos = SqlS.f_dtDataTable("SELECT * FROM " & _
            "nom_porcentaje_descuentos WHERE año_porcentaje ='" & g_intAño & "'", g_strConexion)

        ' Limits the list to payroll class 1, active employees and the given year's salary, sorted
        ' by name, which fixes the grid's row order.
        l_dtbEmpleados = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario " & _
            "WHERE ide_clase_nomina ='1' AND año_salario ='" & g_intAño & "' AND " & _
            "est_tercero ='1' ORDER BY nom_ter", g_strConexion)


        For l_inti = 0 To l_dtbEmpleados.Rows.Count - 1 Step 1

            ' An employee is added to the grid only when this query returns at least one
            ' liquidation row for the month; the rows' contents are not otherwise used.
            l_dtbNomina = SqlS.f_dtDataTable("SELECT * FROM " & _
                "view_nom_liquidar_nomina WHERE cod_tercero ='" & l_dtbEmpleados.Rows(l_inti)("cod_ter") & "' AND " & _
                "mes_periodo ='" & m_strNombreMes & "' " & _
                "ORDER BY nom_tercero", g_strConexion)

            l_dblIngresos = 0

            If l_dtbNomina.Rows.Count > 0 Then

                dgvLiquidarAportes.Rows.Add()

                With dgvLiquidarAportes.Rows(dgvLiquidarAportes.RowCount - 1)

                    .Cells("ide_tercero_cargo").Value = l_dtbEmpleados.Rows(l_inti)("ide_tercero_cargo")
                    .Cells("cod_ter").Value = l_dtbEmpleados.Rows(l_inti)("cod_ter")
                    .Cells("nit_ter").Value = l_dtbEmpleados.Rows(l_inti)("nit_ter")
                    .Cells("nom_ter").Value = l_dtbEmpleados.Rows(l_inti)("nom_ter")

                    ' Assumes a salary row exists for the year; Rows(0) throws when it does not.
                    l_dtbSalario = SqlS.f_dtDataTable("SELECT * FROM nom_salario_tercero " & _
                        "WHERE cod_tercero ='" & l_dtbEmpleados.Rows(l_inti)("cod_ter") & "' AND " & _
                        "año_salario ='" & g_intAño & "'", g_strConexion)

                    .Cells("sal_basico").Value = l_dtbSalario.Rows(0)("val_salario")

                    ' The novelty filters match per_desde and per_hasta exactly as dd/MM/yyyy
                    ' text, so novelties recorded for a different date range are not counted. A
                    ' SUM with no matches still returns one row, whose value goes through
                    ' pg.f_dblNulo.
                    l_dtbNovedades = SqlS.f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion " & _
                        "FROM view_nom_tercero_novedad_bonificacion WHERE cod_ter ='" & l_dtbEmpleados.Rows(l_inti)("cod_ter") & "' AND " & _
                        "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                        "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    If l_dtbNovedades.Rows.Count > 0 Then

                        l_drwEmpleados = l_dtbNovedades.Rows(0)

                        l_dblIngresos = pg.f_dblNulo(l_drwEmpleados.Item("bonificacion"))

                    End If

                    l_dtbNovedades = SqlS.f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras " & _
                        "FROM view_nom_tercero_novedad_horasextras WHERE cod_ter ='" & l_dtbEmpleados.Rows(l_inti)("cod_ter") & "' AND " & _
                        "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                        "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    If l_dtbNovedades.Rows.Count > 0 Then

                        l_drwEmpleados = l_dtbNovedades.Rows(0)

                        l_dblIngresos = l_dblIngresos + pg.f_dblNulo(l_drwEmpleados.Item("horasextras"))

                    End If

                    l_dtbNovedades = SqlS.f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo " & _
                        "FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE cod_ter ='" & l_dtbEmpleados.Rows(l_inti)("cod_ter") & "' AND " & _
                        "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                        "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    If l_dtbNovedades.Rows.Count > 0 Then

                        l_drwEmpleados = l_dtbNovedades.Rows(0)

                        l_dblIngresos = l_dblIngresos + pg.f_dblNulo(l_drwEmpleados.Item("retroactivo"))

                    End If

                    l_dtbNovedades = SqlS.f_dtDataTable("SELECT SUM(val_novedad_incentivo) AS incentivo " & _
                        "FROM view_nom_tercero_novedad_incentivo WHERE cod_ter ='" & l_dtbEmpleados.Rows(l_inti)("cod_ter") & "' AND " & _
                        "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                        "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    If l_dtbNovedades.Rows.Count > 0 Then

                        l_drwEmpleados = l_dtbNovedades.Rows(0)

                        l_dblIngresos = l_dblIngresos + pg.f_dblNulo(l_drwEmpleados.Item("incentivo"))

                    End If

                    ' The salary is prorated over a 30-day month: 1,200,000 for 15 days plus
                    ' 50,000 of novelties gives 650,000.
                    l_dblBaseAporte = _
                        ((l_dtbSalario.Rows(0)("val_salario") * l_dtbSalario.Rows(0)("dia_trabajados")) / 30) _
                        + l_dblIngresos

                    .Cells("dia_trabajados").Value = l_dtbSalario.Rows(0)("dia_trabajados")

                    ' Rounds the base to the nearest thousand, for example 1,234,567 to 1,235,000.
                    ' Math.Round uses banker's rounding at exact midpoints.
                    .Cells("ing_base_cotizacion").Value = Math.Round(l_dblBaseAporte / 1000, 0) * 1000

                    .Cells("por_pension").Value = _
                        l_dtbDescuentos.Rows(0)("por_pension_empleador") _
                        + l_dtbDescuentos.Rows(0)("por_pension_empleado")
                    ' Employer and employee rates are added, so 12 plus 4 gives 16 percent. On a
                    ' 1,235,000 base that is 197,600, rounded to the nearest hundred.
                    .Cells("val_pension").Value = Math.Round(((.Cells("por_pension").Value / 100) * .Cells("ing_base_cotizacion").Value) / 100, 0) * 100


                    ' Rerun for every employee; when no minimum wage exists for the year, both
                    ' solidarity funds are set to zero.
                    l_dtbSalarioMinimo = SqlS.f_dtDataTable("SELECT * FROM " & _
                        "nom_salario_minimo WHERE año_salario_minimo ='" & g_intAño & "'", g_strConexion)

                    If l_dtbSalarioMinimo.Rows.Count > 0 Then

                        ' Compares the basic salary, not the prorated base, with four minimum
                        ' wages.
                        If .Cells("sal_basico").Value >= (l_dtbSalarioMinimo.Rows(0)("val_salario_minimo") * 4) Then

                            ' Each fund is 0.5 percent of the unrounded base rather than of
                            ' ing_base_cotizacion: 650,000 gives 3,250, which rounds to 3,200.
                            .Cells("fon_solidaridad").Value = Math.Round((l_dblBaseAporte * 0.005) / 100, 0) * 100

                            .Cells("fon_subsistencia").Value = Math.Round((l_dblBaseAporte * 0.005) / 100, 0) * 100

                        Else

                            .Cells("fon_solidaridad").Value = 0

                            .Cells("fon_subsistencia").Value = 0

                        End If

                    Else

                        .Cells("fon_solidaridad").Value = 0

                        .Cells("fon_subsistencia").Value = 0

                    End If

                    ' Stores the sum as a formatted "N2" string, not as a number.
                    .Cells("tot_pension").Value = Format(.Cells("val_pension").Value + _
                        .Cells("fon_solidaridad").Value + _
                        .Cells("fon_subsistencia").Value, "N2")

                    .Cells("por_salud").Value = _
                        l_dtbDescuentos.Rows(0)("por_salud_empleador") _
                        + l_dtbDescuentos.Rows(0)("por_salud_empleado")
                    .Cells("val_salud").Value = Math.Round(((.Cells("por_salud").Value / 100) * .Cells("ing_base_cotizacion").Value) / 100, 0) * 100

                    ' The family-compensation, risk and parafiscal rates are fixed here rather
                    ' than read from the percentage table.
                    .Cells("por_ccf").Value = 4
                    .Cells("val_ccf").Value = Math.Round(((.Cells("por_ccf").Value / 100) * .Cells("ing_base_cotizacion").Value) / 100, 0) * 100

                    .Cells("por_riesgos").Value = 0.522
                    .Cells("val_riesgos").Value = Math.Round(((.Cells("por_riesgos").Value / 100) * .Cells("ing_base_cotizacion").Value) / 100, 0) * 100

                    ' Applies 5 percent directly to the rounded base, rounded to hundreds: a
                    ' 1,235,000 base gives 61,750, which rounds to 61,800.
                    .Cells("val_parafiscal").Value = Math.Round(((0.05 * .Cells("ing_base_cotizacion").Value) / 100), 0) * 100

                    pg.dtCerrar(l_dtbSalarioMinimo)

                    pg.dtCerrar(l_dtbSalario)

                    pg.dtCerrar(l_dtbNomina)

                End With

            End If

        Next

        ' The employee table is released only after the loop, because every iteration reads its
        ' rows.
        pg.dtCerrar(l_dtbEmpleados)

    End Sub

#End Region

End Class
