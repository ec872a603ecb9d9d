''' <summary>VAL-04: a new quote is saved with its lines and the next number, printed, found again and modified.</summary>
Public Class CotizacionTests
    <Fact>
    Public Sub Cotizacion_SeGuardaConSusLineasYSeImprime()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), vendedor = Cliente(n + 500000), art = Articulo(n)
        Dim siguiente = CInt(Valor("SELECT num_cotizacion FROM alm_configuracion")) + 1
        Dim vistos As New List(Of ReportDocument)
        Dim numero As String = ""
        Ui.Run(Sub(a)
                   Menu("tsmCotizacion")
                   Dim f = Frm.frmMovimientosCotizacion
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   f.txtVigencia.Text = "30"
                   Tercero(f.txtIdentificacionCliente, "9" & n, f.txtObservacion)
                   Tercero(f.txtIdentificacionElabora, "9" & (n + 500000), f.txtObservacion)
                   f.txtObservacion.Text = "COTIZACION " & n
                   Celda(f.dgvDatos, 0, "cod_articulo", art)
                   Celda(f.dgvDatos, 0, "can_articulo", "3")
                   Ui.Item(f, "tsmGuardar").PerformClick()
                   Ui.Pump()
                   numero = f.txtNumeroCotizacion.Text
                   a.OnForm = Reportes(vistos)
                   Ui.Invoke(f, "Imprimir")
                   Ui.Pump()
                   ' found again by its number (Buscar) and modified: 5 units
                   a.OnForm = Entrada(numero)
                   Ui.Item(f, "tsmBuscar").PerformClick()
                   Ui.Pump()
                   Assert.Equal("CLIENTE " & n, f.txtCliente.Text)
                   Ui.Item(f, "tsmModificar").PerformClick()
                   Celda(f.dgvDatos, 0, "can_articulo", "5")
                   Ui.Item(f, "tsmGuardar").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        Assert.Equal(CStr(siguiente), numero)
        Assert.Equal(CStr(siguiente), Valor("SELECT num_cotizacion FROM alm_configuracion"))
        Assert.Equal(cli & "/" & vendedor & "/COTIZACION " & n & "/S",
                     Valor("SELECT CONCAT(cod_ter_cliente, '/', cod_ter_vendedor, '/', det_cotizacion, '/', est_cotizacion) FROM alm_cotizacion_encabezado WHERE num_cotizacion=@p0", numero))
        Assert.Equal(art & "/5.0000/1500.0000/19.0000", Valor("SELECT CONCAT(cod_articulo, '/', can_articulo, '/', val_articulo, '/', iva_articulo) FROM alm_cotizacion_detalle WHERE num_cotizacion=@p0", numero))
        Assert.EndsWith("\Reportes\Cotizacion.rpt", vistos.Single().FileName)
        Assert.Equal("CLIENTE " & n, vistos.Single().Rows(0)("nom_cliente"))
    End Sub

    ''' <summary>A line whose code is changed to one no article has drops out of the quote's total.</summary>
    <Fact>
    Public Sub Cotizacion_CodigoInexistenteSaleDelTotal()
        Sesion.Iniciar()
        Dim art = Articulo(Unico())
        Dim total As String = ""
        Ui.Run(Sub()
                   Menu("tsmCotizacion")
                   Dim f = Frm.frmMovimientosCotizacion
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Celda(f.dgvDatos, 0, "cod_articulo", art)
                   Celda(f.dgvDatos, 0, "can_articulo", "3")
                   Celda(f.dgvDatos, 0, "cod_articulo", "X" & art)
                   total = f.txtTotal.Text
               End Sub, DialogResult.Yes)
        Assert.Matches("^0[.,]00$", total)
    End Sub
End Class
