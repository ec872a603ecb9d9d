' Fills the pension contribution grid in two passes for the working year g_intAño. The first pass
' adds one row for each distinct pair of section and pension entity in salary records whose
' payroll class is not 2, taking the budget, equivalent, debit and credit accounts from that
' pair's patronal pension entry. The second pass sums each row's employee and employer shares over
' the pair's active employees for the period from m_dtmFechaInicio to m_dtmFechaFin. It also
' appends a Fondo de Solidaridad row for each employee whose prorated salary reaches four minimum
' wages.
Imports Proyecto_SyS.SqlS
Imports Proyecto_SyS.pg

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form


    Private Sub Llenar_Aportes_Pension()

        Dim dbl_pension, dbl_empleado_pension, dbl_empleador_pension, dbl_empleado, dbl_empleador, dbl_aporte, dbl_total As Double
        Dim dtt_salario_minimo, dtt_porcentaje, dtt_tercero_salario, dtt_presupuesto, dtt_deduccion, dtt_pension, dtt_empleado, dtt_tercero As DataTable

        ' Only Rows(0) of the minimum-wage and percentage tables is read, and only inside the
        ' employee loop. A year missing either table raises once the first employee is processed,
        ' not here.
        dtt_salario_minimo = f_dtDataTable("SELECT * FROM nom_salario_minimo WHERE año_salario_minimo ='" & g_intAño & "'", g_strConexion)

        dtt_porcentaje = f_dtDataTable("SELECT * FROM nom_porcentaje_descuentos WHERE año_porcentaje ='" & g_intAño & "'", g_strConexion)

        ' GROUP BY lists each section and entity pair once, however many employees share it.
        ' est_tercero is not filtered here, so a pair with only inactive employees still gets a
        ' row whose value cells stay unset.
        dtt_tercero_salario = f_dtDataTable("SELECT ide_seccion, nom_seccion, ide_entidad_pension, nom_entidad_pension " &
                                            "FROM view_nom_tercero_salario " &
                                            "WHERE año_salario ='" & g_intAño & "' AND " &
                                            "ide_clase_nomina <> 2 " &
                                            "GROUP BY ide_seccion, nom_seccion, ide_entidad_pension, nom_entidad_pension", g_strConexion)

        For i As Integer = 0 To dtt_tercero_salario.Rows.Count - 1

            dgvAportePension.Rows.Add()

            dtt_pension = f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_pension " &
                                        "WHERE año_patronal_pension ='" & g_intAño & "' AND " &
                                        "ide_entidad ='" & dtt_tercero_salario.Rows(i)("ide_entidad_pension") & "' AND " &
                                        "ide_seccion ='" & dtt_tercero_salario.Rows(i)("ide_seccion") & "'", g_strConexion)

            With dgvAportePension.Rows(dgvAportePension.RowCount - 1)
                ' If the pair has no patronal pension entry, or its account has no presupuesto
                ' row, Rows(0) raises. This method has no error handler, so the error leaves it
                ' with the grid partly filled.
                .Cells("cod_presupuesto_pension").Value = dtt_pension.Rows(0)("cod_cuenta_presupuesto")

                dtt_deduccion = f_dtDataTable("SELECT cod_equivalente FROM presupuesto " &
                                            "WHERE cod_cue ='" & dtt_pension.Rows(0)("cod_cuenta_presupuesto") & "' AND " &
                                            "anno_pre ='" & g_intAño & "'", g_strConexion)
                .Cells("cod_equivalente_pension").Value = dtt_deduccion.Rows(0)("cod_equivalente")


                .Cells("nom_presupuesto_pension").Value = dtt_pension.Rows(0)("nom_cuenta_presupuesto")
                .Cells("cod_debito_pension").Value = dtt_pension.Rows(0)("cod_cuenta_debito_causacion")
                .Cells("nom_debito_pension").Value = dtt_pension.Rows(0)("nom_cuenta_debito_causacion")
                .Cells("cod_credito_pension").Value = dtt_pension.Rows(0)("cod_cuenta_credito_causacion")
                .Cells("nom_credito_pension").Value = dtt_pension.Rows(0)("nom_cuenta_credito_causacion")
                .Cells("ide_seccion_pension").Value = dtt_tercero_salario.Rows(i)("ide_seccion")
                .Cells("nom_seccion_pension").Value = dtt_tercero_salario.Rows(i)("nom_seccion")
                .Cells("ide_entidad_pension").Value = dtt_tercero_salario.Rows(i)("ide_entidad_pension")
                .Cells("nom_entidad_pension").Value = dtt_tercero_salario.Rows(i)("nom_entidad_pension")

            End With

        Next

        ' The For bound is evaluated once, so solidarity rows appended inside this loop are never
        ' visited as pension rows.
        For i As Integer = 0 To dgvAportePension.Rows.Count - 1

            ' Both totals restart for each grid row and grow across that row's employees. The
            ' cells are rewritten after every employee, so they end holding the row's total.
            dbl_pension = 0
            dbl_empleador = 0
            dtt_tercero = f_dtDataTable("SELECT * FROM view_nom_tercero_salario " &
                                        "WHERE ide_seccion ='" & dgvAportePension.Item("ide_seccion_pension", i).Value & "' AND " &
                                        "año_salario ='" & g_intAño & "' AND " &
                                        "est_tercero ='1' AND " &
                                        "ide_entidad_pension ='" & dgvAportePension.Item("ide_entidad_pension", i).Value & "'", g_strConexion)

            For j As Integer = 0 To dtt_tercero.Rows.Count - 1

                dbl_aporte = 0

                'Novedades del tercero en la fecha de pago
                dtt_empleado = f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion FROM view_nom_tercero_novedad_bonificacion " &
                                     "WHERE cod_ter ='" & dtt_tercero.Rows(j)("cod_ter") & "' AND " &
                                     "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " &
                                     "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                ' dbl_aporte adds bonuses, overtime and retroactive pay whose per_desde and
                ' per_hasta equal the period bounds as dd/MM/yyyy text, so only novelties recorded
                ' for exactly this period count.
                If dtt_empleado.Rows.Count > 0 Then dbl_aporte = f_dblNulo(dtt_empleado.Rows(0)("bonificacion"))

                dtt_empleado = f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras FROM view_nom_tercero_novedad_horasextras " &
                                     "WHERE cod_ter ='" & dtt_tercero.Rows(j)("cod_ter") & "' AND " &
                                     "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " &
                                     "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                If dtt_empleado.Rows.Count > 0 Then dbl_aporte += f_dblNulo(dtt_empleado.Rows(0)("horasextras"))

                dtt_empleado = f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo " &
                                    "WHERE cod_ter ='" & dtt_tercero.Rows(j)("cod_ter") & "' AND " &
                                    "per_desde ='" & Format(m_dtmFechaInicio, "dd/MM/yyyy") & "' AND " &
                                    "per_hasta ='" & Format(m_dtmFechaFin, "dd/MM/yyyy") & "'", g_strConexion)

                If dtt_empleado.Rows.Count > 0 Then dbl_aporte += f_dblNulo(dtt_empleado.Rows(0)("retroactivo"))

                'Pension Empleado
                dtt_empleado = f_dtDataTable("SELECT * FROM tercero " &
                                             "WHERE cod_ter ='" & dtt_tercero.Rows(j)("cod_ter") & "'", g_strConexion)

                ' An employee whose tip_personal is "SI" adds nothing to the employee share, but
                ' the employer share below still counts them.
                If dtt_empleado.Rows(0)("tip_personal") <> "SI" Then
                    ' Example: salary 1,200,000, novelties 100,000, 15 days and rate 4 give
                    ' 1,300,000 / 30 * 15 = 650,000, then 650,000 * 4 / 100 = 26,000. Each
                    ' employee's share is rounded to whole units with Math.Round, which rounds
                    ' halves to even, before it is added.
                    dbl_pension += Math.Round(((dtt_tercero.Rows(j)("val_salario") + dbl_aporte) / 30 * dtt_tercero.Rows(j)("dia_trabajados")) * dtt_porcentaje.Rows(0)("por_pension_empleado") / 100, 0)
                End If

                dgvAportePension.Item("val_empleado_pension", i).Value = dbl_pension

                'Pension Empleador
                dbl_empleador += Math.Round(((dtt_tercero.Rows(j)("val_salario") + dbl_aporte) / 30 * dtt_tercero.Rows(j)("dia_trabajados")) * dtt_porcentaje.Rows(0)("por_pension_empleador") / 100, 0)

                dgvAportePension.Item("val_empleador_pension", i).Value = dbl_empleador

                ' The threshold uses val_salario alone, prorated by days, while the fund amount
                ' also includes dbl_aporte. Example: 5,000,000 over 30 days against a minimum of
                ' 1,000,000 gives 5,000,000 >= 4,000,000, so a fund row is added.
                If (dtt_tercero.Rows(j)("val_salario") / 30) * dtt_tercero.Rows(j)("dia_trabajados") >= (dtt_salario_minimo.Rows(0)("val_salario_minimo") * 4) Then

                    dbl_empleado_pension = 0

                    dgvAportePension.Rows.Add()

                    dtt_pension = f_dtDataTable("SELECT * FROM nom_deduccion WHERE año_deduccion ='" & g_intAño & "' AND cla_deduccion ='Fondo de Solidaridad'", g_strConexion)

                    'Fondo de solidaridad
                    dbl_empleado_pension += Math.Round(((dtt_tercero.Rows(j)("val_salario") + dbl_aporte) / 30 * dtt_tercero.Rows(j)("dia_trabajados")) * dtt_porcentaje.Rows(0)("por_fondo_solidaridad") / 100, 0)

                    ' The fund row gets only the section name, entity label, debit accounts and
                    ' values. Its ide, budget and credit cells stay empty.
                    dgvAportePension.Item("nom_seccion_pension", dgvAportePension.Rows.Count - 1).Value = dtt_tercero.Rows(j)("nom_seccion")

                    dgvAportePension.Item("nom_entidad_pension", dgvAportePension.Rows.Count - 1).Value = "FONDO DE SOLIDARIDAD"

                    dgvAportePension.Item("cod_debito_pension", dgvAportePension.Rows.Count - 1).Value = dtt_pension.Rows(0)("cod_cuenta_egreso")

                    dgvAportePension.Item("nom_debito_pension", dgvAportePension.Rows.Count - 1).Value = dtt_pension.Rows(0)("nom_cuenta_egreso")

                    dtt_empleado = f_dtDataTable("SELECT * FROM tercero " &
                                              "WHERE cod_ter ='" & dtt_tercero.Rows(j)("cod_ter") & "'", g_strConexion)

                    If dtt_empleado.Rows(0)("tip_personal") = "SI" Then
                        dgvAportePension.Item("val_empleado_pension", dgvAportePension.Rows.Count - 1).Value = 0
                    Else
                        dgvAportePension.Item("val_empleado_pension", dgvAportePension.Rows.Count - 1).Value = dbl_empleado_pension
                    End If

                    ' The employer share of the solidarity fund is always zero.
                    dgvAportePension.Item("val_empleador_pension", dgvAportePension.Rows.Count - 1).Value = 0

                End If

            Next

        Next

    End Sub

End Class
