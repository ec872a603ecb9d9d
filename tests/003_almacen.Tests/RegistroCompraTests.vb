''' <summary>ALM-30 Reportes › Registro detallado por compras: the subgroups chosen, the quarter's purchases per article
''' and month (lowest and highest price, net purchase, units), written to the two files of the report.</summary>
Public Class RegistroCompraTests
    <Fact>
    Public Sub RegistroDetallado_ExportaLasComprasDelTrimestre()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo) VALUES (@p0, @p1, @p2, 'C')", "R" & n, "ARTICULO R" & n, "A" & n & "01")
        Ejecutar("INSERT INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'E', 'N')", CStr(n), "COMPRA R" & n)
        ' Two receipts of the same article are seeded, numbered n*10+1 and n*10+2 so they stay
        ' unique, at prices 100 and 120 with quantities 2 and 3.
        For Each c In {New With {.num = n * 10 + 1, .val = 100, .can = 2}, New With {.num = n * 10 + 2, .val = 120, .can = 3}}
            Ejecutar("INSERT INTO alm_orden_ingreso_encabezado (num_ingreso, fec_ingreso, cod_tipo_ingreso, num_factura) VALUES (@p0, '20260415', @p1, @p2)", CStr(c.num), CStr(n), "F" & c.num)
            Ejecutar("INSERT INTO alm_orden_ingreso_detalle (num_ingreso, cod_articulo, can_articulo, val_articulo, iva_articulo) VALUES (@p0, @p1, @p2, @p3, 0)", CStr(c.num), "R" & n, c.can, c.val)
        Next
        ' These are the paths the Save dialogs are pointed at, in the order the export asks for
        ' them: the detail file first, then the entity file.
        Dim archivos = {IO.Path.Combine(IO.Path.GetTempPath(), "MEDCO" & n & ".csv"), IO.Path.Combine(IO.Path.GetTempPath(), "MEDEN" & n & ".csv")}
        Dim guardados As New List(Of String)
        Dim a = Ui.Run(Sub(r)
                           ' Only windows whose owner is a SaveFileDialog are handled here; for
                           ' any other window the hook returns False.
                           r.OnForm = Function(d)
                                          Dim dlg = TryCast(Ui.Member(d, "owner"), SaveFileDialog)
                                          If dlg Is Nothing Then Return False
                                          ' The program's proposed name is kept before it is
                                          ' replaced, because the assertions check that proposed
                                          ' name.
                                          guardados.Add(dlg.FileName)
                                          ' Typing and clicking are deferred so the dialog is
                                          ' already running. Count - 1 maps the first dialog to
                                          ' archivos(0) and the second to archivos(1).
                                          d.BeginInvoke(Sub()
                                                            DirectCast(Ui.Member(dlg, "fileNameComboBox"), ComboBox).Text = archivos(guardados.Count - 1)
                                                            DirectCast(Ui.Member(dlg, "openSaveButton"), Button).PerformClick()
                                                        End Sub)
                                          Return True
                                      End Function
                           Dim f = Abrir(Frm.frmRegistroCompra)
                           ' Single fails if group "A"&n is missing or listed twice.
                           Dim fila = f.dbgGrupo.Rows.Cast(Of DataGridViewRow)().Single(Function(x) CStr(x.Cells("cod_grupo").Value) = "A" & n)
                           f.dbgGrupo.CurrentCell = fila.Cells("nom_grupo")
                           ' The handler is raised by hand with the chosen row's index, as the
                           ' click would raise it, so that group's subgroups load.
                           Ui.Invoke(f, "dgvGrupo_RowEnter", f.dbgGrupo, New DataGridViewCellEventArgs(1, fila.Index))   ' the click on the group
                           Assert.True(1 = f.dbgSubGrupo.RowCount, "subgrupos " & f.dbgSubGrupo.RowCount)
                           ' All subgroups are checked and assigned, so the search covers the one
                           ' seeded.
                           f.chkTodos.Checked = True
                           f.btnAsignar.PerformClick()
                           ' Index 1 and the year pick the quarter that holds both receipts, whose
                           ' month the row reports as 04.
                           f.cboTrimestre.SelectedIndex = 1 : f.txtAño.Text = "2026"
                           f.btnBuscar.PerformClick()
                           Assert.True(1 = f.grdDetalle.RowCount, "detalle " & f.grdDetalle.RowCount & String.Join(" | ", r.Messages))
                           Dim linea = f.grdDetalle.Rows(0)
                           ' Worked row: the lowest price is 100 and the highest is 120. The net
                           ' purchase is 2×100 + 3×120 = 560, and the units are 2 + 3 = 5. The
                           ' minimum shows two decimals and the maximum none.
                           Assert.Equal("04/R" & n & "/100.00/120/560/5", String.Join("/", {"mes_reporte", "cum", "precio_minimo", "precio_maximo", "compra_neta", "total_unidades"}.Select(Function(c) CStr(linea.Cells(c).Value))))
                           Dim entidad = f.grdEntidad.Rows(0)                                      ' the seeded company: its NIT and check digit
                           Assert.Equal("900000001/2", CStr(entidad.Cells("numero_entidad").Value) & "/" & CStr(entidad.Cells("digito_verificacion").Value))
                           Assert.Equal("1", CStr(entidad.Cells("total_registros").Value))       ' one detail row
                           f.btnExportar.PerformClick()
                       End Sub)
        ' One Save dialog opens per file.
        Assert.Equal(2, guardados.Count)
        Assert.Contains("MEDCO20260630NI900000001", guardados(0))
        Assert.Contains("MEDEN20260630NI900000001", guardados(1))
        ' The detail file carries the article code.
        Assert.Contains("R" & n, IO.File.ReadAllText(archivos(0)))
        Assert.DoesNotContain("R" & n, IO.File.ReadAllText(archivos(1)))                   ' the entity file holds the entity row
        Assert.Contains("900000001", IO.File.ReadAllText(archivos(1)))
    End Sub
End Class
