' Fills the health-contribution grid for the year g_intAño and then totals the employee and
' employer contributions on each grid row. The first pass appends one row per distinct section and
' health-entity pair found in salary records outside payroll class 2, with its budget, equivalent
' and debit/credit accounts. The second pass reads each grid row's section and entity cells back
' and adds up the contributions of that pair's active employees for the period
' m_dtmFechaInicio–m_dtmFechaFin. The second pass walks every grid row, so rows already in the
' grid before the call are recalculated as well.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

#Region "Aportes Salud"
    Private Sub Llenar_Aportes_Salud()
        Dim dblVlr_Aporte As Double
        Dim dblVlr_Aporte_Empleador As Double
        Dim dblVlr_Acumulado As Double
        Dim dt_Porcentaje_Parafiscales As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_porcentaje_descuentos WHERE año_porcentaje ='" & g_intAño & "'", g_strConexion)

        ' The GROUP BY reduces the salary records to one row per section and health-entity pair,
        ' and each pair becomes one grid row.
        Dim dtEntidad As DataTable = SqlS.f_dtDataTable("SELECT ide_seccion, nom_seccion, ide_entidad_salud, nom_entidad_salud " & _
                                                        "FROM view_nom_tercero_salario " & _
                                                        "WHERE año_salario ='" & g_intAño & "' AND " & _
                                                        "ide_clase_nomina <> 2 " & _
                                                        "GROUP BY ide_seccion, nom_seccion, ide_entidad_salud, nom_entidad_salud", g_strConexion)

        Dim dt_Otros_Ingresos As DataTable
        Dim dt_Aporte_Salud As DataTable
        Dim dt_Empleado As DataTable
        Dim dt_Bonificacion As DataTable
        For j As Integer = 0 To dtEntidad.Rows.Count - 1
            dgvAporteSalud.Rows.Add()

            ' Only Rows(0) of this result is read, so each section/entity pair needs at least one
            ' configured row in this view or the lines below throw. When a pair has several rows,
            ' the first one wins.
            dt_Otros_Ingresos = SqlS.f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_salud " & _
                                             "WHERE " & _
                                             "año_patronal_salud ='" & g_intAño & "' AND " & _
                                             "ide_entidad ='" & dtEntidad.Rows(j)("ide_entidad_salud") & "' AND " & _
                                             "ide_seccion ='" & dtEntidad.Rows(j)("ide_seccion") & "'", g_strConexion)

            With dgvAporteSalud.Rows(dgvAporteSalud.RowCount - 1)
                .Cells("cod_presupuesto_salud").Value = dt_Otros_Ingresos.Rows(0)("cod_cuenta_presupuesto")

                ' The equivalent code is looked up by the budget account and the year, and only
                ' the first match is used.
                dt_Aporte_Salud = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto " & _
                                                         "WHERE cod_cue ='" & dt_Otros_Ingresos.Rows(0)("cod_cuenta_presupuesto") & "' AND " & _
                                                         "anno_pre ='" & g_intAño & "'", g_strConexion)
                .Cells("cod_equivalente_salud").Value = dt_Aporte_Salud.Rows(0)("cod_equivalente")
                .Cells("nom_presupuesto_salud").Value = dt_Otros_Ingresos.Rows(0)("nom_cuenta_presupuesto")
                .Cells("cod_debito_salud").Value = dt_Otros_Ingresos.Rows(0)("cod_cuenta_debito_causacion")
                .Cells("nom_debito_salud").Value = dt_Otros_Ingresos.Rows(0)("nom_cuenta_debito_causacion")
                .Cells("cod_credito_salud").Value = dt_Otros_Ingresos.Rows(0)("cod_cuenta_credito_causacion")
                .Cells("nom_credito_salud").Value = dt_Otros_Ingresos.Rows(0)("nom_cuenta_credito_causacion")
                .Cells("ide_seccion_salud").Value = dtEntidad.Rows(j)("ide_seccion")
                .Cells("nom_seccion_salud").Value = dtEntidad.Rows(j)("nom_seccion")
                .Cells("ide_entidad_salud").Value = dtEntidad.Rows(j)("ide_entidad_salud")
                .Cells("nom_entidad_salud").Value = dtEntidad.Rows(j)("nom_entidad_salud")
            End With
        Next

        ' This pass depends on the first pass having filled ide_seccion_salud and
        ' ide_entidad_salud for every row.
        For k = 0 To dgvAporteSalud.Rows.Count - 1
            dblVlr_Aporte = 0
            dblVlr_Aporte_Empleador = 0
            ' Only employees with est_tercero = '1' are counted here, and this query has no
            ' payroll-class condition.
            dt_Aporte_Salud = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario " & _
                                                     "WHERE ide_seccion ='" & dgvAporteSalud.Item("ide_seccion_salud", k).Value & "' AND " & _
                                                     "año_salario ='" & g_intAño & "' AND " & _
                                                     "est_tercero ='1' AND " & _
                                                     "ide_entidad_salud ='" & dgvAporteSalud.Item("ide_entidad_salud", k).Value & "'", g_strConexion)
            For i As Integer = 0 To dt_Aporte_Salud.Rows.Count - 1
                dblVlr_Acumulado = 0
                ' SUM returns a single row even when nothing matches, with NULL as its value, so
                ' the Rows.Count checks always pass. Bonuses, overtime and back pay only count
                ' when their per_desde and per_hasta equal the dd/MM/yyyy text of the period dates
                ' exactly.
                dt_Bonificacion = SqlS.f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion FROM view_nom_tercero_novedad_bonificacion " & _
                                                     "WHERE cod_ter ='" & dt_Aporte_Salud.Rows(i)("cod_ter") & "' AND " & _
                                                     "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                                                     "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)
                If dt_Bonificacion.Rows.Count > 0 Then
                    dblVlr_Acumulado = pg.f_dblNulo(dt_Bonificacion.Rows(0)("bonificacion"))
                End If
                dt_Bonificacion = SqlS.f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras FROM view_nom_tercero_novedad_horasextras " & _
                                                     "WHERE cod_ter ='" & dt_Aporte_Salud.Rows(i)("cod_ter") & "' AND " & _
                                                     "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                                                     "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)
                If dt_Bonificacion.Rows.Count > 0 Then
                    dblVlr_Acumulado = dblVlr_Acumulado + pg.f_dblNulo(dt_Bonificacion.Rows(0)("horasextras"))
                End If
                dt_Bonificacion = SqlS.f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo " & _
                                                     "WHERE cod_ter ='" & dt_Aporte_Salud.Rows(i)("cod_ter") & "' AND " & _
                                                     "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " & _
                                                     "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)
                If dt_Bonificacion.Rows.Count > 0 Then
                    dblVlr_Acumulado = dblVlr_Acumulado + pg.f_dblNulo(dt_Bonificacion.Rows(0)("retroactivo"))
                End If

                dt_Empleado = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE cod_ter ='" & dt_Aporte_Salud.Rows(i)("cod_ter") & "'", g_strConexion)
                ' When tip_personal is "SI", the employee adds nothing to the employee
                ' contribution, but still adds to the employer contribution.
                If dt_Empleado.Rows(0)("tip_personal") = "SI" Then
                    dblVlr_Aporte = dblVlr_Aporte
                Else
                    ' The base is salary plus extras, prorated over 30 days and then multiplied by
                    ' the percentage. For example, (1,000,000 + 200,000) × 15 / 30 = 600,000, and
                    ' at 4% that gives 24,000. Each employee's amount is rounded to whole units
                    ' before it is added, and Math.Round sends exact halves to the even number.
                    dblVlr_Aporte = dblVlr_Aporte + Math.Round(((dt_Aporte_Salud.Rows(i)("val_salario") + dblVlr_Acumulado) * dt_Aporte_Salud.Rows(i)("dia_trabajados") / 30) * _
                                                               dt_Porcentaje_Parafiscales.Rows(0)("por_salud_empleado") / 100, 0)
                End If
                ' The cell is overwritten with the running total after each employee, so after the
                ' loop it holds the row's total. When the pair has no active employees, the cell
                ' is never set.
                dgvAporteSalud.Item("val_empleado_salud", k).Value = dblVlr_Aporte

                ' The employer share uses the same prorated base as the employee share, but with
                ' por_salud_empleador.
                dblVlr_Aporte_Empleador = dblVlr_Aporte_Empleador + Math.Round(((dt_Aporte_Salud.Rows(i)("val_salario") + dblVlr_Acumulado) * dt_Aporte_Salud.Rows(i)("dia_trabajados") / 30) * _
                                                           dt_Porcentaje_Parafiscales.Rows(0)("por_salud_empleador") / 100, 0)
                dgvAporteSalud.Item("val_empleador_salud", k).Value = dblVlr_Aporte_Empleador
            Next
        Next
    End Sub
#End Region
End Class
