''' <summary>
''' The documents the payroll posts (BRA-44 to 48). BRA-44, 46, 47, 48: each dialog, opened as its menu handler opens it, finds the
''' generated payroll, and its save is refused because the program's saves end on 2021-12-10. The provisions (BRA-46 to 48)
''' list each employee's prima change of the period in the column of its prima concept.
''' </summary>
Public Class DocumentosTests
    ''' <summary>Returns the search's cells of the column primas_291 (the prima concept of Datos), by employee.</summary>
    Private Shared Function Rechazado(Of T As Form)(Dialogo As Func(Of Form), Optional Seccion As String = "ADMIN BRADEVEX") As Dictionary(Of String, Decimal)
        ' Returns the primas_291 cells found by the search, keyed by employee code. The checks are
        ' that the save is refused and that no accounting header is added.
        Datos()
        ' The provisions work on settled payroll periods (per_cerrado S) whose provision is still open.
        Sql("INSERT IGNORE INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES (293, 'PROVISIONES BRADEVEX', 1)")
        ' January 2026 of section 293, with payroll settled (per_cerrado S), is the period the
        ' provisions pick.
        Sql("INSERT IGNORE INTO nom_periodo_liquidacion_pago (ide_periodo, per_desde, per_hasta, mes_periodo, per_cerrado, ide_seccion) VALUES (2931, '20260101', '20260131', 'ENERO', 'S', 293)")
        ' A generated payroll of section 291 dated 31/03/2026, the date the dialog is given below.
        Sql("INSERT IGNORE INTO nom_generar_nomina (ide_nomina, ide_periodo, ide_seccion, ide_tercero_cargo, fec_nomina, fec_generacion, ide_usuario) VALUES (29101, 291, 291, 291, '20260331', '20260331', 1)")
        ' Two employees of the provisions' section, each with a prima change in its settled January.
        Sql("INSERT IGNORE INTO tercero (cod_ter, num_identificacion, nit_ter, nom_ter, est_tercero, tip_personal) VALUES ('BT931', '2931', '2931', 'LUZ ROJAS', '1', 'E'), ('BT932', '2932', '2932', 'PEDRO DIAZ', '1', 'E')")
        ' The two employees of section 293, with basic salaries of 2,100,000 and 2,700,000.
        Sql("INSERT IGNORE INTO thu_tercero_cargo (ide_tercero_cargo, cod_ter, ide_seccion, cod_cargo, nom_cargo, car_actual, sal_basico) VALUES (2931, 'BT931', 293, 'AUX', 'AUXILIAR', 'S', 2100000), (2932, 'BT932', 293, 'AUX', 'AUXILIAR', 'S', 2700000)")
        ' Daily salary is the monthly over 30 and hourly is the daily over 8. For example,
        ' 2,100,000 / 30 = 70,000 and 70,000 / 8 = 8,750.
        Sql("INSERT IGNORE INTO nom_salario_tercero (ide_salario, cod_tercero, año_salario, val_salario, val_dia_salario, val_hora_salario, dia_trabajados, ide_entidad_aporte_salud, ide_entidad_aporte_pension, ide_aporte_cesantias) " &
            "VALUES (2931, 'BT931', 2026, 2100000, 70000, 8750, 30, 291, 291, 291), (2932, 'BT932', 2026, 2700000, 90000, 11250, 30, 291, 291, 291)")
        ' REPLACE, so each run starts from the same prima changes, 300,000 and 450,000, which
        ' Provisionar then expects in the grid.
        Sql("REPLACE INTO nom_novedad_primas (ide_novedad_primas, ide_primas, ide_periodo, cod_tercero, can_primas, val_novedad_primas) VALUES (29311, 291, 2931, 'BT931', 1, 300000), (29312, 291, 2931, 'BT932', 1, 450000)")
        ' Headers are counted before the run; a refused save must leave this count unchanged.
        Dim antes = CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento"))
        Dim primas As New Dictionary(Of String, Decimal)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           Variables.g_blnGenerarCausacion = True
                           AlAbrir(Of T)(ans, Sub(d)
                                                  ' Seccion defaults to ADMIN BRADEVEX for the payroll
                                                  ' posting; the provisions pass PROVISIONES BRADEVEX.
                                                  Elegir(Ui.Ctl(Of ComboBox)(d, "cboSeccion"), Seccion)
                                                  Primero(d, "cboPeriodo")
                                                  ' Matches fec_nomina 20260331 of the generated
                                                  ' payroll inserted above.
                                                  Ui.Ctl(Of Control)(d, "mskFechaNomina").Text = "31/03/2026"
                                                  Ui.Ctl(Of Button)(d, "btnBuscar").PerformClick()
                                                  Dim g = Ui.Ctl(Of DataGridView)(d, "dgvNomina")
                                                  For Each r As DataGridViewRow In g.Rows
                                                      ' Read only where the grid has the column, so the
                                                      ' dictionary can stay empty. The "& """ turns an
                                                      ' empty code into an empty string key.
                                                      If g.Columns.Contains("primas_291") Then primas(r.Cells("cod_ter").Value & "") = CDec(r.Cells("primas_291").Value)
                                                  Next
                                              End Sub)
                           ' The dialog is shown modally. AlAbrir's handler fills it, searches,
                           ' reads the grid and accepts it.
                           Dialogo().ShowDialog()
                       End Sub)
        ' The refused save reports an "Error crítico" message, which the answerer collects.
        Assert.True(a.Messages.Exists(Function(m) m.Contains("Error crítico")), String.Join(" | ", a.Messages))
        Assert.Equal(antes, CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento")))
        Return primas
    End Function

    ''' <summary>A provision of the settled January of PROVISIONES BRADEVEX: each employee's prima change is in the prima concept's column.</summary>
    ''' <summary>In the generate window: the FEBRERO period, the operator OPERADOR BRADEVEX, then Generar.</summary>
    Private Shared Sub GenerarFebrero(d As Form)
        ' Picks the first period whose text ends in "--> FEBRERO". If there is none, the selection
        ' stays as it was.
        Dim p = Ui.Ctl(Of ComboBox)(d, "cboPeriodo")
        For i = 0 To p.Items.Count - 1
            If p.Items(i).ToString().EndsWith("--> FEBRERO") Then p.SelectedIndex = i : Exit For
        Next
        Elegir(Ui.Ctl(Of ComboBox)(d, "cboOperadorPlanilla"), "OPERADOR BRADEVEX")
        Ui.Ctl(Of Button)(d, "btnGenerar").PerformClick()
    End Sub

    Private Shared Sub Provisionar(Of T As Form)(Dialogo As Func(Of Form))
        Dim primas = Rechazado(Of T)(Dialogo, "PROVISIONES BRADEVEX")
        ' An employee missing from the grid counts as 0, so a failure shows the value instead of a
        ' missing-key error.
        Dim celda = Function(Tercero As String) If(primas.ContainsKey(Tercero), primas(Tercero), 0D)
        Assert.Equal(300000D, celda("BT931"))
        Assert.Equal(450000D, celda("BT932"))
    End Sub

    <Fact>
    Public Sub CausarNomina()
        ' CausarNomina checks only the refusal: its grid may lack the prima column, and the
        ' returned cells are not used.
        Rechazado(Of frmGenerarDocumentoNomina)(Function() Formas.frmGenerarDocumentoNomina)
    End Sub

    <Fact>
    Public Sub ProvisionarCesantias()
        Provisionar(Of frmGenerarcesantias)(Function() Formas.frmGenerarcesantias)
    End Sub

    <Fact>
    Public Sub ProvisionarPrimaServicios()
        Provisionar(Of frmGenerarprimaservicios)(Function() Formas.frmGenerarprimaservicios)
    End Sub

    <Fact>
    Public Sub ProvisionarVacaciones()
        Provisionar(Of frmGenerarvacacionesNomina)(Function() Formas.frmGenerarvacacionesNomina)
    End Sub

    ''' <summary>
    ''' BRA-45: the employer contributions and parafiscales of a settled month are computed per employee and posted as an
    ''' accrual and a payment to the PILA operator; the month is then closed for them.
    ''' </summary>
    <Fact>
    Public Sub GenerarDocumentosPatronalesCierraElMes()
        Datos()
        AportesPatronales()
        ' February 2026 of section 291: payroll settled, but contributions and parafiscales still
        ' open (N), which the test expects to become S.
        Sql("INSERT IGNORE INTO nom_periodo_liquidacion_pago (ide_periodo, per_desde, per_hasta, mes_periodo, per_cerrado, ide_seccion, per_cerrado_patronal_parafiscal) VALUES (2911, '20260201', '20260228', 'FEBRERO', 'S', 291, 'N')")
        ' ANA PEREZ's settled February: 2,400,000 basic and 30 days.
        Sql("INSERT IGNORE INTO nom_liquidar_nomina (ide_nomina, ide_periodo, ide_seccion, nom_seccion, cod_tercero, nit_tercero, nom_tercero, sal_basico, bas_devengado, dia_trabajados, fec_nomina, fec_liquidacion, ide_usuario) " &
            "VALUES (29111, 2911, 291, 'ADMIN BRADEVEX', 'BT91', '2091', 'ANA PEREZ', 2400000, 2400000, 30, '20260228', '20260228', 1)")
        Sql("INSERT IGNORE INTO nom_aporte_parafiscal (ide_parafiscal, nom_parafiscal, año_parafiscal, por_parafiscal, cod_depende, ide_seccion, cod_tercero, nit_tercero, nom_tercero, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) " &
            "VALUES (291, 'CAJA DE COMPENSACION', 2026, 4, 2, 291, 'BE91', '28001', 'EPS UNO', '2101', 'GASTOS DE PERSONAL', '510506', 'SUELDOS', '250505', 'SALARIOS POR PAGAR')")
        ' Employee health and pension deductions of 4 per cent each, posted to 250505.
        Sql("INSERT IGNORE INTO nom_deduccion (ide_deduccion, nom_deduccion, año_deduccion, val_deduccion, por_deduccion, cla_deduccion, cod_depende, cod_cuenta_egreso, nom_cuenta_egreso) " &
            "VALUES (2911, 'SALUD EMPLEADO', 2026, 0, 4, 'Salud', 2, '250505', 'SALARIOS POR PAGAR'), (2912, 'PENSION EMPLEADO', 2026, 0, 4, 'Pensión', 2, '250505', 'SALARIOS POR PAGAR')")
        ' The PILA operator, third party BE91, with the bank account the payment is posted from.
        Sql("INSERT IGNORE INTO nom_operador_planilla (ide_operador, cod_operador, nit_operador, nom_operador, cod_cuenta_banco, nom_cuenta_banco) VALUES (291, 'BE91', '28001', 'OPERADOR BRADEVEX', '111005', 'BANCOS')")
        Sql("INSERT IGNORE INTO nom_salario_minimo (ide_salario_minimo, año_salario_minimo, val_salario_minimo) VALUES (291, 2026, 1423500)")
        Sql("INSERT IGNORE INTO nom_porcentaje_descuentos (ide_porcentaje, año_porcentaje, por_salud_empleado, por_salud_empleador, por_pension_empleado, por_pension_empleador, por_fondo_solidaridad, por_cesantias, por_cesantias_intereces, por_primaservicios) VALUES (1, 2026, 4, 8.5, 4, 12, 1, 8.33, 1, 8.33)")
        Sql("INSERT IGNORE INTO nom_configuracion (ide_configuracion, nom_entidad) VALUES (1, 'COMERCIALIZADORA DEL VALLE DE PRUEBAS')")
        ' Payment headers to BE91 are counted before; exactly one more must appear after Generar.
        Dim antes = CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE cod_tmc = 'EGR' AND cod_ter = 'BE91'"))
        Dim filas As Integer
        Dim a = Ui.Run(Sub(ans)
                           Dim m = Iniciar()
                           AlAbrir(Of frmGenerarDocumentosPatronalesParafiscales)(ans, Sub(d)
                                                                                          GenerarFebrero(d)
                                                                                          ' Rows of the contributions grid after Generar; none
                                                                                          ' means nothing was computed.
                                                                                          filas = Ui.Ctl(Of DataGridView)(d, "dgvLiquidarAportes").RowCount
                                                                                      End Sub)
                           Clic(m, "tsmGenerarDocumentos")
                       End Sub)
        Dim msg = String.Join(" | ", a.Messages)
        Assert.True(filas > 0, "nothing computed; messages: " & msg)
        ' Generating documents closes the month for contributions and parafiscales.
        Assert.True("S" = CStr(Valor("SELECT per_cerrado_patronal_parafiscal FROM nom_periodo_liquidacion_pago WHERE ide_periodo = 2911")), msg)
        Assert.True(antes + 1 = CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE cod_tmc = 'EGR' AND cod_ter = 'BE91'")), msg)
    End Sub

    ''' <summary>
    ''' BRA-46: a cesantías provision dated before the saves' end (30/11/2021), of a section with two employees, posts one
    ''' accounting header per employee, each with its debit and credit totals, and closes the period for cesantías.
    ''' </summary>
    <Fact>
    Public Sub ProvisionarCesantiasTotalizaCadaEncabezado()
        Datos()
        Sql("INSERT IGNORE INTO nom_porcentaje_descuentos (ide_porcentaje, año_porcentaje, por_salud_empleado, por_salud_empleador, por_pension_empleado, por_pension_empleador, por_fondo_solidaridad, por_cesantias, por_cesantias_intereces, por_primaservicios) VALUES (1, 2026, 4, 8.5, 4, 12, 1, 8.33, 1, 8.33)")
        ' the year's cesantías fund carries the accounts the accrual posts to
        Sql("UPDATE nom_aporte_cesantias SET cod_cuenta_presupuesto = '2101', cod_cuenta_debito_causacion = '510506', nom_cuenta_debito_causacion = 'SUELDOS', cod_cuenta_credito_causacion = '250505', nom_cuenta_credito_causacion = 'SALARIOS POR PAGAR' WHERE año_aporte_cesantias = 2026 AND cod_cuenta_debito_causacion IS NULL")
        Sql("INSERT IGNORE INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES (297, 'CESANTIAS BRADEVEX', 1)")
        ' REPLACE sets per_cerrado_cesantias back to N on each run. November 2021 falls before the
        ' saves' end, so this save is allowed.
        Sql("REPLACE INTO nom_periodo_liquidacion_pago (ide_periodo, per_desde, per_hasta, mes_periodo, per_cerrado, ide_seccion, per_cerrado_cesantias) VALUES (2971, '20211101', '20211130', 'NOVIEMBRE', 'S', 297, 'N')")
        Sql("INSERT IGNORE INTO nom_generar_nomina (ide_nomina, ide_periodo, ide_seccion, ide_tercero_cargo, fec_nomina, fec_generacion, ide_usuario) VALUES (29701, 2971, 297, 2971, '20211130', '20211130', 1)")
        Sql("INSERT IGNORE INTO tercero (cod_ter, num_identificacion, nit_ter, nom_ter, est_tercero, tip_personal) VALUES ('BT971', '2971', '2971', 'RUTH LEON', '1', 'E'), ('BT972', '2972', '2972', 'JUAN MORA', '1', 'E')")
        Sql("INSERT IGNORE INTO thu_tercero_cargo (ide_tercero_cargo, cod_ter, ide_seccion, cod_cargo, nom_cargo, car_actual, sal_basico) VALUES (2971, 'BT971', 297, 'AUX', 'AUXILIAR', 'S', 1500000), (2972, 'BT972', 297, 'AUX', 'AUXILIAR', 'S', 3000000)")
        ' Daily salaries are the monthly over 30: 1,500,000 / 30 = 50,000 and 3,000,000 / 30 =
        ' 100,000.
        Sql("INSERT IGNORE INTO nom_salario_tercero (ide_salario, cod_tercero, año_salario, val_salario, val_dia_salario, val_hora_salario, dia_trabajados, ide_entidad_aporte_salud, ide_entidad_aporte_pension, ide_aporte_cesantias) " &
            "VALUES (2971, 'BT971', 2026, 1500000, 50000, 6250, 30, 291, 291, 291), (2972, 'BT972', 2026, 3000000, 100000, 12500, 30, 291, 291, 291)")
        ' Earlier headers of the two employees are removed, so exactly two must result from this
        ' run.
        Sql("DELETE FROM con_encabezado_movimiento WHERE cod_tmc = 'NOM' AND cod_ter IN ('BT971', 'BT972')")
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           Variables.g_blnGenerarCausacion = True
                           AlAbrir(Of frmGenerarcesantias)(ans, Sub(d)
                                                                  Elegir(Ui.Ctl(Of ComboBox)(d, "cboSeccion"), "CESANTIAS BRADEVEX")
                                                                  Primero(d, "cboPeriodo")
                                                                  ' The payroll date 30/11/2021 matches the period's
                                                                  ' end and is before the saves' end.
                                                                  Ui.Ctl(Of Control)(d, "mskFechaNomina").Text = "30/11/2021"
                                                                  Ui.Ctl(Of Button)(d, "btnBuscar").PerformClick()
                                                              End Sub)
                           Formas.frmGenerarcesantias.ShowDialog()
                       End Sub)
        Dim msg = String.Join(" | ", a.Messages)
        Assert.True(2 = CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE cod_tmc = 'NOM' AND cod_ter IN ('BT971', 'BT972')")), msg)
        ' Each header must have positive debits equal to its credits, i.e. its totals filled and
        ' balanced.
        Assert.True(2 = CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE cod_tmc = 'NOM' AND cod_ter IN ('BT971', 'BT972') AND deb_enc > 0 AND cre_enc = deb_enc")), msg)
        Assert.True("S" = CStr(Valor("SELECT per_cerrado_cesantias FROM nom_periodo_liquidacion_pago WHERE ide_periodo = 2971")), msg)
    End Sub

    ''' <summary>
    ''' The employee pension share of a section and pension fund counts every employee of the pair but those of personnel
    ''' type SI, whichever comes last: here ANA PEREZ's 4 % of 2,400,000 and no share of an SI employee of the same pair.
    ''' </summary>
    <Fact>
    Public Sub GenerarDocumentosPatronalesSinAporteDelPersonalSI()
        Datos()
        AportesPatronales()
        Sql("INSERT IGNORE INTO nom_periodo_liquidacion_pago (ide_periodo, per_desde, per_hasta, mes_periodo, per_cerrado, ide_seccion, per_cerrado_patronal_parafiscal) VALUES (2911, '20260201', '20260228', 'FEBRERO', 'S', 291, 'N')")
        ' The UPDATE reopens the period in case GenerarDocumentosPatronalesCierraElMes has already
        ' closed it to S.
        Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_patronal_parafiscal = 'N' WHERE ide_periodo = 2911")
        Sql("INSERT IGNORE INTO nom_salario_minimo (ide_salario_minimo, año_salario_minimo, val_salario_minimo) VALUES (291, 2026, 1423500)")
        Sql("INSERT IGNORE INTO nom_porcentaje_descuentos (ide_porcentaje, año_porcentaje, por_salud_empleado, por_salud_empleador, por_pension_empleado, por_pension_empleador, por_fondo_solidaridad, por_cesantias, por_cesantias_intereces, por_primaservicios) VALUES (1, 2026, 4, 8.5, 4, 12, 1, 8.33, 1, 8.33)")
        Sql("INSERT IGNORE INTO nom_deduccion (ide_deduccion, nom_deduccion, año_deduccion, val_deduccion, por_deduccion, cla_deduccion, cod_depende, cod_cuenta_egreso, nom_cuenta_egreso) " &
            "VALUES (2911, 'SALUD EMPLEADO', 2026, 0, 4, 'Salud', 2, '250505', 'SALARIOS POR PAGAR'), (2912, 'PENSION EMPLEADO', 2026, 0, 4, 'Pensión', 2, '250505', 'SALARIOS POR PAGAR')")
        Sql("INSERT IGNORE INTO nom_operador_planilla (ide_operador, cod_operador, nit_operador, nom_operador, cod_cuenta_banco, nom_cuenta_banco) VALUES (291, 'BE91', '28001', 'OPERADOR BRADEVEX', '111005', 'BANCOS')")
        Sql("INSERT IGNORE INTO nom_aporte_parafiscal (ide_parafiscal, nom_parafiscal, año_parafiscal, por_parafiscal, cod_depende, ide_seccion, cod_tercero, nit_tercero, nom_tercero, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) " &
            "VALUES (291, 'CAJA DE COMPENSACION', 2026, 4, 2, 291, 'BE91', '28001', 'EPS UNO', '2101', 'GASTOS DE PERSONAL', '510506', 'SUELDOS', '250505', 'SALARIOS POR PAGAR')")
        Sql("INSERT IGNORE INTO nom_configuracion (ide_configuracion, nom_entidad) VALUES (1, 'COMERCIALIZADORA DEL VALLE DE PRUEBAS')")
        ' The form computes every section with salaries of the year: the provision tests' section (293) gets its contributions too.
        For Each c In {"salud", "pension", "arp"}
            ' Builds the table and column names from each kind, e.g. nom_aporte_patronal_salud
            ' with ide_patronal_salud. Each row is 8.5 per cent for section 293 and entity 291,
            ' with @p0 such as "APORTE SALUD".
            Sql("INSERT IGNORE INTO nom_aporte_patronal_" & c & " (ide_patronal_" & c & ", ide_patronal, nom_patronal_" & c & ", año_patronal_" & c & ", val_patronal_" & c & ", por_patronal_" & c & ", cod_depende, ide_seccion, ide_entidad, " &
                "cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) " &
                "VALUES (2931, 1, @p0, 2026, 0, 8.5, 2, 293, 291, '2101', 'GASTOS DE PERSONAL', '510506', 'SUELDOS', '250505', 'SALARIOS POR PAGAR')", "APORTE " & c.ToUpper())
        Next
        ' An employee of personnel type SI in the same section and pension fund as ANA PEREZ.
        Sql("INSERT IGNORE INTO tercero (cod_ter, num_identificacion, nit_ter, nom_ter, est_tercero, tip_personal) VALUES ('BT95', '2095', '2095', 'ZOE SALAS', '1', 'SI')")
        ' Same section 291 and pension entity 291 as ANA PEREZ, at 3,000,000. Its 4 per cent would
        ' add 120,000 if counted.
        Sql("INSERT IGNORE INTO thu_tercero_cargo (ide_tercero_cargo, cod_ter, ide_seccion, cod_cargo, nom_cargo, car_actual, sal_basico) VALUES (295, 'BT95', 291, 'AUX', 'AUXILIAR', 'S', 3000000)")
        Sql("INSERT IGNORE INTO nom_salario_tercero (ide_salario, cod_tercero, año_salario, val_salario, val_dia_salario, val_hora_salario, dia_trabajados, ide_entidad_aporte_salud, ide_entidad_aporte_pension, ide_aporte_cesantias) " &
            "VALUES (295, 'BT95', 2026, 3000000, 100000, 12500, 30, 291, 291, 291)")
        ' Finally removes the SI employee's salary and position, so other tests of section 291
        ' never see them.
        Try
            ' The shares of the pair's employees that are not of type SI, each rounded to whole units.
            Dim esperado = CDec(Valor("SELECT SUM(ROUND(val_salario / 30 * dia_trabajados * 4 / 100, 0)) FROM view_nom_tercero_salario " &
                                      "WHERE ide_seccion = 291 AND año_salario = 2026 AND est_tercero = '1' AND ide_entidad_pension = 291 AND tip_personal <> 'SI'"))
            Dim celda As Object = Nothing
            Dim a = Ui.Run(Sub(ans)
                               Dim m = Iniciar()
                               ' btnCancelar is the button that ends this window, so the test only
                               ' reads the grid after Generar.
                               AlAbrir(Of frmGenerarDocumentosPatronalesParafiscales)(ans, Sub(d)
                                                                                              GenerarFebrero(d)
                                                                                              Dim g = Ui.Ctl(Of DataGridView)(d, "dgvAportePension")
                                                                                              For Each r As DataGridViewRow In g.Rows
                                                                                                  ' The row is matched on both section and entity; "&
                                                                                                  ' """ turns an empty cell into text for the
                                                                                                  ' comparison.
                                                                                                  If (r.Cells("ide_seccion_pension").Value & "") = "291" AndAlso (r.Cells("ide_entidad_pension").Value & "") = "291" Then celda = r.Cells("val_empleado_pension").Value
                                                                                              Next
                                                                                          End Sub, "btnCancelar")
                               Clic(m, "tsmGenerarDocumentos")
                           End Sub)
            ' Fails with the cell, the expected sum and the messages when the row is missing or
            ' differs.
            Assert.True(celda IsNot Nothing AndAlso CDec(celda) = esperado, "cell: " & (celda & "") & ", expected " & esperado & "; messages: " & String.Join(" | ", a.Messages))
        Finally
            Sql("DELETE FROM nom_salario_tercero WHERE ide_salario = 295")
            Sql("DELETE FROM thu_tercero_cargo WHERE ide_tercero_cargo = 295")
        End Try
    End Sub
End Class
