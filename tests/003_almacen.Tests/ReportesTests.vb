''' <summary>ALM-28 (and the report path the other report windows share): Reportes › Ordenes de ingreso hands the
''' receipts the filters pick, and the company's formulas, to the report window.</summary>
Public Class ReportesTests
    <Fact>
    Public Sub ReporteOrdenIngreso_LlevaLasOrdenesFiltradasAlInforme()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo) VALUES (@p0, @p1, @p2, 'C')", "A" & n, "ARTICULO A" & n, "A" & n & "01")
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter) VALUES (@p0, @p1, @p2)", CStr(n), n & "6", "PROVEEDOR " & n)
        Ejecutar("INSERT INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'E', 'N')", CStr(n), "COMPRA " & n)
        Ejecutar("INSERT INTO alm_orden_ingreso_encabezado (num_ingreso, fec_ingreso, cod_tipo_ingreso, cod_ter_centro_costo, det_ingreso) VALUES (@p0, '20260301', @p1, @p2, @p3)", CStr(n), CStr(n), CStr(n), "INGRESO " & n)
        Ejecutar("INSERT INTO alm_orden_ingreso_detalle (num_ingreso, cod_articulo, can_articulo, val_articulo) VALUES (@p0, @p1, 3, 250)", CStr(n), "A" & n)
        ' The form hook sets this when the report window appears. It stays Nothing if that window
        ' never opens.
        Dim informe As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Dim r = Ui.Run(Sub(a)
                   ' The mask text below is written day first.
                   pg.EstablecerCulturaRegionalColombia()
                   ' The hook decides for each new window: the report window gives up its report,
                   ' the filter dialog is filled, and any other window gets False and is not
                   ' handled here.
                   a.OnForm = Function(d)
                                  If TypeOf d Is frmReporteNet Then
                                      ' The report is taken before the window goes. Closing is
                                      ' deferred with BeginInvoke so the window first finishes
                                      ' opening.
                                      informe = DirectCast(d, frmReporteNet).g_Reporte
                                      d.BeginInvoke(New Action(AddressOf d.Close))
                                  ElseIf TypeOf d Is frmOrdenIngresoImprimir Then
                                      ' This is deferred because ShowDialog below does not return
                                      ' until the dialog closes, so the filling runs once the
                                      ' dialog's loop has started.
                                      d.BeginInvoke(New Action(Sub()
                                                                   Dim f = DirectCast(d, frmOrdenIngresoImprimir)
                                                                   f.rbtOrdenIngreso.Checked = True
                                                                   f.chkFechaOrden.Checked = True
                                                                   ' The same day on both ends means only receipts of
                                                                   ' the seeded day qualify.
                                                                   f.mskFechaDesde.Text = "01/03/2026" : f.mskFechaHasta.Text = "01/03/2026"
                                                                   f.chkArticulo.Checked = True : f.txtCodigoArticulo.Text = "A" & n
                                                                   ' All suppliers are included, so the row carries the
                                                                   ' supplier name checked below.
                                                                   f.chkIncluirProveedores.Checked = True : f.chkTodosProveedores.Checked = True
                                                                   Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                                   ' If Aceptar left the dialog open, closing it lets
                                                                   ' ShowDialog return and the test end.
                                                                   If Not f.IsDisposed Then f.Close()
                                                               End Sub))
                                  Else
                                      Return False
                                  End If
                                  Return True
                              End Function
                   Frm.frmOrdenIngresoImprimir.ShowDialog()          ' as the menu item opens it
               End Sub)
        ' The failure text lists the messages and every window that opened.
        Assert.True(informe IsNot Nothing, String.Join(" | ", r.Messages) & " / " & String.Join(",", r.Forms.Select(Function(x) x.Name)))
        Assert.EndsWith("orden_ingreso.rpt", informe.FileName)
        ' Exactly one row must belong to the seeded article, though other rows of the same day may
        ' exist.
        Dim fila = informe.Rows.Cast(Of DataRow)().Single(Function(x) CStr(x("cod_articulo")) = "A" & n)
        Assert.Equal("ARTICULO A" & n & "/PROVEEDOR " & n, CStr(fila("nom_articulo")) & "/" & CStr(fila("nom_ter")))
        ' Every row, not only the seeded one, must fall on the filtered day. The time of day is
        ' ignored.
        Assert.All(informe.Rows.Cast(Of DataRow)(), Sub(x) Assert.Equal(New Date(2026, 3, 1), CDate(x("fec_ingreso")).Date))
        ' The formula text is a quoted string literal holding the seeded company's name.
        Assert.Equal("'COMERCIALIZADORA DEL VALLE DE PRUEBAS'", informe.DataDefinition.FormulaFields("Entidad").Text)
    End Sub

    ''' <summary>The receipts report's cost-centre button: the picker (011's, linked) hands the centre chosen back to the
    ''' report's cost-centre box, which shows its name.</summary>
    <Fact>
    Public Sub SelectorDeCentroDeCosto_DevuelveElCentroElegido()
        Sesion.Iniciar()
        Dim n = Unico()
        ' The cost centre's code and name are unique to this run.
        Ejecutar("INSERT INTO centro_costo (cod_centro_costo, nom_centro_costo) VALUES (@p0, @p1)", "CC" & n, "CENTRO " & n)
        Dim texto As String = Nothing
        Dim r = Ui.Run(Sub(a)
                   pg.EstablecerCulturaRegionalColombia()
                   ' The picker searches by code, and Seleccionar then hands the found centre
                   ' back.
                   a.OnForm = Dialogo(Of frmCentroCostoSeleccionar)(Sub(d)
                                                                       Ui.Ctl(Of RadioButton)(d, "rbtCodigo").Checked = True
                                                                       Ui.Ctl(Of TextBox)(d, "txtCodigo").Text = "CC" & n
                                                                       Ui.Ctl(Of Button)(d, "btnBuscar").PerformClick()
                                                                       Ui.Ctl(Of Button)(d, "btnSeleccionar").PerformClick()
                                                                   End Sub)
                   ' The report dialog is shown modeless here; the picker opens from its button.
                   Dim f = Frm.frmOrdenIngresoImprimir
                   Ui.Show(f)
                   f.rbtOrdenIngreso.Checked = True
                   ' The cost-centre tab is brought forward before its check boxes are set.
                   f.tbcIngreso.SelectedTab = f.tbpCentroCosto
                   Ui.Pump()
                   ' Setting True on a box that is already checked raises no CheckedChanged. This
                   ' True-then-False sequence therefore ends unchecked with the event raised at
                   ' least once, whatever the designer's default.
                   f.chkIncluirCentroCosto.Checked = True : f.chkTodosCentroUtilidad.Checked = True : f.chkTodosCentroUtilidad.Checked = False
                   Ui.Ctl(Of Button)(f, "btnSeleccionarCentroCosto").PerformClick()
                   ' Code and name are joined as code/name so one comparison checks both.
                   texto = f.txtCodigoCentroCosto.Text & "/" & f.txtCentroCosto.Text
               End Sub)
        Assert.True("CC" & n & "/CENTRO " & n = texto, texto & " / " & String.Join(" | ", r.Messages))
    End Sub

    ''' <summary>Opens the report dialog T as its menu item does (ShowDialog), lets Llenar fill it and click Aceptar,
    ''' and returns the report handed to the report window.</summary>
    Friend Shared Function Informe(Of T As Form)(Llenar As Action(Of T), Optional ByRef mensajes As String = "", Optional Abrir As Action = Nothing) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The hook fills this. Nothing means the report window never opened, which the assertion
        ' below reports.
        Dim rep As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Dim r = Ui.Run(Sub(a)
                           pg.EstablecerCulturaRegionalColombia()
                           ' This is the same three-way hook as the receipts test, with T in place
                           ' of a fixed dialog type.
                           a.OnForm = Function(d)
                                          If TypeOf d Is frmReporteNet Then
                                              rep = DirectCast(d, frmReporteNet).g_Reporte
                                              d.BeginInvoke(New Action(AddressOf d.Close))
                                          ElseIf TypeOf d Is T Then
                                              d.BeginInvoke(New Action(Sub()
                                                                           ' Llenar runs with the dialog already showing. If it
                                                                           ' leaves the dialog open, the dialog is closed so
                                                                           ' ShowDialog returns.
                                                                           Llenar(DirectCast(d, T))
                                                                           If Not d.IsDisposed Then d.Close()
                                                                       End Sub))
                                          Else
                                              Return False
                                          End If
                                          Return True
                                      End Function
                           ' Abrir replaces the default opening for a dialog its menu item opens
                           ' another way. Without it, T needs a parameterless constructor for
                           ' Activator.CreateInstance.
                           If Abrir IsNot Nothing Then Abrir() Else DirectCast(Activator.CreateInstance(GetType(T)), T).ShowDialog()
                       End Sub)
        ' The collected messages are joined with " | " for the caller and for the failure text.
        mensajes = String.Join(" | ", r.Messages)
        Assert.True(rep IsNot Nothing, mensajes & " / " & String.Join(",", r.Forms.Select(Function(x) x.Name)))
        Return rep
    End Function

    ''' <summary>ALM-27: Reportes › Ordenes de pedido/compra, by date and article.</summary>
    <Fact>
    Public Sub ReporteOrdenCompra_LlevaLasOrdenesFiltradas()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo) VALUES (@p0, @p1, @p2, 'C')", "P" & n, "ARTICULO P" & n, "A" & n & "01")
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter) VALUES (@p0, @p1, @p2)", CStr(n), n & "7", "PROVEEDOR " & n)
        ' The order code "OC"&n is unique to this run.
        Ejecutar("INSERT INTO alm_orden_compra_encabezado (num_orden_compra, fec_orden_compra, cod_ter, det_orden_compra) VALUES (@p0, '20260302', @p1, @p2)", "OC" & n, CStr(n), "PEDIDO " & n)
        Ejecutar("INSERT INTO alm_orden_compra_detalle (num_orden_compra, cod_articulo, can_articulo, val_articulo) VALUES (@p0, @p1, 4, 300)", "OC" & n, "P" & n)
        Dim rep = Informe(Of frmOrdenCompraImprimir)(Sub(f)
                                                         f.rbtOrdenCompra.Checked = True
                                                         f.chkFechaOrden.Checked = True
                                                         ' A one-day range on the order's date.
                                                         f.mskFechaDesde.Text = "02/03/2026" : f.mskFechaHasta.Text = "02/03/2026"
                                                         f.chkArticulo.Checked = True : f.txtCodigoArticulo.Text = "P" & n
                                                         f.rbtConsumo.Checked = True
                                                         Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                     End Sub)
        Assert.EndsWith("Orden_Compra.rpt", rep.FileName)
        ' Single with no predicate means the filters must leave only the seeded order.
        Dim fila = rep.Rows.Cast(Of DataRow)().Single()
        ' CDbl renders 4 and 300 without decimals, which gives supplier/4/300.
        Assert.Equal("PROVEEDOR " & n & "/4/300", CStr(fila("nom_ter")) & "/" & CDbl(fila("can_articulo")) & "/" & CDbl(fila("val_articulo")))
    End Sub

    ''' <summary>ALM-29: Reportes › Ordenes de egreso, by date and article.</summary>
    <Fact>
    Public Sub ReporteOrdenEgreso_LlevaLasOrdenesFiltradas()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo) VALUES (@p0, @p1, @p2, 'C')", "S" & n, "ARTICULO S" & n, "A" & n & "01")
        ' Egress type n is internal ('I') and has no accounting effect.
        Ejecutar("INSERT INTO alm_orden_egreso_tipo (cod_tipo_egreso, nom_tipo_egreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'I', 'N')", CStr(n), "CONSUMO " & n)
        Ejecutar("INSERT INTO alm_orden_egreso_encabezado (num_egreso, fec_egreso, cod_tipo_egreso, det_egreso) VALUES (@p0, '20260303', @p1, @p2)", CStr(n), CStr(n), "SALIDA " & n)
        Ejecutar("INSERT INTO alm_orden_egreso_detalle (num_egreso, cod_articulo, can_articulo, val_articulo) VALUES (@p0, @p1, 2, 80)", CStr(n), "S" & n)
        Dim rep = Informe(Of frmOrdenEgresoImprimir)(Sub(f)
                                                         f.rbtOrdenEgreso.Checked = True
                                                         f.chkFechaOrden.Checked = True
                                                         f.mskFechaDesde.Text = "03/03/2026" : f.mskFechaHasta.Text = "03/03/2026"
                                                         f.chkArticulo.Checked = True : f.txtCodigoArticulo.Text = "S" & n
                                                         Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                     End Sub)
        Assert.EndsWith("Orden_Egreso.rpt", rep.FileName)
        ' Exactly one row must remain after the date and article filters.
        Dim fila = rep.Rows.Cast(Of DataRow)().Single()
        ' The row carries the type's name, its quantity 2 and its value 80.
        Assert.Equal("CONSUMO " & n & "/2/80", CStr(fila("nom_tipo_egreso")) & "/" & CDbl(fila("can_articulo")) & "/" & CDbl(fila("val_articulo")))
    End Sub
End Class
