' Fills the pension contributions grid of the parafiscal employer documents form for the year
' g_intAño and the period from m_dtmFechaInicio to m_dtmFechaFin. Llenar_Aportes_Pension first
' adds one grid row per section and pension entity, with its budget and accounting accounts. A
' second pass then reads those rows back to find each pair's employees and add up employee and
' employer shares. It also appends a solidarity fund row for each employee whose prorated salary
' reaches four minimum wages. f_strLiteralSql prepares every text value placed inside the quoted
' SQL literals.
Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in two passes over dgvAportePension, and the second depends on the first. The first
    ''' pass writes ide_seccion_pension and ide_entidad_pension into each row, and the second pass
    ''' uses those two cells as the only key for its employee query.
    ''' </summary>
    Private Sub Llenar_Aportes_Pension()
        Dim l_dtsNombre As DataTable, l_dtsNombreNovedades As DataTable
        Dim l_dtsParametro As DataTable
        Dim l_dtsPorcentaje As DataTable
        Dim l_dtsCuenta As DataTable
        Dim l_dtsEquv As DataTable
        Dim l_dtsTercero As DataTable, l_dtsConta As DataTable
        Dim l_intContador_1 As Integer, l_intContador_2 As Integer, l_intContador_3 As Integer
        Dim l_dblValTotalEmpleado As Double, l_dblValTotalEmpleador As Double, l_dblPorcentaje As Double, l_dblValTotalFondo As Double

        ' The minimum wage row is used only for the solidarity fund threshold further down. If it
        ' is missing, the method returns before any grid row is added.
        l_dtsParametro = SqlS.f_dtDataTable("SELECT * FROM nom_salario_minimo " &
                                            "WHERE año_salario_minimo ='" & g_intAño & "'", g_strConexion)

        If l_dtsParametro.Rows.Count = 0 Then
            MsgBox("No a configurado el salario minimo en el modulo de configuracion.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        ' Every share calculation reads Rows(0) of this table, so a percentages row must exist for
        ' g_intAño.
        l_dtsPorcentaje = SqlS.f_dtDataTable("SELECT * FROM nom_porcentaje_descuentos " &
                                             "WHERE año_porcentaje ='" & g_intAño & "'", g_strConexion)

        '*************************************************************************************************************************
        l_dtsNombre = SqlS.f_dtDataTable("SELECT ide_seccion, nom_seccion, ide_entidad_pension, nom_entidad_pension " &
                                         "FROM view_nom_tercero_salario " &
                                         "WHERE año_salario ='" & g_intAño & "' " &
                                         "AND ide_clase_nomina <> 2 " &
                                         "GROUP BY ide_seccion, " &
                                         "nom_seccion, " &
                                         "ide_entidad_pension, " &
                                         "nom_entidad_pension", g_strConexion)

        ' Because the query groups by section and pension entity, each pair gets exactly one grid
        ' row. Payroll class 2 is left out here.
        For l_intContador_1 = 0 To l_dtsNombre.Rows.Count - 1
            dgvAportePension.Rows.Add()

            ' Each pair needs a matching configuration row for the year. If there is none, Rows(0)
            ' throws and the grid is left half filled.
            l_dtsCuenta = SqlS.f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_pension " &
                                             "WHERE año_patronal_pension ='" & g_intAño & "' " &
                                             "AND ide_entidad ='" & f_strLiteralSql(l_dtsNombre.Rows(l_intContador_1)("ide_entidad_pension")) & "' AND " &
                                             "ide_seccion ='" & f_strLiteralSql(l_dtsNombre.Rows(l_intContador_1)("ide_seccion")) & "'", g_strConexion)

            With dgvAportePension.Rows(dgvAportePension.RowCount - 1)
                .Cells("cod_presupuesto_pension").Value = l_dtsCuenta.Rows(0)("cod_cuenta_presupuesto")
                ' Looks up the equivalent code for the budget account just read, in the same year.
                ' Rows(0) again requires that a match exists.
                l_dtsEquv = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto " &
                                               "WHERE cod_cue ='" & f_strLiteralSql(l_dtsCuenta.Rows(0)("cod_cuenta_presupuesto")) & "' AND " &
                                               "anno_pre ='" & g_intAño & "'", g_strConexion)
                .Cells("cod_equivalente_pension").Value = l_dtsEquv.Rows(0)("cod_equivalente")
                .Cells("nom_presupuesto_pension").Value = l_dtsCuenta.Rows(0)("nom_cuenta_presupuesto")
                .Cells("cod_debito_pension").Value = l_dtsCuenta.Rows(0)("cod_cuenta_debito_causacion")
                .Cells("nom_debito_pension").Value = l_dtsCuenta.Rows(0)("nom_cuenta_debito_causacion")
                .Cells("cod_credito_pension").Value = l_dtsCuenta.Rows(0)("cod_cuenta_credito_causacion")
                .Cells("nom_credito_pension").Value = l_dtsCuenta.Rows(0)("nom_cuenta_credito_causacion")
                .Cells("cod_debito_pension_niif").Value = l_dtsCuenta.Rows(0)("cod_cuenta_debito_causacion_niif")
                .Cells("nom_debito_pension_niif").Value = l_dtsCuenta.Rows(0)("nom_cuenta_debito_causacion_niif")
                .Cells("cod_credito_pension_niif").Value = l_dtsCuenta.Rows(0)("cod_cuenta_credito_causacion_niif")
                .Cells("nom_credito_pension_niif").Value = l_dtsCuenta.Rows(0)("nom_cuenta_credito_causacion_niif")
                .Cells("ide_seccion_pension").Value = l_dtsNombre.Rows(l_intContador_1)("ide_seccion")
                .Cells("nom_seccion_pension").Value = l_dtsNombre.Rows(l_intContador_1)("nom_seccion")
                .Cells("ide_entidad_pension").Value = l_dtsNombre.Rows(l_intContador_1)("ide_entidad_pension")
                .Cells("nom_entidad_pension").Value = l_dtsNombre.Rows(l_intContador_1)("nom_entidad_pension")
            End With
        Next l_intContador_1

        '*************************************************************************************************************************
        For l_intContador_3 = 0 To dgvAportePension.Rows.Count - 1
            ' Both totals restart for each grid row, so every row holds only the sums for its own
            ' section and entity.
            l_dblValTotalEmpleado = 0
            l_dblValTotalEmpleador = 0

            ' Only employees with est_tercero = '1' are counted, filtered by the section and
            ' entity stored in the grid row.
            l_dtsTercero = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario " &
                                              "WHERE ide_seccion ='" & f_strLiteralSql(dgvAportePension("ide_seccion_pension", l_intContador_3).Value) & "' AND " &
                                              "año_salario ='" & g_intAño & "' AND " &
                                              "est_tercero ='1' AND " &
                                              "ide_entidad_pension ='" & f_strLiteralSql(dgvAportePension("ide_entidad_pension", l_intContador_3).Value) & "'",
                                              g_strConexion)

            For l_intContador_2 = 0 To l_dtsTercero.Rows.Count - 1
                ' Despite its name, l_dblPorcentaje collects the period's bonus, overtime and
                ' retroactive amounts, which are added to the salary below. It is reset for each
                ' employee.
                l_dblPorcentaje = 0
                ' The period dates are formatted as yyyyMMdd and must equal per_desde and
                ' per_hasta exactly. A SUM with no WHERE matches still returns one row, so the
                ' Rows.Count check passes and the value goes to pg.f_dblNulo.
                l_dtsNombreNovedades = SqlS.f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion " &
                                             "FROM view_nom_tercero_novedad_bonificacion " &
                                             "WHERE cod_ter ='" & f_strLiteralSql(l_dtsTercero.Rows(l_intContador_2)("cod_ter")) & "' AND " &
                                             "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " &
                                             "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)

                If l_dtsNombreNovedades.Rows.Count > 0 Then
                    l_dblPorcentaje = pg.f_dblNulo(l_dtsNombreNovedades.Rows(0)("bonificacion"))
                End If

                l_dtsNombreNovedades = SqlS.f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras " &
                                            "FROM view_nom_tercero_novedad_horasextras " &
                                            "WHERE cod_ter ='" & f_strLiteralSql(l_dtsTercero.Rows(l_intContador_2)("cod_ter")) & "' AND " &
                                            "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " &
                                            "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)

                If l_dtsNombreNovedades.Rows.Count > 0 Then
                    l_dblPorcentaje = l_dblPorcentaje + pg.f_dblNulo(l_dtsNombreNovedades.Rows(0)("horasextras"))
                End If

                l_dtsNombreNovedades = SqlS.f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo " &
                                            "FROM view_nom_tercero_novedad_retroactivo_sueldo " &
                                            "WHERE cod_ter ='" & f_strLiteralSql(l_dtsTercero.Rows(l_intContador_2)("cod_ter")) & "' AND " &
                                            "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "' AND " &
                                            "per_hasta ='" & Format(m_dtmFechaFin, "yyyyMMdd") & "'", g_strConexion)

                If l_dtsNombreNovedades.Rows.Count > 0 Then
                    l_dblPorcentaje = l_dblPorcentaje + pg.f_dblNulo(l_dtsNombreNovedades.Rows(0)("retroactivo"))
                End If

                ' Each employee's share is rounded to whole units before being added. Example:
                ' salary 1,500,000 plus extras 300,000 is 1,800,000. That gives 60,000 per day,
                ' times 15 days is 900,000, and at a 4 percent rate 36,000. An employee marked
                ' "SI" adds no employee share.
                If SqlS.f_dtDataTable("SELECT * FROM tercero " &
                                      "WHERE cod_ter ='" & f_strLiteralSql(l_dtsTercero.Rows(l_intContador_2)("cod_ter")) & "'", g_strConexion).Rows(0)("tip_personal") <> "SI" Then
                    ' Math.Round with zero digits rounds a midpoint to the even neighbour by
                    ' default, so 36,000.5 becomes 36,000 and 36,001.5 becomes 36,002.
                    l_dblValTotalEmpleado = l_dblValTotalEmpleado + Math.Round((((l_dtsTercero.Rows(l_intContador_2)("val_salario") + l_dblPorcentaje) / 30) * l_dtsTercero.Rows(l_intContador_2)("dia_trabajados")) * l_dtsPorcentaje.Rows(0)("por_pension_empleado") / 100, 0)
                End If

                ' This cell is rewritten for every employee with the running total.
                dgvAportePension("val_empleado_pension", l_intContador_3).Value = l_dblValTotalEmpleado

                ' The employer share uses the same base but has no tip_personal exception, so
                ' every listed employee adds to it.
                l_dblValTotalEmpleador = l_dblValTotalEmpleador + Math.Round((((l_dtsTercero.Rows(l_intContador_2)("val_salario") + l_dblPorcentaje) / 30) * l_dtsTercero.Rows(l_intContador_2)("dia_trabajados")) * l_dtsPorcentaje.Rows(0)("por_pension_empleador") / 100, 0)
                dgvAportePension("val_empleador_pension", l_intContador_3).Value = l_dblValTotalEmpleador


                ' The threshold test uses the prorated salary without the extras. For example,
                ' with a minimum wage of 1,000,000 the threshold is 4,000,000. A salary of
                ' 4,500,000 over 30 days gives 4,500,000, which qualifies; over 20 days it gives
                ' 3,000,000, which does not.
                If ((l_dtsTercero.Rows(l_intContador_2)("val_salario") / 30) * l_dtsTercero.Rows(l_intContador_2)("dia_trabajados")) >= (l_dtsParametro.Rows(0)("val_salario_minimo") * 4) Then
                    l_dblValTotalFondo = 0
                    ' The new row goes at the end of the grid. A VB For loop evaluates its upper
                    ' bound only once, so these appended rows are not visited by the outer loop.
                    ' Each qualifying employee gets a separate row.
                    dgvAportePension.Rows.Add()
                    l_dtsConta = SqlS.f_dtDataTable("SELECT * FROM nom_deduccion " &
                                              "WHERE año_deduccion ='" & g_intAño & "' AND " &
                                              "cla_deduccion ='Fondo de Solidaridad'", g_strConexion)
                    ' The fund amount, unlike the threshold, includes the extras. For example, a
                    ' salary of 4,500,000 plus 500,000 in extras over 30 days at a rate of 1 gives
                    ' 50,000. The total was zeroed just above, so it holds only this employee's
                    ' amount.
                    l_dblValTotalFondo = l_dblValTotalFondo + Math.Round((((l_dtsTercero.Rows(l_intContador_2)("val_salario") + l_dblPorcentaje) / 30) * l_dtsTercero.Rows(l_intContador_2)("dia_trabajados")) * l_dtsPorcentaje.Rows(0)("por_fondo_solidaridad") / 100, 0)
                    dgvAportePension("nom_seccion_pension", dgvAportePension.Rows.Count - 1).Value = l_dtsTercero.Rows(l_intContador_2)("nom_seccion")
                    dgvAportePension("nom_entidad_pension", dgvAportePension.Rows.Count - 1).Value = "FONDO DE SOLIDARIDAD"
                    dgvAportePension("cod_debito_pension", dgvAportePension.Rows.Count - 1).Value = l_dtsConta.Rows(0)("cod_cuenta_egreso")
                    dgvAportePension("nom_debito_pension", dgvAportePension.Rows.Count - 1).Value = l_dtsConta.Rows(0)("nom_cuenta_egreso")
                    ' An employee marked "SI" still gets a fund row, but its employee value is 0.
                    If SqlS.f_dtDataTable("SELECT * FROM tercero " &
                                          "WHERE cod_ter ='" & f_strLiteralSql(l_dtsTercero.Rows(l_intContador_2)("cod_ter")) & "'", g_strConexion).Rows(0)("tip_personal") = "SI" Then
                        dgvAportePension("val_empleado_pension", dgvAportePension.Rows.Count - 1).Value = 0
                    Else
                        dgvAportePension("val_empleado_pension", dgvAportePension.Rows.Count - 1).Value = l_dblValTotalFondo
                    End If
                    ' Fund rows carry no employer share and leave the section id, entity id and
                    ' budget cells empty.
                    dgvAportePension("val_empleador_pension", dgvAportePension.Rows.Count - 1).Value = 0
                End If
            Next l_intContador_2
        Next l_intContador_3
    End Sub

    ''' <summary>
    ''' Doubles every single quote so that the value can sit inside a quoted SQL literal. For
    ''' example, O'Neil becomes O''Neil. Convert.ToString turns Nothing and DBNull into an empty
    ''' string.
    ''' </summary>
    Private Shared Function f_strLiteralSql(ByVal p_objValor As Object) As String
        Return Replace(Convert.ToString(p_objValor), "'", "''")
    End Function
End Class
