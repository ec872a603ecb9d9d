''' <summary>ALM-07 Lista de materiales (bill of materials) and ALM-06 Ordenes de producción.</summary>
Public Class ManufacturaTests
    ''' <summary>A product and two components (10 units each at an average cost of 100).</summary>
    Friend Shared Sub Articulos(n As Integer)
        ' ArticulosTests.Catalogos(n) runs before the article inserts. Those inserts name the
        ' subgroup "A" & n & "01", which is built from the same suffix n.
        ArticulosTests.Catalogos(n)
        ' Creates three articles: "P" & n is the product, and "M" & n and "N" & n are its
        ' components. Each starts with 10 units at 100, and the order tests' expected stocks and
        ' totals are worked from those figures.
        For Each c In {"P", "M", "N"}
            ' Each row sets both val_promedio and val_articulo to 100. This is the unit cost
            ' behind the order test's 4 × 100 + 6 × 100 = 1000 journal total.
            Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo, can_articulo, val_promedio, val_articulo, iva_articulo) VALUES (@p0, @p1, @p2, 'C', 10, 100, 100, 0)", c & n, "ARTICULO " & c & n, "A" & n & "01")
        Next
    End Sub

    <Fact>
    Public Sub ListaDeMateriales_GuardaLosComponentesDelProducto()
        Sesion.Iniciar()
        ' n is the suffix on every code and name this test creates, and the final queries filter
        ' by those codes.
        Dim n = Unico()
        Articulos(n)
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmlistamateriales)
                           ' Nuevo clears the form for a new list before any field is filled.
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           f.txtcodigoproducto.Text = "P" & n
                           ' Typing the product code is expected to fill txtproducto with the
                           ' product's name, so a wrong lookup fails here rather than at Guardar.
                           Assert.Equal("ARTICULO P" & n, f.txtproducto.Text)
                           ' The validity dates are typed as dd/MM/yyyy and cover all of 2026.
                           f.mskFecha.Text = "01/01/2026" : f.mskfechahasta.Text = "31/12/2026"
                           f.txtsecuencia.Text = "1" : f.txtredondeo.Text = "0" : f.txteficiencia.Text = "100"
                           Dim g = f.dgvDetalle
                           ' Row 0 takes component M with 2 units and row 1 takes N with 3 units.
                           ' These are the quantities the last assertion reads back as
                           ' "M…:2,N…:3".
                           For Each c In {New With {.fila = 0, .cod = "M", .can = 2}, New With {.fila = 1, .cod = "N", .can = 3}}
                               ' CurrentCell is moved first so the handler sees the same current
                               ' cell a user's edit would leave.
                               g.CurrentCell = g.Rows(c.fila).Cells("cod_articulo")
                               g.CurrentCell.Value = c.cod & n
                               ' Setting a cell's Value from code does not raise CellEndEdit, so
                               ' the form's handler is invoked by hand with the column index and
                               ' row of the edited cell.
                               Ui.Invoke(f, "dgvDetalle_CellEndEdit", g, New DataGridViewCellEventArgs(g.Columns("cod_articulo").Index, c.fila))
                               ' After the code edit, the handler is expected to look up the
                               ' article and write its name into nom_articulo.
                               Assert.Equal("ARTICULO " & c.cod & n, CStr(g.Rows(c.fila).Cells("nom_articulo").Value))
                               For Each col In {"can_articulo", "val_articulo"}
                                   g.CurrentCell = g.Rows(c.fila).Cells(col)
                                   ' can_articulo gets the row's quantity (2 or 3), and
                                   ' val_articulo always gets 100.
                                   g.CurrentCell.Value = If(col = "can_articulo", c.can, 100)
                                   ' The handler runs after each cell, just as it does after the
                                   ' code cell.
                                   Ui.Invoke(f, "dgvDetalle_CellEndEdit", g, New DataGridViewCellEventArgs(g.Columns(col).Index, c.fila))
                               Next
                               ' The line dates are written straight into the cells with no
                               ' handler call.
                               g.Rows(c.fila).Cells("fec_desde").Value = "01/01/2026" : g.Rows(c.fila).Cells("fec_hasta").Value = "31/12/2026"
                           Next
                           Ui.Item(f, "tsmGuardar").PerformClick()
                       End Sub, DialogResult.Yes)
        Assert.Contains("La lista de manofactura se registro con éxito.", a.Messages)
        ' fabrica IN ('S', 'N') counts the header whichever of the two flags the save wrote, and
        ' exactly one header is expected for the product.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM alm_lista_encabezado WHERE cod_producto=@p0 AND fabrica IN ('S', 'N')", "P" & n))
        ' GROUP_CONCAT ordered by code, with ROUND, turns the stored detail into "M…:2,N…:3"
        ' whatever decimals the column holds.
        Assert.Equal("M" & n & ":2,N" & n & ":3", Valor("SELECT GROUP_CONCAT(CONCAT(cod_articulo, ':', ROUND(can_articulo)) ORDER BY cod_articulo) FROM alm_lista_detalle WHERE cod_producto=@p0", "P" & n))
    End Sub

    ''' <summary>Eliminar fila on the grid's empty last row (the one for a new line) leaves the grid as it is.</summary>
    <Fact>
    Public Sub ListaDeMateriales_EliminarLaFilaVaciaNoFalla()
        Sesion.Iniciar()
        Ui.Run(Sub()
                   Dim f = Abrir(Frm.frmlistamateriales)
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Dim g = f.dgvDetalle
                   ' The last row is the grid's empty row for a new line, and it becomes the
                   ' current cell before the delete.
                   g.CurrentCell = g.Rows(g.RowCount - 1).Cells("cod_articulo")
                   Dim filas = g.RowCount
                   ' The menu handler is called directly with its own item as sender. It must
                   ' leave RowCount unchanged.
                   f.tsmEliminarFila_Click(f.tsmEliminarFila, EventArgs.Empty)
                   Assert.Equal(filas, g.RowCount)
               End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>An order for 2 products issues the components of its bill of materials (2 x 2 and 2 x 3 units at 100)
    ''' to the kardex, takes the product in at their cost (1000 / 2 = 500 each) and posts the issue.</summary>
    <Fact>
    Public Sub OrdenDeProduccion_ConsumeLaListaYEntraElProducto()
        Sesion.Iniciar()
        ' The NIT is n followed by "5", and the tercero row below gets it.
        Dim n = Unico(), nit = CStr(n) & "5"
        Articulos(n)
        ' One list header covers 2026 for product P. Dates are stored as yyyyMMdd strings.
        Ejecutar("INSERT INTO alm_lista_encabezado (cod_producto, fec_desde, fec_hasta, año) VALUES (@p0, '20260101', '20261231', 2026)", "P" & n)
        ' Per product, the list uses 2 units of M and 3 of N, each at 100.
        Ejecutar("INSERT INTO alm_lista_detalle (cod_producto, cod_articulo, des_articulo, can_articulo, val_articulo) VALUES (@p0, @p1, @p2, 2, 100), (@p3, @p4, @p5, 3, 100)", "P" & n, "M" & n, "ARTICULO M" & n, "P" & n, "N" & n, "ARTICULO N" & n)
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter, dir_ter) VALUES (@p0, @p1, @p2, 'CALLE 3')", CStr(n), nit, "PLANTA " & n)
        ' This issue type has afecta_contabilidad 'S', and the test later expects a CDC journal
        ' entry for the issue. The fractional test uses 'N' and checks only kardex and stock.
        Ejecutar("INSERT INTO alm_orden_egreso_tipo (cod_tipo_egreso, nom_tipo_egreso, interno_externo, afecta_contabilidad) VALUES (@p0, 'Orden de Produccion', 'E', 'S')", CStr(n))        ' the type the form lists
        ' The accounting mapping is keyed on the product P with this issue type: debit 6135 and
        ' credit 1435 in both the local and NIIF columns.
        Ejecutar("INSERT INTO alm_articulo_orden_egreso_tipo_contabilidad (ide_registro, cod_articulo, cod_tipo_egreso, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta, debito_codigo_niif, debito_cuenta_niif, credito_codigo_niif, credito_cuenta_niif) VALUES (@p0, @p1, @p2, '6135', 'COMERCIO AL POR MAYOR Y AL POR MENOR', '1435', 'MERCANCIAS NO FABRICADAS POR LA EMPRESA', '6135', 'COMERCIO AL POR MAYOR Y AL POR MENOR', '1435', 'MERCANCIAS NO FABRICADAS POR LA EMPRESA')", CStr(n), "P" & n, CStr(n))
        Dim a = Producir(n, nit, "PRODUCCION DE PRUEBA " & n, Sub(f, ans)
                                                                   Assert.Equal("PLANTA " & n, f.txtTercero.Text)
                                                                   Assert.Equal("ARTICULO P" & n, f.txtArticulo.Text)
                                                                   ' After Asignar, the grid should hold one row per
                                                                   ' component of the list (2). The failure text lists
                                                                   ' the messages gathered so far.
                                                                   Assert.True(2 = f.dgvDetalle.RowCount, "filas " & f.dgvDetalle.RowCount & ": " & String.Join(" | ", ans.Messages))
                                                               End Sub)
        Assert.Contains("La orden de egreso se registro con éxito.", a.Messages)
        Dim num = Valor("SELECT num_egreso FROM alm_orden_egreso_encabezado WHERE det_egreso=@p0", "PRODUCCION DE PRUEBA " & n)
        Assert.True(num <> "", String.Join(" | ", a.Messages))
        ' For 2 products the issue holds 2 × 2 = 4 of M and 2 × 3 = 6 of N.
        Assert.Equal("M" & n & ":4,N" & n & ":6", Valor("SELECT GROUP_CONCAT(CONCAT(cod_articulo, ':', ROUND(can_articulo)) ORDER BY cod_articulo) FROM alm_orden_egreso_detalle WHERE num_egreso=@p0", num))
        ' Stocks expected after the order: M 10 − 4 = 6 and N 10 − 6 = 4. P goes to 10 + 2 = 12
        ' with val_promedio 500, which is 1000 of component cost over 2 units.
        Assert.Equal("M" & n & ":6,N" & n & ":4,P" & n & ":12/500", Valor("SELECT GROUP_CONCAT(CONCAT(cod_articulo, ':', ROUND(can_articulo), IF(cod_articulo LIKE 'P%', CONCAT('/', ROUND(val_promedio)), '')) ORDER BY cod_articulo) FROM alm_articulo WHERE cod_articulo IN (@p0, @p1, @p2)", "M" & n, "N" & n, "P" & n))
        ' The product's kardex line is labelled 'I' when interno_externo is 'I'; the others use
        ' the code's first letter. Each line is units moved over units on hand: M 4/6, N 6/4, and
        ' the product's entry 2/12.
        Assert.Equal("M:4/6,N:6/4,I:2/12", Valor("SELECT GROUP_CONCAT(CONCAT(IF(interno_externo = 'I', 'I', LEFT(cod_articulo, 1)), ':', ROUND(can_entrada + can_salida), '/', ROUND(can_existencia)) ORDER BY cod_articulo) FROM alm_kardex WHERE num_ingreso_egreso=@p0 AND cod_articulo IN (@p1, @p2, @p3)", num, "M" & n, "N" & n, "P" & n))
        Dim enc = Valor("SELECT id_enc FROM con_encabezado_movimiento WHERE num_orden_egreso=@p0 AND cod_tmc='CDC'", num)
        Assert.NotEqual("", enc)
        ' Debit on 6135 and credit on 1435 must both equal the component cost 4 × 100 + 6 × 100 =
        ' 1000.
        Assert.Equal("1000/1000", Valor("SELECT CONCAT(ROUND(SUM(CASE WHEN cod_cue='6135' THEN deb_det END)), '/', ROUND(SUM(CASE WHEN cod_cue='1435' THEN cre_det END))) FROM con_detalle_movimiento WHERE id_enc=@p0", enc))
    End Sub

    ''' <summary>A bill of materials in fractions (1.25 units of M a product): an order for 2 issues 2.5 of M's 10 units
    ''' and leaves 7.5, in the kardex and in the stock.</summary>
    <Fact>
    Public Sub OrdenDeProduccion_ConsumeCantidadesFraccionarias()
        Sesion.Iniciar()
        Dim n = Unico(), nit = CStr(n) & "5"
        Articulos(n)
        Ejecutar("INSERT INTO alm_lista_encabezado (cod_producto, fec_desde, fec_hasta, año) VALUES (@p0, '20260101', '20261231', 2026)", "P" & n)
        ' 1.25 units of M go into each product, so 2 products need 2.5.
        Ejecutar("INSERT INTO alm_lista_detalle (cod_producto, cod_articulo, des_articulo, can_articulo, val_articulo) VALUES (@p0, @p1, @p2, 1.25, 100)", "P" & n, "M" & n, "ARTICULO M" & n)
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter, dir_ter) VALUES (@p0, @p1, @p2, 'CALLE 3')", CStr(n), nit, "PLANTA " & n)
        ' This type has afecta_contabilidad 'N' and gets no accounting-mapping row.
        Ejecutar("INSERT INTO alm_orden_egreso_tipo (cod_tipo_egreso, nom_tipo_egreso, interno_externo, afecta_contabilidad) VALUES (@p0, 'Orden de Produccion', 'E', 'N')", CStr(n))
        Dim a = Producir(n, nit, "PRODUCCION FRACCIONARIA " & n)
        Dim num = Valor("SELECT num_egreso FROM alm_orden_egreso_encabezado WHERE det_egreso=@p0", "PRODUCCION FRACCIONARIA " & n)
        Assert.True(num <> "", String.Join(" | ", a.Messages))
        ' ROUND to one decimal keeps the fraction visible. The kardex issue is 2.5, and both its
        ' on-hand column and the article's stock are 10 − 2.5 = 7.5.
        Assert.Equal("2.5/7.5/7.5", Valor("SELECT CONCAT(ROUND(k.can_salida, 1), '/', ROUND(k.can_existencia, 1), '/', ROUND(a.can_articulo, 1)) FROM alm_kardex k JOIN alm_articulo a ON a.cod_articulo = k.cod_articulo WHERE k.num_ingreso_egreso=@p0 AND k.cod_articulo=@p1", num, "M" & n))
    End Sub

    ''' <summary>Orden de producción › Nuevo: 2 units of P{n} for the plant of NIT nit, by the issue type n, then Guardar;
    ''' Revisar checks the filled form before it is saved.</summary>
    Private Shared Function Producir(n As Integer, nit As String, Observacion As String, Optional Revisar As Action(Of frmOrdenfabricacion, DialogAnswerer) = Nothing) As DialogAnswerer
        Return Ui.Run(Sub(ans)
                          Dim f = Abrir(Frm.frmOrdenfabricacion)
                          Ui.Item(f, "tsmNuevo").PerformClick()
                          ' The type is matched on ItemData against n instead of on its text.
                          ' Every production type these tests insert has the same name, 'Orden de
                          ' Produccion', so a text match could pick another run's type.
                          For i = 0 To f.cboTipoEgreso.Items.Count - 1
                              If CStr(CObj(f.cboTipoEgreso.Items(i)).ItemData) = CStr(n) Then f.cboTipoEgreso.SelectedIndex = i
                          Next
                          ' Typing the NIT lets the form fill txtTercero, which Revisar checks in
                          ' the first order test.
                          f.txtIdentificacionTercero.Text = nit
                          f.txtObservacion.Text = Observacion
                          f.txtCodigoArticulo.Text = "P" & n
                          f.txtcan_articulo.Text = "2"
                          ' Walks up from btnAsignar to the TabPage holding it, then selects that
                          ' page.
                          Dim pagina As Control = f.btnAsignar
                          Do Until TypeOf pagina Is TabPage : pagina = pagina.Parent : Loop
                          f.tabEgreso.SelectedTab = DirectCast(pagina, TabPage)     ' the articles' tab
                          ' Asignar takes product P and quantity 2 and is expected to fill the
                          ' detail grid from P's list.
                          f.btnAsignar.PerformClick()
                          If Revisar IsNot Nothing Then Revisar(f, ans)
                          Ui.Item(f, "tsmGuardar").PerformClick()
                          ' The pump after Guardar lets any work the save queued run before the
                          ' caller queries the database.
                          Ui.Pump()
                      End Sub, DialogResult.Yes)
    End Function
End Class
