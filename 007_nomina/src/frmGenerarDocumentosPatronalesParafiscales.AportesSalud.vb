' Fills the employer health-contribution grid for the year in g_intAño and the period from
' m_dtmFechaInicio to m_dtmFechaFin. A first pass adds one grid row per section and health-entity
' pair and copies that pair's budget and accounting accounts into it. A second pass reads those
' rows back, walks the active employees of each pair and accumulates employee and employer
' contributions into the row's value cells.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports SySObjects.SQLs
Imports SySObjects.General
Imports SySObjects.Programacion

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

#Region "Aporte Patronal Salud"
    ''' <summary>
    ''' Both passes depend on this order: the second pass finds employees through the section and
    ''' entity cells that the first pass writes.
    ''' </summary>
    Private Sub Llenar_Aportes_Salud()
        ' Holds the year's contribution percentages. Only the first row's por_salud_empleado and
        ' por_salud_empleador columns are used later, so at least one row for the year must exist.
        Dim l_data_cue_patronal_salud As DataTable = f_dtDataTable("SELECT * FROM nom_porcentaje_descuentos WHERE año_porcentaje ='" & g_intAño & "'", g_strConexion)

        ' The GROUP BY gives one row per distinct section and health-entity pair, skipping payroll
        ' class 2, so each grid row stands for one such pair.
        Dim l_data_dep_patronal_salud As DataTable = f_dtDataTable("SELECT ide_seccion, nom_seccion, ide_entidad_salud, nom_entidad_salud FROM view_nom_tercero_salario WHERE año_salario ='" & g_intAño & "' AND ide_clase_nomina <> 2 GROUP BY ide_seccion, nom_seccion, ide_entidad_salud, nom_entidad_salud", g_strConexion)
        ' The grid is not cleared here, so new rows are appended after any rows already present.
        For i As Integer = 0 To l_data_dep_patronal_salud.Rows.Count - 1
            dgvAporteSalud.Rows.Add()

            ' Only the first matching row is read, so each section and entity pair needs at least
            ' one account row for the year.
            Dim l_data_cta_patronal_salud As DataTable = f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_salud WHERE año_patronal_salud ='" & g_intAño & "' AND ide_entidad ='" & l_data_dep_patronal_salud.Rows(i)("ide_entidad_salud") & "' AND " & "ide_seccion ='" & l_data_dep_patronal_salud.Rows(i)("ide_seccion") & "'", g_strConexion)
            ' Rows.Add() appends at the end, so the last row is the one just added.
            Dim dgrPatronalSalud As DataGridViewRow = dgvAporteSalud.Rows(dgvAporteSalud.RowCount - 1)
            dgrPatronalSalud.Cells("cod_presupuesto_salud").Value = l_data_cta_patronal_salud.Rows(0)("cod_cuenta_presupuesto")
            ' Looks up the budget item's equivalent code for the same year. Only the first result
            ' is used, so a matching budget row is required.
            Dim l_data_cod_equivalente_salud As DataTable = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE " & "cod_cue ='" & l_data_cta_patronal_salud.Rows(0)("cod_cuenta_presupuesto") & "' AND " & "anno_pre ='" & g_intAño & "'", g_strConexion)
            dgrPatronalSalud.Cells("cod_equivalente_salud").Value = l_data_cod_equivalente_salud.Rows(0)("cod_equivalente")
            dgrPatronalSalud.Cells("nom_presupuesto_salud").Value = l_data_cta_patronal_salud.Rows(0)("nom_cuenta_presupuesto")
            dgrPatronalSalud.Cells("cod_debito_salud").Value = l_data_cta_patronal_salud.Rows(0)("cod_cuenta_debito_causacion")
            dgrPatronalSalud.Cells("nom_debito_salud").Value = l_data_cta_patronal_salud.Rows(0)("nom_cuenta_debito_causacion")
            dgrPatronalSalud.Cells("cod_credito_salud").Value = l_data_cta_patronal_salud.Rows(0)("cod_cuenta_credito_causacion")
            dgrPatronalSalud.Cells("nom_credito_salud").Value = l_data_cta_patronal_salud.Rows(0)("nom_cuenta_credito_causacion")
            dgrPatronalSalud.Cells("cod_debito_salud_niif").Value = l_data_cta_patronal_salud.Rows(0)("cod_cuenta_debito_causacion_niif")
            dgrPatronalSalud.Cells("nom_debito_salud_niif").Value = l_data_cta_patronal_salud.Rows(0)("nom_cuenta_debito_causacion_niif")
            dgrPatronalSalud.Cells("cod_credito_salud_niif").Value = l_data_cta_patronal_salud.Rows(0)("cod_cuenta_credito_causacion_niif")
            dgrPatronalSalud.Cells("nom_credito_salud_niif").Value = l_data_cta_patronal_salud.Rows(0)("nom_cuenta_credito_causacion_niif")

            ' The section and entity ids stored here are the keys the second pass reads back to
            ' find the employees.
            dgrPatronalSalud.Cells("ide_seccion_salud").Value = l_data_dep_patronal_salud.Rows(i)("ide_seccion")
            dgrPatronalSalud.Cells("nom_seccion_salud").Value = l_data_dep_patronal_salud.Rows(i)("nom_seccion")
            dgrPatronalSalud.Cells("ide_entidad_salud").Value = l_data_dep_patronal_salud.Rows(i)("ide_entidad_salud")
            dgrPatronalSalud.Cells("nom_entidad_salud").Value = l_data_dep_patronal_salud.Rows(i)("nom_entidad_salud")
        Next

        ' Runs over every grid row, including any that were there before this method added rows.
        For i As Integer = 0 To dgvAporteSalud.Rows.Count - 1
            Dim l_dblTotalEmpleadoSalud As Double = 0
            Dim l_dblTotalEmpleadorSalud As Double = 0
            ' Selects the employees of this row's section and entity who have est_tercero 1 for
            ' the year. No payroll-class filter is applied here.
            Dim l_data_ter_cod_patronal_salud As DataTable = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE " & "ide_seccion ='" & dgvAporteSalud("ide_seccion_salud", i).Value & "' AND " & "año_salario ='" & g_intAño & "' AND " & "est_tercero ='1' AND " & "ide_entidad_salud ='" & (dgvAporteSalud("ide_entidad_salud", i).Value) & "'", g_strConexion)
            For j As Integer = 0 To l_data_ter_cod_patronal_salud.Rows.Count - 1
                ' Holds the extra earnings for one employee: bonuses, overtime and retroactive pay
                ' in the exact period. It is reset for each employee.
                Dim ldblTotalDevengadoBasicoCotizacion As Double = 0

                ' The SUM query returns one row even when nothing matches. The result goes through
                ' f_dblNulo before it is added.
                Dim l_data_bon_patronal_salud As DataTable = f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE " & "cod_ter ='" & l_data_ter_cod_patronal_salud.Rows(j)("cod_ter") & "' AND " & "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " & "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)

                If l_data_bon_patronal_salud.Rows.Count > 0 Then
                    ldblTotalDevengadoBasicoCotizacion = f_dblNulo(l_data_bon_patronal_salud.Rows(0)("bonificacion"))
                End If

                ' Overtime for the same employee and the same exact period bounds is added to the
                ' bonus total.
                Dim l_data_hde_patronal_salud As DataTable = f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras FROM view_nom_tercero_novedad_horasextras WHERE " & "cod_ter ='" & l_data_ter_cod_patronal_salud.Rows(j)("cod_ter") & "' AND " & "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " & "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)

                If l_data_hde_patronal_salud.Rows.Count > 0 Then
                    ldblTotalDevengadoBasicoCotizacion += f_dblNulo(l_data_hde_patronal_salud.Rows(0)("horasextras"))
                End If

                ' Retroactive salary adjustments are the last part added to the contribution base.
                Dim l_data_ret_patronal_salud As DataTable = f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE " & "cod_ter ='" & l_data_ter_cod_patronal_salud.Rows(j)("cod_ter") & "' AND " & "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " & "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)

                If l_data_ret_patronal_salud.Rows.Count > 0 Then
                    ldblTotalDevengadoBasicoCotizacion += f_dblNulo(l_data_ret_patronal_salud.Rows(0)("retroactivo"))
                End If

                ' Looks up the employee's record only to read tip_personal, which decides whether
                ' an employee share is added.
                Dim l_data_ter_clase_personal As DataTable = f_dtDataTable("SELECT * FROM tercero WHERE " & "cod_ter ='" & l_data_ter_cod_patronal_salud.Rows(j)("cod_ter") & "'", g_strConexion)

                ' When tip_personal is "SI", the employee adds nothing to the total built so far
                ' for this grid row. The employer share below is still added.
                If l_data_ter_clase_personal.Rows(0)("tip_personal") = "SI" Then
                    l_dblTotalEmpleadoSalud = l_dblTotalEmpleadoSalud
                Else
                    ' The base is prorated on a 30-day month, then the percentage is applied and
                    ' the result is rounded to whole units. For example, salary 1,000,000 plus
                    ' extras of 200,000, with 15 days worked at 4%, gives 1,200,000 × 15 / 30 =
                    ' 600,000, and 600,000 × 4 / 100 = 24,000.
                    l_dblTotalEmpleadoSalud += Math.Round(((l_data_ter_cod_patronal_salud.Rows(j)("val_salario") + ldblTotalDevengadoBasicoCotizacion) * l_data_ter_cod_patronal_salud.Rows(j)("dia_trabajados") / 30) * l_data_cue_patronal_salud.Rows(0)("por_salud_empleado") / 100, 0)
                End If

                ' The cell is rewritten after each employee, so it ends with the section's running
                ' total. If the section has no employees, the cell is left unset.
                dgvAporteSalud("val_empleado_salud", i).Value = l_dblTotalEmpleadoSalud

                ' Uses the same prorated base as the employee share, but with the employer
                ' percentage. At 8.5% the example above gives 51,000. This share is added whatever
                ' tip_personal holds.
                l_dblTotalEmpleadorSalud += Math.Round(((l_data_ter_cod_patronal_salud.Rows(j)("val_salario") + ldblTotalDevengadoBasicoCotizacion) * l_data_ter_cod_patronal_salud.Rows(j)("dia_trabajados") / 30) * l_data_cue_patronal_salud.Rows(0)("por_salud_empleador") / 100, 0)
                dgvAporteSalud("val_empleador_salud", i).Value = l_dblTotalEmpleadorSalud

            Next
        Next
    End Sub
#End Region

End Class
