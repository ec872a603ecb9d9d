''' <summary>VAL-06/07: a remission of a quote takes the stock out and closes the quote, and is found again; voiding it marks it E.</summary>
Public Class RemisionTests

    ''' <summary>Quote number q of customer cli by seller ven: 4 units of article art at 1500.</summary>
    Friend Shared Sub Cotizacion(q As Integer, cli As String, ven As String, art As String)
        ' Fixed date, 30 days validity, cash payment 'C' and state 'S'; det_cotizacion is
        ' "COTIZACION q", so each quote stays distinguishable by its number.
        Ejecutar("INSERT INTO alm_cotizacion_encabezado (num_cotizacion, fec_cotizacion, vig_cotizacion, cod_ter_cliente, cod_ter_vendedor, for_pago, dia_credito, tie_entrega, det_cotizacion, ide_usuario, obs_tiempo_entrega, est_cotizacion) " &
                 "VALUES (@p0, '20261201', '30', @p1, @p2, 'C', '0', '0', @p3, 1, '', 'S')", CStr(q), cli, ven, "COTIZACION " & q)
        ' A single line of 4 units at 1500 with VAT 19 and no discount; the remission test serves
        ' all 4 of them.
        Ejecutar("INSERT INTO alm_cotizacion_detalle (num_cotizacion, cod_articulo, can_articulo, val_articulo, iva_articulo, des_articulo, descripcion) VALUES (@p0, @p1, 4, 1500, 19, 0, 'LINEA')", CStr(q), art)
    End Sub

    <Fact>
    Public Sub Remision_DeUnaCotizacionDescargaExistenciasYSeAnula()
        Sesion.Iniciar()
        ' The article is created with 50, so the stock assertions of 46 and 47 below are 50 less
        ' the 4 and 3 units taken out.
        Dim n = Unico(), cli = Cliente(n), ven = Cliente(n + 500000), art = Articulo(n, 50)
        Cotizacion(n, cli, ven, art)
        Dim numero As String = ""
        Dim vistos As New List(Of ReportDocument)
        Ui.Run(Sub(a)
                   Menu("tsmRemision")
                   Dim f = Frm.frmMovimientosRemision
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   ' Picks the second remission type, which is stored as tip_remision 'C' in the
                   ' check below.
                   f.cboTipoRemision.SelectedIndex = 1
                   ' Focus enters the quote box and then moves to txtObservacion before the
                   ' customer name is checked, so the typed number is followed by a focus change.
                   Ui.Focus(f.txtNumeroCotizacion)
                   f.txtNumeroCotizacion.Text = CStr(n)
                   Ui.Focus(f.txtObservacion)
                   Assert.Equal("CLIENTE " & n, f.txtCliente.Text)
                   ' Serves all 4 quoted units, which is what moves the quote out of state 'S'.
                   Celda(f.dgvDatos, 0, "can_atendida", "4")
                   Ui.Item(f, "tsmGuardar").PerformClick()
                   Ui.Pump()
                   numero = f.txtNumeroRemision.Text
                   a.OnForm = Reportes(vistos)
                   Ui.Item(f, "tsmImprimir").PerformClick()
                   Ui.Pump()
                   ' Buscar asks for the number in an input box and loads the remission again
                   a.OnForm = Entrada(numero)
                   Ui.Item(f, "tsmBuscar").PerformClick()
                   Ui.Pump()
                   Assert.Equal("CLIENTE " & n, f.txtCliente.Text)
                   Assert.Equal(art, f.dgvDatos.Rows(0).Cells("cod_articulo").Value)
               End Sub, DialogResult.Yes)
        Assert.Equal(cli & "/" & n & "/C", Valor("SELECT CONCAT(cod_ter_cliente, '/', num_cotizacion, '/', tip_remision) FROM alm_remision_encabezado WHERE num_remision=@p0", numero))
        Assert.Equal("4.0000", Valor("SELECT can_atendida FROM alm_remision_detalle WHERE num_remision=@p0 AND cod_articulo=@p1", numero, art))
        ' The article's stock and the kardex balance written for this remission must both read 46,
        ' that is 50 minus 4.
        Assert.Equal("46.0000", Valor("SELECT can_articulo FROM alm_articulo WHERE cod_articulo=@p0", art))
        Assert.Equal("46.0000", Valor("SELECT can_existencia FROM alm_kardex WHERE cod_articulo=@p0 AND num_ingreso_egreso=@p1", art, numero))
        ' The served quote goes from 'S' to 'N'.
        Assert.Equal("N", Valor("SELECT est_cotizacion FROM alm_cotizacion_encabezado WHERE num_cotizacion=@p0", CStr(n)))
        Assert.EndsWith("\Reportes\Remision.rpt", vistos.Single().FileName)

        ' VAL-07: the void form (the main form's menu) finds the remission by its number and marks it E
        Ui.Run(Sub(a)
                   ' The void dialog's handler is installed before the menu click, so it is
                   ' already in place when the dialog opens.
                   a.OnForm = Dialogo(Of frmMovimientosremicionEliminar)(Sub(d)
                                                                             Ui.Focus(d.txtNumeroFactura)
                                                                             d.txtNumeroFactura.Text = numero
                                                                             ' Focus leaves the number box before the customer
                                                                             ' name is read, mirroring the focus moves of the
                                                                             ' remission form.
                                                                             Ui.Focus(d.txtDetalleAnula)
                                                                             Assert.Equal("CLIENTE " & n, d.txtCliente.Text)
                                                                             d.txtDetalleAnula.Text = "ERROR DE DIGITACION"
                                                                             d.btnGuardar.PerformClick()
                                                                             ' The dialog is closed after saving so that the run
                                                                             ' does not stay blocked on it.
                                                                             d.Close()
                                                                         End Sub)
                   Menu("tsmEliminarRemision")
               End Sub, DialogResult.Yes)
        ' Voiding overwrites tip_remision, so the 'C' type is replaced by 'E'.
        Assert.Equal("E", Valor("SELECT tip_remision FROM alm_remision_encabezado WHERE num_remision=@p0", numero))
    End Sub

    <Fact>
    Public Sub RemisionDirecta_ElKardexSacaLaCantidadAtendida()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), ven = Cliente(n + 500000), art = Articulo(n, 50)
        Dim numero As String = ""
        Ui.Run(Sub(a)
                   Menu("tsmRemision")
                   Dim f = Frm.frmMovimientosRemision
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   ' A direct remission has no quote, so the customer and the seller are typed by
                   ' hand, each followed by a focus move to the next box.
                   Tercero(f.txtIdentificacionCliente, "9" & n, f.txtIdentificacionElabora)
                   Tercero(f.txtIdentificacionElabora, "9" & (n + 500000), f.txtObservacion)
                   Celda(f.dgvDatos, 0, "cod_articulo", art)
                   Celda(f.dgvDatos, 0, "can_atendida", "3")
                   Ui.Item(f, "tsmGuardar").PerformClick()
                   Ui.Pump()
                   numero = f.txtNumeroRemision.Text
               End Sub, DialogResult.Yes)
        ' The kardex row for this remission records 3 out and a balance of 47, that is 50 minus 3.
        Assert.Equal("3.0000/47.0000", Valor("SELECT CONCAT(can_salida, '/', can_existencia) FROM alm_kardex WHERE cod_articulo=@p0 AND num_ingreso_egreso=@p1", art, numero))
    End Sub
End Class
