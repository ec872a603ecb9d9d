''' <summary>NOM-45: Documentos › Generar documentos patronales y parafiscales of the settled month.</summary>
Public Class DocumentosTests
    ''' <summary>The year's contribution concepts of the section with their accounts, the PILA operator, the budget line.</summary>
    Private Shared Sub Aportes()
        ' only this run's concepts and salaries of the year (the catalogue tests add others of their own)
        Sql("DELETE FROM nom_salario_tercero WHERE año_salario = @p0 AND ide_salario <> 701", Anno)
        ' Other arp concepts of the year are removed so that the settlement and the payment use
        ' only row 701.
        Sql("DELETE FROM nom_aporte_patronal_arp WHERE año_patronal_arp = @p0 AND ide_patronal_arp <> 701", Anno)
        Sql("DELETE FROM nom_aporte_parafiscal WHERE año_parafiscal = @p0", Anno)
        ' The section keeps only concept 701 of each employer contribution, and it gets the
        ' standard accounts (Datos.Asignar with Datos.Valores).
        For Each c In {"salud", "pension", "arp"}
            Sql("DELETE FROM nom_aporte_patronal_" & c & " WHERE ide_seccion = 701 AND ide_patronal_" & c & " <> 701")
            Sql("UPDATE nom_aporte_patronal_" & c & " SET " & Datos.Asignar() & " WHERE ide_patronal_" & c & " = 701", Datos.Valores())
        Next
        ' The caja row at 4 %, the compensation fund part of the payment, is inserted fresh after
        ' the year's parafiscal rows were deleted.
        Sql("INSERT INTO nom_aporte_parafiscal (ide_parafiscal, nom_parafiscal, año_parafiscal, por_parafiscal, cod_depende, ide_seccion, cod_tercero, nit_tercero, nom_tercero) " &
                   "VALUES (701, 'CAJA DE COMPENSACION', @p0, 4, 2, 701, 'E701', '800100', 'CAJA')", Anno)
        Sql("UPDATE nom_aporte_parafiscal SET " & Datos.Asignar() & " WHERE ide_parafiscal = 701", Datos.Valores())
        Sql("REPLACE INTO nom_salario_minimo (ide_salario_minimo, año_salario_minimo, val_salario_minimo) VALUES (701, @p0, 1423500)", Anno)
        Sql("REPLACE INTO presupuesto (ide_presupuesto, anno_pre, cod_cue, nom_cue, rec_mov, cod_equivalente, apr_ini) VALUES (701, @p0, '2101', 'SUELDOS', 'S', '2101', 900000000)", Anno)
        ' Only the two employee deductions below remain classed Salud and Pensión, each at 4 %.
        Sql("DELETE FROM nom_deduccion WHERE año_deduccion = @p0 AND cla_deduccion IN ('Salud', 'Pensión')", Anno)
        Sql("INSERT INTO nom_deduccion (ide_deduccion, nom_deduccion, año_deduccion, val_deduccion, por_deduccion, cla_deduccion, cod_depende, cod_cuenta_egreso, nom_cuenta_egreso, cod_cuenta_egreso_niif, nom_cuenta_egreso_niif) " &
                   "VALUES (711, 'SALUD EMPLEADO', @p0, 0, 4, 'Salud', 2, '237005', 'APORTES SALUD', '237005', 'APORTES SALUD'), " &
                   "(712, 'PENSION EMPLEADO', @p0, 0, 4, 'Pensión', 2, '238030', 'FONDOS DE PENSIONES', '238030', 'FONDOS DE PENSIONES')", Anno)
        ' The operator's code is E701, the entities' code, and the assertion counts EGR movements
        ' for that code.
        Sql("REPLACE INTO nom_operador_planilla (ide_operador, cod_operador, nit_operador, nom_operador, cod_cuenta_banco, nom_cuenta_banco, cod_cuenta_banco_niif, nom_cuenta_banco_niif) " &
                   "VALUES (701, 'E701', '800100', 'OPERADOR PILA 007', '111005', 'BANCOS', '111005', 'BANCOS')")
    End Sub

    <Fact>
    Public Sub GenerarDocumentosPatronalesCierraElMes()
        ' -1 tells an action that never reached the grid apart from a grid that came back empty.
        Dim fallo As String = "", filas As Integer = -1
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           Aportes()
                           ' The month is settled first, so that the documents have liquidated
                           ' values to work from.
                           NominaTests.Liquidar(ans)
                           ' Only period 702 is left open for employer and parafiscal closing, so
                           ' the form works on that month.
                           Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_patronal_parafiscal = 'S' WHERE ide_periodo <> 702")
                           Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_patronal_parafiscal = 'N' WHERE ide_periodo = 702")
                           AlDialogo(ans, Sub(dlg)
                                              Try
                                                  Llenar(dlg, Pares("cboOperadorPlanilla=OPERADOR PILA 007"))
                                                  Clic(dlg, "btnGenerar")
                                                  ' The row count is read after Generar and before
                                                  ' Aceptar, while the grid still shows the generated
                                                  ' contributions.
                                                  filas = Ui.Ctl(Of DataGridView)(dlg, "dgvLiquidarAportes").RowCount
                                                  Clic(dlg, "btnAceptar")
                                              Catch ex As Exception
                                                  fallo = ex.ToString
                                              End Try
                                          End Sub)
                           Formularios.Forma("frmGenerarDocumentosPatronalesParafiscales").ShowDialog()
                       End Sub, DialogResult.Yes, 150)
        Dim msg = String.Join(" | ", a.Messages) & fallo
        Assert.True(filas > 0, "grid empty: " & msg)
        ' Accepting the documents must mark period 702 as closed for employer and parafiscal
        ' contributions.
        Assert.True("S" = CStr(Valor("SELECT per_cerrado_patronal_parafiscal FROM nom_periodo_liquidacion_pago WHERE ide_periodo = 702")), msg)
        ' the payment to the operator: employer and employee shares against one bank credit (salud 8.5 % + 4 %, pensión 12 % + 4 %, riesgos, caja 4 % of 2.000.000)
        Assert.Equal("1:820000.00:820000.00", CStr(Valor("SELECT CONCAT(COUNT(*), ':', MAX(deb_enc), ':', MAX(cre_enc)) FROM con_encabezado_movimiento WHERE cod_tmc = 'EGR' AND cod_ter = 'E701'")))
    End Sub
End Class
