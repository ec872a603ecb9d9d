' Builds two grids of employer contributions for the year in g_intAño: one for occupational risk
' and one for parafiscal contributions, skipping rows whose payroll class is '2'. Each method
' reads configured contribution rows from a database view and appends one grid row for each. It
' then loops over that section's active employees, accumulating a rounded contribution and filling
' the budget, debit and credit account cells. Each employee's base is their salary for the year
' plus novelty sums whose period exactly matches m_dtmFechaInicio and m_dtmFechaFin, so those form
' fields must be set before either method runs. Neither method clears its grid, so a second call
' appends duplicate rows.
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Fills dgvAporteRiesgos with one row per configured risk contribution line. The row's value
    ''' is the sum, over the section's active employees, of each one's prorated and rounded base
    ''' times por_patronal_arp percent.
    ''' </summary>
    Private Sub Llenar_Aportes_Riesgos()

        Dim dttTercero As DataTable
        Dim dttPresupuesto As DataTable
        Dim dttEquivalente As DataTable
        Dim dttTerceroSalario As DataTable
        Dim dttTerceroNovedad As DataTable
        Dim dblBase As Double
        Dim dttAporteRiesgos As DataTable

        ' Only configuration rows whose payroll class differs from '2' become grid rows, and the
        ' year is compared as quoted text.
        dttAporteRiesgos = SqlS.f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_arp WHERE año_patronal_arp ='" & g_intAño & "' AND ide_clase_nomina <> '2'", g_strConexion)

        For intPos As Integer = 0 To dttAporteRiesgos.Rows.Count - 1

            ' The appended row is always the last one, which is why the With block below addresses
            ' it through RowCount - 1.
            dgvAporteRiesgos.Rows.Add()

            ' This lookup runs once per configuration row, filtered by entity and section but not
            ' by payroll class. Only its first row feeds the account cells, so at least one match
            ' is expected, or Rows(0) throws.
            dttPresupuesto = SqlS.f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_arp WHERE año_patronal_arp ='" & g_intAño & "' AND " & _
                                                "ide_entidad ='" & dttAporteRiesgos.Rows(intPos).Item("ide_entidad") & "' AND " & _
                                                "ide_seccion ='" & dttAporteRiesgos.Rows(intPos).Item("ide_seccion") & "'", g_strConexion)

            With dgvAporteRiesgos.Rows(dgvAporteRiesgos.RowCount - 1)

                'asignación del identificador de la sección 
                .Cells("ide_seccion_riesgos").Value = dttAporteRiesgos.Rows(intPos).Item("ide_seccion")

                'asignación del nombre de la sección 
                .Cells("nom_seccion_riesgos").Value = dttAporteRiesgos.Rows(intPos).Item("nom_seccion")

                'asignación del identificador de la entidad de arp 
                .Cells("ide_entidad_riesgos").Value = dttAporteRiesgos.Rows(intPos).Item("ide_patronal")

                'asignación del nombre de la entidad de arp 
                .Cells("nom_entidad_riesgos").Value = dttAporteRiesgos.Rows(intPos).Item("nom_tercero")

                ' Selects employees of this section with est_tercero '1' and a salary row for the
                ' year. When none match, the inner loop does not run, and this grid row keeps only
                ' its section and entity cells, with no accounts or value.
                dttTerceroSalario = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & _
                                                       dttAporteRiesgos.Rows(intPos).Item("ide_seccion") & "' AND " & _
                                                        "est_tercero ='1' AND " & _
                                                       "año_salario ='" & g_intAño & "'", g_strConexion)

                For intposition As Integer = 0 To dttTerceroSalario.Rows.Count - 1

                    ' The base restarts at zero for each employee. The bonus sum assigns rather
                    ' than adds, so it must stay the first of the novelty queries.
                    dblBase = 0

                    'sumatoria de bonificaciones
                    dttTerceroNovedad = SqlS.f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE cod_ter ='" & _
                                                           dttTerceroSalario.Rows(intposition).Item("cod_ter") & "' AND " & _
                                                           "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                                                           "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    ' per_desde and per_hasta must equal the form's period bounds formatted as
                    ' dd/MM/yyyy text, so novelties recorded under any other period are not
                    ' counted. Each sum is passed through pg.f_dblNulo before it joins the base.
                    If dttTerceroNovedad.Rows.Count > 0 Then

                        dblBase = pg.f_dblNulo(dttTerceroNovedad.Rows(0).Item("bonificacion"))
                    End If

                    'sumatoria de horas extras
                    dttTerceroNovedad = SqlS.f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras FROM view_nom_tercero_novedad_horasextras WHERE cod_ter ='" & _
                                                           dttTerceroSalario.Rows(intposition).Item("cod_ter") & "' AND " & _
                                                           "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                                                           "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    If dttTerceroNovedad.Rows.Count > 0 Then

                        dblBase += pg.f_dblNulo(dttTerceroNovedad.Rows(0).Item("horasextras"))
                    End If

                    'sumatoria de retroactivos
                    dttTerceroNovedad = SqlS.f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE cod_ter ='" & _
                                                           dttTerceroSalario.Rows(intposition).Item("cod_ter") & "' AND " & _
                                                           "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                                                           "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    If dttTerceroNovedad.Rows.Count > 0 Then
                        ' Retroactive pay is the last component of the risk base; unlike the
                        ' parafiscal base, it does not include incentives.
                        dblBase += pg.f_dblNulo(dttTerceroNovedad.Rows(0).Item("retroactivo"))
                    End If


                    'asignación del identificador en la cuenta presupuestal
                    .Cells("cod_presupuesto_riesgos").Value = dttPresupuesto.Rows(0).Item("cod_cuenta_presupuesto")

                    'consulta del código equivalente de la cuenta presupuestal
                    dttEquivalente = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE cod_cue ='" & _
                                 dttPresupuesto.Rows(0).Item("cod_cuenta_presupuesto") & "' AND " & _
                                 "anno_pre ='" & g_intAño & "'", g_strConexion)

                    'asignación del identificador en la cuenta presupuestal equivalente
                    .Cells("cod_equivalente_riesgos").Value = dttEquivalente.Rows(0).Item("cod_equivalente")

                    'asignación del nombre en la cuenta presupuestal
                    .Cells("nom_presupuesto_riesgos").Value = dttPresupuesto.Rows(0).Item("nom_cuenta_presupuesto")

                    'asignación del identificador en la cuenta de débito
                    .Cells("cod_debito_riesgos").Value = dttPresupuesto.Rows(0).Item("cod_cuenta_debito_causacion")

                    'asignación del nombre en la cuenta de débito
                    .Cells("nom_debito_riesgos").Value = dttPresupuesto.Rows(0).Item("nom_cuenta_debito_causacion")

                    'asignación del identificador en la cuenta de cŕedito
                    .Cells("cod_credito_riesgos").Value = dttPresupuesto.Rows(0).Item("cod_cuenta_credito_causacion")

                    'asignación del nombre en la cuenta de crédito
                    .Cells("nom_credito_riesgos").Value = dttPresupuesto.Rows(0).Item("nom_cuenta_credito_causacion")

                    'asignación del aporte patronal
                    .Cells("val_empleador_riesgos").Value = pg.f_Val(.Cells("val_empleador_riesgos").Value) + _
                                                                               Math.Round(Math.Round((((dttTerceroSalario.Rows(intposition).Item("val_salario") + dblBase) / 30) * dttTerceroSalario.Rows(intposition).Item("dia_trabajados")) / 1000, 0) * 1000 * dttAporteRiesgos.Rows(intPos).Item("por_patronal_arp") / 100, 0)

                    ' The account cells are rewritten with the same values for every employee.
                    ' Just before this line, the employee share is computed as (salary + base) /
                    ' 30 × days worked, rounded to the nearest thousand, times the percentage,
                    ' rounded to a unit, and added to the running total. Here the total is rounded
                    ' to the nearest hundred after every employee, so the rounding compounds.
                    ' Example: salary 1,200,000, base 100,000, 15 days gives 650,000; at 0.522
                    ' percent that is 3,393, and the total becomes 3,400. Math.Round rounds exact
                    ' halves to even.
                    .Cells("val_empleador_riesgos").Value = Math.Round(.Cells("val_empleador_riesgos").Value / 100, 0) * 100

                Next intposition

            End With

        Next

    End Sub

    ''' <summary>
    ''' Follows the same flow as the risk method but fills dgvParafiscales. It uses por_parafiscal
    ''' as the percentage and adds incentives as a fourth novelty in the base.
    ''' </summary>
    Private Sub Llenar_Aportes_Parafiscales()

        Dim dttTercero As DataTable
        Dim dttPresupuesto As DataTable
        Dim dttEquivalente As DataTable
        Dim dttTerceroSalario As DataTable
        Dim dttTerceroNovedad As DataTable
        Dim dblBase As Double
        Dim dttAporteParafiscal As DataTable

        ' Rows with payroll class '2' are excluded. Each remaining configuration row becomes its
        ' own grid row, even when several share a section.
        dttAporteParafiscal = SqlS.f_dtDataTable("SELECT * FROM view_nom_aporte_parafiscal WHERE año_parafiscal ='" & g_intAño & "' AND ide_clase_nomina <> '2'", g_strConexion)

        ' Each pass appends one grid row and then accumulates every matching employee into it.
        For intPos As Integer = 0 To dttAporteParafiscal.Rows.Count - 1

            dgvParafiscales.Rows.Add()

            ' The With block targets the row just appended, which is the last one in the grid.
            With dgvParafiscales.Rows(dgvParafiscales.RowCount - 1)

                'asignación del identificador de la sección 
                .Cells("ide_seccion_parafiscal").Value = dttAporteParafiscal.Rows(intPos).Item("ide_seccion")

                'asignación del nombre de la sección 
                .Cells("nom_seccion_parafiscal").Value = dttAporteParafiscal.Rows(intPos).Item("nom_seccion")

                'asignación del porcentaje de aporte de la parafiscal 
                .Cells("por_aporte_parafiscal").Value = dttAporteParafiscal.Rows(intPos).Item("por_parafiscal")

                'asignación del identificador de la entidad de parafiscal 
                .Cells("ide_entidad_parafiscal").Value = dttAporteParafiscal.Rows(intPos).Item("ide_parafiscal")

                'asignación del nombre de la entidad de parafiscal 
                .Cells("nom_entidad_parafiscal").Value = dttAporteParafiscal.Rows(intPos).Item("nom_parafiscal")


                ' Uses the same employee selection as the risk method. A section that appears in
                ' several configuration rows has its employees computed again for each one. With
                ' no matching employees, the account and value cells stay unset.
                dttTerceroSalario = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & _
                                                       dttAporteParafiscal.Rows(intPos).Item("ide_seccion") & "' AND " & _
                                                        "est_tercero ='1' AND " & _
                                                       "año_salario ='" & g_intAño & "'", g_strConexion)

                ' Unlike the risk method, the account lookup runs inside this loop, once per
                ' employee, with identical filters each time: year, entity ide_parafiscal and
                ' section. Its first row must exist for the cells to be filled.
                For intposition As Integer = 0 To dttTerceroSalario.Rows.Count - 1

                    ' Reset per employee; the bonus query below assigns the base, so it must run
                    ' before the additive ones.
                    dblBase = 0

                    'sumatoria de bonificaciones
                    dttTerceroNovedad = SqlS.f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE cod_ter ='" & _
                                                           dttTerceroSalario.Rows(intposition).Item("cod_ter") & "' AND " & _
                                                           "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                                                           "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    ' Each novelty sum is matched on the exact period text, and a missing result
                    ' row simply leaves the base unchanged.
                    If dttTerceroNovedad.Rows.Count > 0 Then

                        dblBase = pg.f_dblNulo(dttTerceroNovedad.Rows(0).Item("bonificacion"))
                    End If

                    'sumatoria de horas extras
                    dttTerceroNovedad = SqlS.f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras FROM view_nom_tercero_novedad_horasextras WHERE cod_ter ='" & _
                                                           dttTerceroSalario.Rows(intposition).Item("cod_ter") & "' AND " & _
                                                           "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                                                           "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    If dttTerceroNovedad.Rows.Count > 0 Then

                        dblBase += pg.f_dblNulo(dttTerceroNovedad.Rows(0).Item("horasextras"))
                    End If

                    'sumatoria de retroactivos
                    dttTerceroNovedad = SqlS.f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE cod_ter ='" & _
                                                           dttTerceroSalario.Rows(intposition).Item("cod_ter") & "' AND " & _
                                                           "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                                                           "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    If dttTerceroNovedad.Rows.Count > 0 Then
                        ' Retroactive pay is added to the base on the same terms as bonuses and
                        ' overtime.
                        dblBase += pg.f_dblNulo(dttTerceroNovedad.Rows(0).Item("retroactivo"))
                    End If

                    'sumatoria de incentivos
                    dttTerceroNovedad = SqlS.f_dtDataTable("SELECT SUM(val_novedad_incentivo) AS incentivo FROM view_nom_tercero_novedad_incentivo WHERE cod_ter ='" & _
                                                           dttTerceroSalario.Rows(intposition).Item("cod_ter") & "' AND " & _
                                                           "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                                                           "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                    ' Incentives count only in the parafiscal base, so for the same employee and
                    ' period the parafiscal base can exceed the risk base.
                    If dttTerceroNovedad.Rows.Count > 0 Then
                        dblBase += pg.f_dblNulo(dttTerceroNovedad.Rows(0).Item("incentivo"))
                    End If


                    'asignación del código de la cuenta presupuestal
                    dttPresupuesto = SqlS.f_dtDataTable("SELECT * FROM view_nom_aporte_parafiscal WHERE año_parafiscal ='" & g_intAño & "' AND " & _
                                                        "ide_parafiscal ='" & dttAporteParafiscal.Rows(intPos).Item("ide_parafiscal") & "' AND " & _
                                                        "ide_seccion ='" & dttAporteParafiscal.Rows(intPos).Item("ide_seccion") & "'", g_strConexion)


                    'asignación del identificador en la cuenta presupuestal
                    .Cells("cod_presupuesto_parafiscal").Value = dttPresupuesto.Rows(0).Item("cod_cuenta_presupuesto")

                    'consulta del código equivalente de la cuenta presupuestal
                    dttEquivalente = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE cod_cue ='" & _
                                 dttPresupuesto.Rows(0).Item("cod_cuenta_presupuesto") & "' AND " & _
                                 "anno_pre ='" & g_intAño & "'", g_strConexion)

                    'asignación del identificador en la cuenta presupuestal equivalente
                    .Cells("cod_equivalente_parafiscal").Value = dttEquivalente.Rows(0).Item("cod_equivalente")

                    'asignación del nombre en la cuenta presupuestal
                    .Cells("nom_presupuesto_parafiscal").Value = dttPresupuesto.Rows(0).Item("nom_cuenta_presupuesto")

                    'asignación del identificador en la cuenta de débito
                    .Cells("cod_debito_parafiscal").Value = dttPresupuesto.Rows(0).Item("cod_cuenta_debito_causacion")

                    'asignación del nombre en la cuenta de débito
                    .Cells("nom_debito_parafiscal").Value = dttPresupuesto.Rows(0).Item("nom_cuenta_debito_causacion")

                    'asignación del identificador en la cuenta de cŕedito
                    .Cells("cod_credito_parafiscal").Value = dttPresupuesto.Rows(0).Item("cod_cuenta_credito_causacion")

                    'asignación del nombre en la cuenta de crédito
                    .Cells("nom_credito_parafiscal").Value = dttPresupuesto.Rows(0).Item("nom_cuenta_credito_causacion")

                    'asignación del aporte patronal
                    .Cells("val_aporte_parafiscal").Value = pg.f_Val(.Cells("val_aporte_parafiscal").Value) + _
                                                                               Math.Round(Math.Round((((dttTerceroSalario.Rows(intposition).Item("val_salario") + dblBase) / 30) * dttTerceroSalario.Rows(intposition).Item("dia_trabajados")) / 1000, 0) * 1000 * dttAporteParafiscal.Rows(intPos).Item("por_parafiscal") / 100, 0)

                    ' The running total is rounded to the nearest hundred after each employee,
                    ' just as in the risk method. Example at 4 percent: a first employee with
                    ' 900,000 and 30 days gives 900,000 and adds 36,000. A second employee with
                    ' 1,000,000 and 10 days gives 333,333.33, rounded to 333,000, and adds 13,320.
                    ' The total of 49,320 then becomes 49,300.
                    .Cells("val_aporte_parafiscal").Value = Math.Round(.Cells("val_aporte_parafiscal").Value / 100, 0) * 100

                Next intposition

            End With

        Next

    End Sub

#End Region

End Class
