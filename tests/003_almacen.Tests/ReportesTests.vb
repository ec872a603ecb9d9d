''' <summary>ALM-28 (and the report path the other report windows share): Reportes › Ordenes de ingreso hands the
''' receipts the filters pick, and the company's formulas, to the report window.</summary>
Public Class ReportesTests
    <Fact>
    Public Sub ReporteOrdenIngreso_LlevaLasOrdenesFiltradasAlInforme()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo) VALUES ('A" & n & "', 'ARTICULO A" & n & "', 'A" & n & "01', 'C')")
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter) VALUES ('" & n & "', '" & n & "6', 'PROVEEDOR " & n & "')")
        Ejecutar("INSERT INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, interno_externo, afecta_contabilidad) VALUES ('" & n & "', 'COMPRA " & n & "', 'E', 'N')")
        Ejecutar("INSERT INTO alm_orden_ingreso_encabezado (num_ingreso, fec_ingreso, cod_tipo_ingreso, cod_ter_centro_costo, det_ingreso) VALUES ('" & n & "', '20260301', '" & n & "', '" & n & "', 'INGRESO " & n & "')")
        Ejecutar("INSERT INTO alm_orden_ingreso_detalle (num_ingreso, cod_articulo, can_articulo, val_articulo) VALUES ('" & n & "', 'A" & n & "', 3, 250)")
        Dim informe As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Dim r = Ui.Run(Sub(a)
                   pg.EstablecerCulturaRegionalColombia()
                   a.OnForm = Function(d)
                                  If TypeOf d Is frmReporteNet Then
                                      informe = DirectCast(d, frmReporteNet).g_Reporte
                                      d.BeginInvoke(New Action(AddressOf d.Close))
                                  ElseIf TypeOf d Is frmOrdenIngresoImprimir Then
                                      d.BeginInvoke(New Action(Sub()
                                                                   Dim f = DirectCast(d, frmOrdenIngresoImprimir)
                                                                   f.rbtOrdenIngreso.Checked = True
                                                                   f.chkFechaOrden.Checked = True
                                                                   f.mskFechaDesde.Text = "01/03/2026" : f.mskFechaHasta.Text = "01/03/2026"
                                                                   f.chkArticulo.Checked = True : f.txtCodigoArticulo.Text = "A" & n
                                                                   f.chkIncluirProveedores.Checked = True : f.chkTodosProveedores.Checked = True
                                                                   Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                                   If Not f.IsDisposed Then f.Close()
                                                               End Sub))
                                  Else
                                      Return False
                                  End If
                                  Return True
                              End Function
                   Frm.frmOrdenIngresoImprimir.ShowDialog()          ' as the menu item opens it
               End Sub)
        Assert.True(informe IsNot Nothing, String.Join(" | ", r.Messages) & " / " & String.Join(",", r.Forms.Select(Function(x) x.Name)))
        Assert.EndsWith("orden_ingreso.rpt", informe.FileName)
        Dim fila = informe.Rows.Cast(Of DataRow)().Single(Function(x) CStr(x("cod_articulo")) = "A" & n)
        Assert.Equal("ARTICULO A" & n & "/PROVEEDOR " & n, CStr(fila("nom_articulo")) & "/" & CStr(fila("nom_ter")))
        Assert.All(informe.Rows.Cast(Of DataRow)(), Sub(x) Assert.Equal(New Date(2026, 3, 1), CDate(x("fec_ingreso")).Date))
        Assert.Equal("'COMERCIALIZADORA DEL VALLE DE PRUEBAS'", informe.DataDefinition.FormulaFields("Entidad").Text)
    End Sub
End Class
