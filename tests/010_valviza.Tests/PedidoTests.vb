''' <summary>VAL-05: a sales order of a cash invoicing type is saved, posts its FVE voucher (debits = credits) and is printed.</summary>
Public Class PedidoTests
    ''' <summary>A new cash-invoicing order valid 15 days, for customer 9n and seller 9(n+500000), as the user opens and heads it.</summary>
    Private Shared Function NuevoPedido(n As Integer) As frmMovimientosCotizacionp
        ' Opens the order form through the main menu's "tsmPedido" item, then starts a blank order
        ' with "tsmNuevo" before any field is filled.
        Menu("tsmPedido")
        Dim f = Frm.frmMovimientosCotizacionp
        Ui.Item(f, "tsmNuevo").PerformClick()
        ' FindStringExact returns -1 when the text is not in the list, so a missing invoicing type
        ' leaves the combo with no selection instead of failing at this step.
        f.cboTipoEgreso.SelectedIndex = f.cboTipoEgreso.FindStringExact("FACTURACION ARTICULOS CONTADO")
        f.txtVigencia.Text = "15"
        ' Identifications are "9" followed by the number: n = 42 gives customer "942" and seller
        ' "9500042", so the two never collide for the same n.
        Tercero(f.txtIdentificacionCliente, "9" & n, f.txtObservacion)
        Tercero(f.txtIdentificacionElabora, "9" & (n + 500000), f.txtObservacion)
        Return f
    End Function

    <Fact>
    Public Sub Pedido_SeGuardaYAfectaLaContabilidadFVE()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), vendedor = Cliente(n + 500000), art = Articulo(n)
        ' the link as the link forms leave it: no NIIF accounts named, the discount and cost accounts empty
        Ejecutar("INSERT INTO alm_articulo_orden_egreso_tipo_contabilidad (cod_articulo, cod_tipo_egreso, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta, codigo_cuenta_iva, nombre_cuenta_iva, " &
                 "codigo_cuenta_desc, nombre_cuenta_desc, codigo_cuenta_costo, nombre_cuenta_costo) " &
                 "VALUES (@p0, 'FAC', '110505', 'CAJA GENERAL', '413505', 'VENTA DE MERCANCIAS', '2408', 'IVA POR PAGAR', '', '', '', '')", art)
        ' The FVE counter is read before the save, because the voucher the save posts is expected
        ' to carry the next number, fve + 1.
        Dim fve = CInt(Valor("SELECT con_tmc FROM con_tipo_movimiento WHERE cod_tmc='FVE'"))
        Dim numero As String = ""
        ' Collects every report document the viewer is given; Single later requires exactly one
        ' print.
        Dim vistos As New List(Of ReportDocument)
        Ui.Run(Sub(a)
                   Dim f = NuevoPedido(n)
                   f.txtObservacion.Text = "PEDIDO " & n
                   Celda(f.dgvDatos, 0, "cod_articulo", art)
                   Celda(f.dgvDatos, 0, "can_articulo", "2")
                   Ui.Item(f, "tsmGuardar").PerformClick()
                   Ui.Pump()
                   ' The order number is only known after the save, and it is the key for the
                   ' header, detail and voucher queries below.
                   numero = f.txtNumeroCotizacion.Text
                   ' The report handler is installed after the save, so only the Imprimir click
                   ' feeds vistos.
                   a.OnForm = Reportes(vistos)
                   Ui.Item(f, "tsmImprimir").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        Assert.EndsWith("\Reportes\Cotizacionp.rpt", vistos.Single().FileName)
        ' for_pago must come back as 'C', the cash code, even though the test only picked the
        ' invoicing type.
        Assert.Equal(cli & "/C/PEDIDO " & n, Valor("SELECT CONCAT(cod_ter_cliente, '/', for_pago, '/', det_cotizacion) FROM alm_cotizacion_encabezado WHERE num_cotizacion=@p0", numero))
        ' Quantities are stored with four decimals, so the typed "2" reads back as 2.0000.
        Assert.Equal(art & "/2.0000", Valor("SELECT CONCAT(cod_articulo, '/', can_articulo) FROM alm_cotizacion_detalle WHERE num_cotizacion=@p0", numero))
        Dim voucher = CStr(fve + 1)
        ' The voucher is tied to the order through num_orden_egreso, so this also proves which
        ' order posted it.
        Assert.Equal(cli, Valor("SELECT cod_ter FROM con_encabezado_movimiento WHERE cod_tmc='FVE' AND num_enc=@p0 AND num_orden_egreso=@p1", voucher, numero))
        ' 2 x 1500 = 3000 to sales, 570 VAT, 3570 to cash
        Assert.Equal("3570.00/3570.00", Valor("SELECT CONCAT(ROUND(SUM(d.deb_det), 2), '/', ROUND(SUM(d.cre_det), 2)) FROM con_detalle_movimiento d INNER JOIN con_encabezado_movimiento e ON d.id_enc = e.id_enc WHERE e.cod_tmc='FVE' AND e.num_enc=@p0", voucher))
        ' Only the sales-account credit is checked, so the VAT credit to 2408 cannot hide inside
        ' the 3000.
        Assert.Equal("3000.00", Valor("SELECT ROUND(cre_det, 2) FROM con_detalle_movimiento d INNER JOIN con_encabezado_movimiento e ON d.id_enc = e.id_enc WHERE e.cod_tmc='FVE' AND e.num_enc=@p0 AND d.cod_cue='413505'", voucher))
    End Sub

    ''' <summary>A customer without a sub-account under a third-party account gets one, kept in both books (the company keeps NIIF).</summary>
    <Fact>
    Public Sub Pedido_CreaLaSubcuentaDelClienteEnAmbasNormas()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), vendedor = Cliente(n + 500000), art = Articulo(n)
        ' the sale is debited to the customers' account 130505, which keeps a sub-account per customer
        Ejecutar("INSERT INTO alm_articulo_orden_egreso_tipo_contabilidad (cod_articulo, cod_tipo_egreso, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta, codigo_cuenta_iva, nombre_cuenta_iva, " &
                 "codigo_cuenta_desc, nombre_cuenta_desc, codigo_cuenta_costo, nombre_cuenta_costo) " &
                 "VALUES (@p0, 'FAC', '130505', 'CLIENTES NACIONALES', '413505', 'VENTA DE MERCANCIAS', '2408', 'IVA POR PAGAR', '', '', '', '')", art)
        Ui.Run(Sub()
                   Dim f = NuevoPedido(n)
                   ' No quantity is typed, because this test checks only the customer's
                   ' sub-account and not any amount.
                   Celda(f.dgvDatos, 0, "cod_articulo", art)
                   Ui.Item(f, "tsmGuardar").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        ' The sub-account row must carry "CLIENTE n" as its name, with both niif and tradicional
        ' set to 'S', for the year in Anno.
        Assert.Equal("CLIENTE " & n & "/S/S", Valor("SELECT CONCAT(nom_cue, '/', niif, '/', tradicional) FROM contabilidad WHERE cod_cue='130505' AND cod_ter=@p0 AND anno_con=@p1", cli, Anno))
    End Sub

    ''' <summary>An order found again and modified with another customer is saved with that customer.</summary>
    <Fact>
    Public Sub Pedido_ModificadoConOtroClienteGuardaEseCliente()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), otro = Cliente(n + 250000), vendedor = Cliente(n + 500000), art = Articulo(n)
        ' The order number is n itself, because the order is inserted directly rather than saved
        ' through the form.
        Dim numero = CStr(n)
        ' The date is stored as a yyyyMMdd string of today, and est_cotizacion 'S' is the state
        ' the inserted order starts in.
        Ejecutar("INSERT INTO alm_cotizacion_encabezado (num_cotizacion, fec_cotizacion, vig_cotizacion, cod_ter_cliente, cod_ter_vendedor, for_pago, dia_credito, tie_entrega, det_cotizacion, ide_usuario, obs_tiempo_entrega, est_cotizacion) " &
                 "VALUES (@p0, @p1, '15', @p2, @p3, 'C', '0', '0', @p4, 1, '', 'S')", numero, Today.ToString("yyyyMMdd"), cli, vendedor, "PEDIDO " & n)
        Ejecutar("INSERT INTO alm_cotizacion_detalle (num_cotizacion, cod_articulo, can_articulo, val_articulo, iva_articulo, des_articulo, descripcion) VALUES (@p0, @p1, 2, 1500, 19, 0, '')", numero, art)
        Ui.Run(Sub(a)
                   Menu("tsmPedido")
                   Dim f = Frm.frmMovimientosCotizacionp
                   ' Buscar asks for a number, and this handler answers it with the inserted
                   ' order's number.
                   a.OnForm = Entrada(numero)
                   Ui.Item(f, "tsmBuscar").PerformClick()
                   Ui.Pump()
                   Ui.Item(f, "tsmModificar").PerformClick()
                   ' n + 250000 gives a third identification, distinct from the customer (n) and
                   ' the seller (n + 500000).
                   Tercero(f.txtIdentificacionCliente, "9" & (n + 250000), f.txtObservacion)
                   Ui.Item(f, "tsmGuardar").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        Assert.Equal(otro, Valor("SELECT cod_ter_cliente FROM alm_cotizacion_encabezado WHERE num_cotizacion=@p0", numero))
    End Sub
End Class
