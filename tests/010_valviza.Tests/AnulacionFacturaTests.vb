''' <summary>VAL-08: voiding an invoice (state E, reason, voucher removal in the same month, stock back), closed periods refused.</summary>
Public Class AnulacionFacturaTests

    ''' <summary>
    ''' The voiding dialog is opened from the menu, filled with the invoice number and a reason,
    ''' saved and closed. The answerer is returned so that its messages can be checked, and Yes
    ''' answers each confirmation.
    ''' </summary>
    Private Shared Function Anular(n As Integer) As DialogAnswerer
        Return Ui.Run(Sub(a)
                          a.OnForm = Dialogo(Of frmMovimientosValviZaliminar)(Sub(d)
                                                                                   ' Each field is focused before it is filled, as a
                                                                                   ' user moving through the form would do.
                                                                                   Ui.Focus(d.txtNumeroFactura)
                                                                                   d.txtNumeroFactura.Text = CStr(n)
                                                                                   Ui.Focus(d.txtDetalleAnula)
                                                                                   d.txtDetalleAnula.Text = "DEVOLUCION DEL CLIENTE"
                                                                                   d.btnGuardar.PerformClick()
                                                                                   d.Close()
                                                                               End Sub)
                          Menu("tsmEliminarFactura")
                      End Sub, DialogResult.Yes)
    End Function

    <Fact>
    Public Sub Factura_SeAnulaBorraSuComprobanteYDevuelveExistencias()
        Sesion.Iniciar()
        ' The seller is a separate third party numbered n + 500000, so it does not collide with
        ' the customer.
        Dim n = Unico(), cli = Cliente(n), ven = Cliente(n + 500000), art = Articulo(n, 10)
        Ejecutar("UPDATE alm_articulo SET con_devolutivo='N' WHERE cod_articulo=@p0", art)
        Factura(n, cli, ven, art)
        Dim r = Anular(n)
        ' The void must leave state E, the typed reason and user 1, the user id Iniciar sets.
        Assert.Equal("E/DEVOLUCION DEL CLIENTE/1", Valor("SELECT CONCAT(est_factura, '/', obs_anulacion_factura, '/', ide_usuario_anulacion) FROM alm_factura_encabezado WHERE num_factura=@p0", CStr(n)))
        ' The sale voucher (FVE) linked through num_orden_egreso and its detail lines must both be
        ' deleted.
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE cod_tmc='FVE' AND num_orden_egreso=@p0", CStr(n)))
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM con_detalle_movimiento WHERE num_factura=@p0", CStr(n)))
        Assert.Equal("12.0000", Valor("SELECT can_articulo FROM alm_articulo WHERE cod_articulo=@p0", art))
        Assert.Contains("Los comprobantes contables de factura de venta y costo de venta se eliminaron con exito", r.Messages)
    End Sub

    <Fact>
    Public Sub Factura_EnPeriodoCerradoNoSeAnula()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), ven = Cliente(n + 500000), art = Articulo(n)
        Dim fecha = New Date(2025, 3, 10)
        Factura(n, cli, ven, art, fecha)
        ' The closed period spans exactly March 2025, which contains the invoice date; ide_periodo
        ' uses n so that runs do not collide.
        Ejecutar("INSERT INTO con_periodo_cierre (fecha_inicial, fecha_final, ide_periodo) VALUES ('20250301', '20250331', @p0)", n)
        Dim r = Anular(n)
        Assert.Contains("No se puede realizar esta operación porque el período se encuentra cerrado.", r.Messages)
        ' A refused void leaves the invoice in state S and keeps its voucher.
        Assert.Equal("S", Valor("SELECT est_factura FROM alm_factura_encabezado WHERE num_factura=@p0", CStr(n)))
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE cod_tmc='FVE' AND num_orden_egreso=@p0", CStr(n)))
    End Sub

    <Fact>
    Public Sub Factura_DeOtroAnoConservaSuComprobanteYDevuelveLasLineasTrasUnaDevolutiva()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n), ven = Cliente(n + 500000), art = Articulo(n, 10), art2 = Articulo(n + 500000, 10)
        Ejecutar("UPDATE alm_articulo SET con_devolutivo='N' WHERE cod_articulo=@p0", art2)
        ' An invoice dated a year back keeps its voucher when voided, unlike the same-month case
        ' above.
        Factura(n, cli, ven, art, Today.AddYears(-1))
        Linea(n, art2, 3, "LINEA 2")
        Anular(n)
        Assert.Equal("E", Valor("SELECT est_factura FROM alm_factura_encabezado WHERE num_factura=@p0", CStr(n)))
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE cod_tmc='FVE' AND num_orden_egreso=@p0", CStr(n)))
        ' art2 must end at 13 after the void, so the second line's 3 units are returned even
        ' though the invoice had a returnable article.
        Assert.Equal("13.0000", Valor("SELECT can_articulo FROM alm_articulo WHERE cod_articulo=@p0", art2))
    End Sub
End Class
