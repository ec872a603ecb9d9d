''' <summary>ALM-31 kardex card, ALM-32 stock by group, ALM-33 supply contracts (Reportes menu) and ALM-34 Recalcular
''' kardex, on an article with two receipts and one issue: 10 at 100, 4 out, 6 at 200 (12 left at an average of 150).</summary>
Public Class ExistenciasTests
    Private Shared Sub Movimientos(n As Integer)
        ArticulosTests.Catalogos(n)
        ' Stock 99 and average 1 are wrong on purpose; Recalcular must replace them with 12 and
        ' 150.
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo, can_articulo, val_promedio) VALUES (@p0, @p1, @p2, 'C', 99, 1)", "K" & n, "ARTICULO K" & n, "A" & n & "01")
        Ejecutar("INSERT INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'I', 'N')", CStr(n), "COMPRA K" & n)
        Ejecutar("INSERT INTO alm_orden_egreso_tipo (cod_tipo_egreso, nom_tipo_egreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'E', 'N')", CStr(n), "CONSUMO K" & n)
        ' The order numbers n*10+1 and n*10+3 put the two receipts first and third, around the
        ' issue numbered n*10+2.
        For Each m In {New With {.num = n * 10 + 1, .can = 10, .val = 100, .fec = "20260401"}, New With {.num = n * 10 + 3, .can = 6, .val = 200, .fec = "20260403"}}
            Ejecutar("INSERT INTO alm_orden_ingreso_encabezado (num_ingreso, fec_ingreso, cod_tipo_ingreso, det_ingreso) VALUES (@p0, @p1, @p2, 'INGRESO')", CStr(m.num), m.fec, CStr(n))
            Ejecutar("INSERT INTO alm_orden_ingreso_detalle (num_ingreso, cod_articulo, can_articulo, val_articulo, iva_articulo) VALUES (@p0, @p1, @p2, @p3, 0)", CStr(m.num), "K" & n, m.can, m.val)
        Next
        Ejecutar("INSERT INTO alm_orden_egreso_encabezado (num_egreso, fec_egreso, cod_tipo_egreso, det_egreso) VALUES (@p0, '20260402', @p1, 'SALIDA')", CStr(n * 10 + 2), CStr(n))
        ' The issue of 4 falls between the receipts, leaving 6 at 100 before 6 more arrive at 200.
        Ejecutar("INSERT INTO alm_orden_egreso_detalle (num_egreso, cod_articulo, can_articulo, val_articulo) VALUES (@p0, @p1, 4, 100)", CStr(n * 10 + 2), "K" & n)
        ' The kardex as the orders wrote it, its balances spoiled (as Recalcular kardex finds them after a correction).
        Ejecutar("INSERT INTO alm_kardex (cod_articulo, num_ingreso_egreso, num_movimiento, interno_externo, fec_movimiento, can_entrada, can_salida, can_existencia, val_promedio) VALUES (@p0, @p1, 1, 'I', '20260401', 10, 0, 10, 100), (@p2, @p3, 2, 'E', '20260402', 0, 4, 7, 90), (@p4, @p5, 3, 'I', '20260403', 6, 0, 13, 95)", "K" & n, CStr(n * 10 + 1), "K" & n, CStr(n * 10 + 2), "K" & n, CStr(n * 10 + 3))
    End Sub

    ''' <summary>Recalcular kardex on article K(n), its code typed in the window's grid; the messages shown.</summary>
    Private Shared Function Recalcular(n As Integer) As DialogAnswerer
        Return Ui.Run(Sub(ans)
                          Dim f = Abrir(Frm.frmRecalcularKardex)
                          Dim g = Ui.Ctl(Of DataGridView)(f, "dgvKardex")
                          ' A row is inserted only when the grid starts empty, so row 0 always
                          ' exists for the code.
                          If g.RowCount = 0 Then Ui.Item(f, "tsmInsertarfila").PerformClick()
                          ' The code is typed in lower case, yet the name check below expects
                          ' ARTICULO K(n), so the lookup has to match regardless of case.
                          g.Rows(0).Cells("cod_articulo").Value = "k" & n
                          ' Assigning Value in code does not raise CellEndEdit, so the handler is
                          ' called directly for cell (0, 0) to run the name lookup.
                          Ui.Invoke(f, "dgvArticulo_CellEndEdit", g, New DataGridViewCellEventArgs(0, 0))
                          Assert.Equal("ARTICULO K" & n, CStr(g.Rows(0).Cells("nom_articulo").Value))
                          Ui.Item(f, "tsmRecalcularKardex").PerformClick()
                          Frm.frmCalculo.Dispose()         ' closed from its own Shown; left to a finalizer, Mono's X11 driver fails
                      End Sub, DialogResult.Yes)
    End Function

    <Fact>
    Public Sub TarjetaKardex_LlevaLosMovimientosDelArticulo()
        Sesion.Iniciar()
        Dim n = Unico()
        Movimientos(n)
        Dim rep = ReportesTests.Informe(Of frmExistenciaImprimir)(Sub(f)
                                                                      f.rbtTarjetaKardex.Checked = True
                                                                      f.chkFechaOrden.Checked = True
                                                                      ' The range covers only the first two movement days,
                                                                      ' so the receipt of 6 is left out of the card.
                                                                      f.mskFechaDesde.Text = "01/04/2026" : f.mskFechaHasta.Text = "02/04/2026"
                                                                      f.chkArticulo.Checked = True : f.txtDesde.Text = "K" & n : f.txtHasta.Text = "K" & n
                                                                      Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                                  End Sub)
        Assert.EndsWith("Tarjeta_Kardex.rpt", rep.FileName)
        ' Each card row is reduced to entry minus exit, giving +10 for the receipt and -4 for the
        ' issue.
        Assert.Equal("10/-4", String.Join("/", rep.Rows.Cast(Of DataRow)().Select(Function(x) CDbl(x("can_entrada")) - CDbl(x("can_salida")))))
    End Sub

    ''' <summary>Artículos por entregar with the date box checked (its page stays enabled from the kardex card).</summary>
    <Fact>
    Public Sub PorEntregar_ConLaFechaMarcadaLlevaLasLineasPendientes()
        Sesion.Iniciar()
        Dim n = Unico()
        Movimientos(n)
        ' The invoice line has 5 ordered and 2 delivered, so it is still pending.
        Ejecutar("INSERT INTO alm_factura_detalle (num_factura, cod_articulo, can_articulo, cant_entregado) VALUES (@p0, @p1, 5, 2)", "F" & n, "K" & n)
        Dim rep = ReportesTests.Informe(Of frmExistenciaImprimir)(Sub(f)
                                                                      f.rbtporentregar.Checked = True
                                                                      f.chkFechaOrden.Checked = True
                                                                      f.mskFechaDesde.Text = "01/04/2026" : f.mskFechaHasta.Text = "30/04/2026"
                                                                      Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                                  End Sub)
        ' The report row carries the invoice number in its nom_grupo column.
        Assert.Contains(rep.Rows.Cast(Of DataRow)(), Function(x) CStr(x("nom_grupo")) = "F" & n)
    End Sub

    <Fact>
    Public Sub ExistenciaPorGrupo_LlevaElUltimoSaldoDelArticulo()
        Sesion.Iniciar()
        Dim n = Unico()
        Movimientos(n)
        Dim rep = ReportesTests.Informe(Of frmExistenciaGrupoImprimir)(Sub(f)
                                                                           f.chkFecha.Checked = True
                                                                           f.mskFechaDesde.Text = "01/04/2026" : f.mskFechaHasta.Text = "02/04/2026"
                                                                           Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                                       End Sub)
        Assert.EndsWith("existencia_consumo_grupo_subgrupo.rpt", rep.FileName)
        Dim fila = rep.Rows.Cast(Of DataRow)().Single(Function(x) CStr(x("cod_articulo")) = "K" & n)
        ' With no recalculation, the last balance up to the second day is the seeded issue row, 7
        ' at 90.
        Assert.Equal("GRUPO A" & n & "/7/90", CStr(fila("nom_grupo")) & "/" & CDbl(fila("can_articulo")) & "/" & CDbl(fila("valor_promedio")))
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM alm_existencia_grupo_subgrupo WHERE cod_articulo=@p0", "K" & n))     ' the staging rows go once shown
    End Sub

    <Fact>
    Public Sub ContratosDeSuministro_FiltraPorFechaYContratista()
        Sesion.Iniciar()
        Dim n = Unico()
        ' The contractor's identification is n followed by 9, the value typed in the filter below.
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter) VALUES (@p0, @p1, @p2)", CStr(n), n & "9", "CONTRATISTA " & n)
        Dim rep = ReportesTests.Informe(Of frmOrdenIngresoContratoImprimir)(Sub(f)
                                                                                f.rbtContratoSuministro.Checked = True
                                                                                f.chkFechaOrden.Checked = True
                                                                                f.mskFechaDesde.Text = "01/04/2026" : f.mskFechaHasta.Text = "30/04/2026"
                                                                                f.chkTodosProveedores.Checked = False
                                                                                f.txtIdentificacionTercero.Text = n & "9"
                                                                                Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                                            End Sub, Abrir:=Sub() Ui.Item(Frm.mdisysalmacen, "tsmReporteContratoSuministro").PerformClick())
        Assert.EndsWith("contrato_orden_suministro.rpt", rep.FileName)
        ' The filter is expected as a selection formula built from the two dates and the quoted
        ' contractor identification.
        Assert.Equal("{alm_contrato_orden_suministro.fecha} >= DATE(2026,04,01) AND {alm_contrato_orden_suministro.fecha} <= DATE(2026,04,30) AND {alm_contrato_orden_suministro.ide_contratista} ='" & n & "9'", rep.RecordSelectionFormula)
    End Sub

    <Fact>
    Public Sub RecalcularKardex_RehaceSaldosYCostoPromedio()
        Sesion.Iniciar()
        Dim n = Unico()
        Movimientos(n)
        Dim a = Recalcular(n)
        Assert.Contains("El kárdex se recalculo con éxito.", a.Messages)
        ' The balances follow the trace of the seeded movements: 10/100, 6/100 and 12/150.
        Assert.Equal("10/100;6/100;12/150", Valor("SELECT GROUP_CONCAT(CONCAT(ROUND(can_existencia), '/', ROUND(val_promedio)) ORDER BY num_movimiento SEPARATOR ';') FROM alm_kardex WHERE cod_articulo=@p0", "K" & n))
        ' The article record itself goes from the seeded 99 and 1 to the recalculated 12 and 150.
        Assert.Equal("12/150", Valor("SELECT CONCAT(ROUND(can_articulo), '/', ROUND(val_promedio)) FROM alm_articulo WHERE cod_articulo=@p0", "K" & n))
    End Sub

    ''' <summary>A receipt line with no VAT rate (NULL) stops the recalculation with its error, instead of writing
    ''' that movement with no entry and no cost and reporting success.</summary>
    <Fact>
    Public Sub RecalcularKardex_UnErrorSeInformaYNoSeDaPorTerminado()
        Sesion.Iniciar()
        Dim n = Unico()
        Movimientos(n)
        ' Only the third movement's receipt, n*10+3, loses its VAT rate.
        Ejecutar("UPDATE alm_orden_ingreso_detalle SET iva_articulo = NULL WHERE num_ingreso = @p0", CStr(n * 10 + 3))
        Dim a = Recalcular(n)
        Assert.DoesNotContain("El kárdex se recalculo con éxito.", a.Messages)
        ' Movement 3 keeps its seeded 13/95, so nothing was written for it.
        Assert.Equal("13/95", Valor("SELECT CONCAT(ROUND(can_existencia), '/', ROUND(val_promedio)) FROM alm_kardex WHERE cod_articulo=@p0 AND num_movimiento = 3", "K" & n))
    End Sub
End Class
