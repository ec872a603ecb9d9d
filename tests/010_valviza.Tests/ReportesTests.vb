''' <summary>VAL-21..26: the report dialogs of the Reportes menu send their view's rows to the report viewer; invoicing also exports.</summary>
Public Class ReportesTests

    ''' <summary>Opens the report dialog from the menu, fills it, clicks the button and keeps every report shown; a file the
    ''' job asks to save is saved under the name it proposes and its path handed to guardado.</summary>
    Private Shared Function Imprimir(Of T As Form)(menu As String, llenar As Action(Of T), Optional boton As String = "btnImprimir", Optional guardado As Action(Of String) = Nothing) As List(Of ReportDocument)
        ' Stays empty if no report reaches the viewer; callers use Single, so they fail unless
        ' exactly one report was shown.
        Dim vistos As New List(Of ReportDocument)
        Ui.Run(Sub(a)
                   ' Dispatch order matters: the viewer goes first, then the save dialog (only
                   ' when guardado is given), then the form of type T; any other form gets False.
                   a.OnForm = Function(d)
                                  If TypeOf d Is frmReporteNet Then Return Reportes(vistos)(d)
                                  If guardado IsNot Nothing AndAlso d.Text.StartsWith("Guardar archivo") Then Return Guardar(d, guardado)
                                  If Not TypeOf d Is T Then Return False
                                  ' Filling is posted with BeginInvoke so that it runs after this
                                  ' handler has returned True, while the dialog is up.
                                  d.BeginInvoke(New Action(Sub()
                                                               Try
                                                                   llenar(DirectCast(d, T))
                                                                   Ui.Ctl(Of Button)(d, boton).PerformClick()
                                                               Finally
                                                                   d.Close()
                                                               End Try
                                                           End Sub))
                                  ' True marks the form as handled.
                                  Return True
                              End Function
                   ' The menu is clicked only after the handler is set, because the dialog opens
                   ' during this call.
                   Sesion.Menu(menu)
               End Sub, DialogResult.Yes)
        Return vistos
    End Function

    ''' <summary>The save dialog (Mono's file dialog): once it has listed its folder, the user clicks Save on the proposed name
    ''' in the program's folder.</summary>
    Private Shared Function Guardar(d As Form, guardado As Action(Of String)) As Boolean
        d.BeginInvoke(New Action(Sub()
                                     ' The dialog is expected to hold exactly one ListView, which
                                     ' shows the folder's files.
                                     Dim lista = d.Controls.OfType(Of ListView)().Single()
                                     ' Waits up to 10 seconds, in 100 ms steps, for the folder to
                                     ' list at least one item, then pauses 300 ms more before
                                     ' reading the name.
                                     Dim hasta = Now.AddSeconds(10)
                                     Do Until lista.Items.Count > 0 OrElse Now > hasta
                                         Ui.Pump(100)
                                     Loop
                                     Ui.Pump(300)
                                     ' The proposed name is taken from the one ComboBox whose text
                                     ' ends in ".xml".
                                     Dim nombre = d.Controls.OfType(Of ComboBox)().Single(Function(c) c.Text.EndsWith(".xml")).Text
                                     ' The path is the proposed name in the folder of the
                                     ' mdisysfacturacion assembly, so the test can read the file
                                     ' back and delete it later.
                                     guardado(Path.Combine(Path.GetDirectoryName(GetType(mdisysfacturacion).Assembly.Location), nombre))
                                     ' The button is found by its "Save" caption and must be
                                     ' unique.
                                     d.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Save").PerformClick()
                                 End Sub))
        ' True marks the save dialog as handled, whether or not the listing appeared within the 10
        ' seconds.
        Return True
    End Function

    Private Shared Sub PorCliente(f As Form, nit As String)
        ' Ticks the customer filter, then types the identification with focus moving to the
        ' checkbox.
        Ui.Ctl(Of CheckBox)(f, "chkCliente").Checked = True
        Tercero(Ui.Ctl(Of TextBox)(f, "txtIdentificacionCliente"), nit, Ui.Ctl(Of CheckBox)(f, "chkCliente"))
    End Sub

    Private Shared Sub PorNumero(f As Form, caja As String, n As Integer)
        Ui.Ctl(Of CheckBox)(f, "chkNumero" & caja).Checked = True
        ' Start box names differ by report: "Remision" gives txtNumeroRemisionInicio, "Factura"
        ' gives txtNumeroCotizacionInicial, and any other value v gives txtNumero + v + Inicial;
        ' searching with True includes nested controls.
        Dim inicial = f.Controls.Find("txtNumero" & If(caja = "Remision", "RemisionInicio", If(caja = "Factura", "CotizacionInicial", caja & "Inicial")), True).Single()
        ' End box: "Factura" again uses the Cotizacion name, for example txtNumeroCotizacionFinal.
        Dim final = f.Controls.Find("txtNumero" & If(caja = "Factura", "Cotizacion", caja) & "Final", True).Single()
        ' The range n to n + 1 covers the test's own document.
        inicial.Text = CStr(n) : final.Text = CStr(n + 1)
    End Sub

    Private Shared Function Filas(r As ReportDocument, columna As String) As List(Of String)
        ' Invariant culture keeps decimals with a point, so a price reads "1500.0000" on any
        ' machine.
        Return r.Rows.Cast(Of DataRow).Select(Function(x) Convert.ToString(x(columna), Globalization.CultureInfo.InvariantCulture)).ToList()
    End Function

    <Fact>
    Public Sub Cotizaciones_PorCliente()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), art = Articulo(n)
        RemisionTests.Cotizacion(n, cli, Cliente(n + 500000), art)
        Dim r = Imprimir(Of frmReporteCotizacion)("tsmReporteCotizacion", Sub(f)
                                                                                ' Selects the by-customer report and filters it to
                                                                                ' this test's customer, whose identification is "9"
                                                                                ' followed by n.
                                                                                Ui.Ctl(Of RadioButton)(f, "rbtCotizacionCliente").Checked = True
                                                                                PorCliente(f, "9" & n)
                                                                            End Sub).Single()
        Assert.EndsWith("\Reportes\Cotizacion_Cliente.rpt", r.FileName)
        Assert.Equal({CStr(n)}, Filas(r, "num_cotizacion"))
        ' The formula field's text keeps its quotes, because it is a string literal inside the
        ' formula.
        Assert.Equal("'COTIZACIÓN POR CLIENTE'", r.DataDefinition.FormulaFields("encabezado").Text)
    End Sub

    <Fact>
    Public Sub Pedidos_Listado()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), art = Articulo(n)
        ' The quote fixture also feeds the order list, which reads the same quote tables.
        RemisionTests.Cotizacion(n, cli, Cliente(n + 500000), art)
        Dim r = Imprimir(Of frmReporteCotizacionp)("tsmReportePedido", Sub(f)
                                                                             Ui.Ctl(Of RadioButton)(f, "rbtCotizacion").Checked = True
                                                                             PorNumero(f, "Cotizacion", n)
                                                                         End Sub).Single()
        Assert.EndsWith("\Reportes\Cotizacionp.rpt", r.FileName)
        Assert.Equal({art}, Filas(r, "cod_articulo"))
    End Sub

    <Fact>
    Public Sub Remisiones_Listado()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), art = Articulo(n)
        ' @p1 is reused, so the customer is also the seller of this remission.
        Ejecutar("INSERT INTO alm_remision_encabezado (num_remision, fec_remision, cod_ter_cliente, cod_ter_vendedor, det_remision, tip_remision, ide_usuario) VALUES (@p0, '20261201', @p1, @p1, 'R', 'R', 1)", CStr(n), cli)
        Ejecutar("INSERT INTO alm_remision_detalle (num_remision, cod_articulo, can_solicitada, can_atendida, val_articulo) VALUES (@p0, @p1, 3, 3, 1500)", CStr(n), art)
        Dim r = Imprimir(Of frmReporteRemision)("tsmReporteRemision", Sub(f)
                                                                            Ui.Ctl(Of RadioButton)(f, "rbtRemisiones").Checked = True
                                                                            PorNumero(f, "Remision", n)
                                                                        End Sub).Single()
        Assert.EndsWith("\Reportes\Remision.rpt", r.FileName)
        Assert.Equal({CStr(n)}, Filas(r, "num_remision"))
    End Sub

    <Fact>
    Public Sub Facturacion_ImprimeYExportaCsv()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), art = Articulo(n)
        Factura(n, cli, Cliente(n + 500000), art)
        Linea(n, art, 3, "LINEA 2")
        Linea(n, art, 4, "LINEA 3")
        Dim r = Imprimir(Of frmReporteFacturacion)("tsmReporteFacturacion", Sub(f)
                                                                                  Ui.Ctl(Of RadioButton)(f, "rbtFacturacion").Checked = True
                                                                                  PorNumero(f, "Factura", n)
                                                                              End Sub).Single()
        Assert.EndsWith("\Reportes\factura.rpt", r.FileName)
        ' One row for each of the three invoice lines, all sharing the invoice number.
        Assert.Equal({CStr(n), CStr(n), CStr(n)}, Filas(r, "num_factura"))
        ' Exportar csv, twice in a session: the file the user saves holds a row per invoice line (42 cells); the
        ' invoice's own fields (number, date, payment) only on its first line, "-" on the next ones
        Dim archivos As New List(Of String)
        ' The fill clicks btnplano and then Imprimir clicks it again as its button, so this one
        ' run exports twice.
        Imprimir(Of frmReporteFacturacion)("tsmReporteFacturacion", Sub(f)
                                                                          Ui.Ctl(Of RadioButton)(f, "rbtFacturacion").Checked = True
                                                                          PorNumero(f, "Factura", n)
                                                                          Ui.Ctl(Of Button)(f, "btnplano").PerformClick()
                                                                      End Sub, "btnplano", AddressOf archivos.Add)
        ' a later print in the session exports nothing, nor after Exportar csv with the by-customer choice (no file of its own)
        Dim listaDePrecios = Sub() Imprimir(Of frmReporteListaPrecio)("tsmReporteListaPrecio", Sub(f)
                                                                                                   Ui.Ctl(Of CheckBox)(f, "chkArticulo").Checked = True
                                                                                                   Tercero(Ui.Ctl(Of TextBox)(f, "txtCodigoArticulo"), art, Ui.Ctl(Of CheckBox)(f, "chkArticulo"))
                                                                                               End Sub, guardado:=AddressOf archivos.Add)
        listaDePrecios()
        Imprimir(Of frmReporteFacturacion)("tsmReporteFacturacion", Sub(f)
                                                                          Ui.Ctl(Of RadioButton)(f, "rbtFacturacionCliente").Checked = True
                                                                          PorNumero(f, "Factura", n)
                                                                      End Sub, "btnplano", AddressOf archivos.Add)
        listaDePrecios()
        ' Exactly two files: the two btnplano clicks on the invoicing report; the price-list
        ' prints and the by-customer export save none.
        Assert.Equal(2, archivos.Count)
        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        ' Reads the second export and skips the first two Row elements; ",0000" is stripped, so
        ' "2,0000" becomes "2".
        Dim lineas = XDocument.Parse(File.ReadAllText(archivos(1))).Descendants(ss + "Row").Skip(2).
            Select(Function(x) x.Elements(ss + "Cell").Select(Function(c) c.Value.Replace(",0000", "")).ToList()).ToList()
        ' The files are deleted before the assertions, so a failing check leaves no files behind.
        archivos.ForEach(AddressOf File.Delete)
        Assert.Equal({42, 42, 42}, lineas.Select(Function(x) x.Count))
        ' Column 0 is the number, 15 the payment, 18 the quantity and 21 the description; the
        ' first line has quantity 2, and the added lines have 3 and 4.
        Assert.Equal({CStr(n), "Contado", "2", "LINEA"}, {lineas(0)(0), lineas(0)(15), lineas(0)(18), lineas(0)(21)})
        Assert.Equal({"-", "-", "-", "3", "LINEA 2"}, {lineas(1)(0), lineas(1)(1), lineas(1)(15), lineas(1)(18), lineas(1)(21)})
        Assert.Equal({"-", "-", "-", "4", "LINEA 3"}, {lineas(2)(0), lineas(2)(1), lineas(2)(15), lineas(2)(18), lineas(2)(21)})
    End Sub

    <Fact>
    Public Sub Facturacion_PorMarca_SoloLaMarcaElegida()
        Sesion.Iniciar()
        ' The second article is not given the brand, so its invoice line must be filtered out.
        Dim n = Unico(), art = Articulo(n), otro = Articulo(n + 500000)
        Ejecutar("INSERT INTO alm_marca (cod_marca, nom_marca) VALUES (@p0, @p1)", "M" & n, "MARCA " & n)
        Ejecutar("UPDATE alm_articulo SET cod_marca=@p0 WHERE cod_articulo=@p1", "M" & n, art)
        Factura(n, Cliente(n), Cliente(n + 500000), art)
        Linea(n, otro, 3, "OTRA MARCA")
        Dim r = Imprimir(Of frmReporteFacturacion)("tsmReporteFacturacion", Sub(f)
                                                                                  Ui.Ctl(Of RadioButton)(f, "rbtFacturacionMarca").Checked = True
                                                                                  PorNumero(f, "Factura", n)
                                                                                  Ui.Ctl(Of CheckBox)(f, "chkMarca").Checked = True
                                                                                  ' The brand list is refreshed after the brand is
                                                                                  ' inserted by this test, so that the brand can be
                                                                                  ' found by name.
                                                                                  Ui.Ctl(Of Button)(f, "btnRefrescarMarcas").PerformClick()
                                                                                  Dim cbo = Ui.Ctl(Of ComboBox)(f, "cboMarca")
                                                                                  cbo.SelectedIndex = cbo.FindStringExact("MARCA " & n)
                                                                              End Sub).Single()
        Assert.EndsWith("\Reportes\Factura_Marca.rpt", r.FileName)
        ' Only the branded article survives the filter, even though the invoice has two lines.
        Assert.Equal({art}, Filas(r, "cod_articulo"))
    End Sub

    <Fact>
    Public Sub ListaDePrecios_DeUnArticulo()
        Sesion.Iniciar()
        Dim n = Unico(), art = Articulo(n)
        Dim r = Imprimir(Of frmReporteListaPrecio)("tsmReporteListaPrecio", Sub(f)
                                                                                  Ui.Ctl(Of CheckBox)(f, "chkArticulo").Checked = True
                                                                                  Tercero(Ui.Ctl(Of TextBox)(f, "txtCodigoArticulo"), art, Ui.Ctl(Of CheckBox)(f, "chkArticulo"))
                                                                              End Sub).Single()
        Assert.EndsWith("\Reportes\Lista_Precio.rpt", r.FileName)
        ' The price comes from the article as created, read with invariant formatting.
        Assert.Equal({"1500.0000"}, Filas(r, "pre_articulo"))
    End Sub

    <Fact>
    Public Sub Existencias_TarjetaKardexDeUnArticulo()
        Sesion.Iniciar()
        Dim n = Unico(), art = Articulo(n)
        ' A single kardex row, 2 units out with a balance of 48, is inserted directly so that the
        ' card has a known value.
        Ejecutar("INSERT INTO alm_kardex (cod_articulo, num_ingreso_egreso, num_movimiento, interno_externo, fec_movimiento, can_entrada, can_salida, val_unitario, can_existencia, val_promedio, det_movimiento) " &
                 "VALUES (@p0, '1', @p1, 'E', '20261201', 0, 2, 1000, 48, 1000, 'REMISION')", art, n)
        Dim r = Imprimir(Of frmReporteExistencias)("tsmReporteExistencias", Sub(f)
                                                                                  Ui.Ctl(Of RadioButton)(f, "rbtTarjetaKardex").Checked = True
                                                                                  Ui.Ctl(Of CheckBox)(f, "chkArticulo").Checked = True
                                                                                  ' The same article code is used as both the start
                                                                                  ' and the end of the range, so the card covers that
                                                                                  ' article alone.
                                                                                  Tercero(Ui.Ctl(Of TextBox)(f, "txtCodigoArticuloIncial"), art, Ui.Ctl(Of CheckBox)(f, "chkArticulo"))
                                                                                  Tercero(Ui.Ctl(Of TextBox)(f, "txtCodigoArticuloFinal"), art, Ui.Ctl(Of CheckBox)(f, "chkArticulo"))
                                                                              End Sub).Single()
        Assert.EndsWith("\Reportes\Tarjeta_Kardex.rpt", r.FileName)
        Assert.Equal({"48.0000"}, Filas(r, "can_existencia"))
    End Sub
End Class
