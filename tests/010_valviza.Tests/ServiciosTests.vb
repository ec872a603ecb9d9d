''' <summary>VAL-18/19: a service is registered with its billing links, then linked to its accounts through the account picker,
''' and a sales order of it posts its FVE voucher.</summary>
Public Class ServiciosTests
    ''' <summary>
    ''' The three steps run in order on the one code S n. Step one registers the service, step two
    ''' links it to its accounts under the cash services type, and step three places a sales order
    ''' of it. Each later step relies on the rows the earlier one wrote.
    ''' </summary>
    <Fact>
    Public Sub Servicio_SeRegistraYSeEnlazaASusCuentas()
        Sesion.Iniciar()
        ' Group G n, subgroup G n 01 and service S n all share the one number n, so this run's
        ' rows cannot collide with rows earlier runs left in the database.
        Dim n = Unico(), cod = "S" & n
        Ejecutar("INSERT INTO alm_grupo (cod_grupo, nom_grupo) VALUES (@p0, @p1)", "G" & n, "SERVICIOS " & n)
        ' The subgroup code is the group code plus "01". For example, n = 123456789 gives group
        ' G123456789 and subgroup G12345678901.
        Ejecutar("INSERT INTO alm_subgrupo (cod_subgrupo, cod_grupo, nom_subgrupo) VALUES (@p0, @p1, @p2)", "G" & n & "01", "G" & n, "LAVADO " & n)
        ' VAL-18: Registrar servicio
        Ui.Run(Sub(a)
                   ' The dialog handler is set before Menu clicks the item, so it is already in
                   ' place when the registration window opens.
                   a.OnForm = Dialogo(Of frmServicioRegistro)(Sub(d)
                                                                  d.txtCodigoArticuloServicio.Text = cod
                                                                  d.txtArticuloServicio.Text = "LAVADO GENERAL " & n
                                                                  ' FindString matches the first entry that starts
                                                                  ' with the text. The trailing space keeps G n from
                                                                  ' matching another code that only begins with the
                                                                  ' same characters.
                                                                  d.cboGrupo.SelectedIndex = d.cboGrupo.FindString("G" & n & " ")
                                                                  d.cboSubgrupo.SelectedIndex = 0
                                                                  d.txtPrecio.Text = "20000"
                                                                  d.txtIVA.Text = "19"
                                                                  Ui.Ctl(Of Button)(d, "btnAceptar").PerformClick()
                                                              End Sub)
                   Menu("tsmServicioRegistro")
               End Sub, DialogResult.Yes)
        ' The price typed as "20000" reads back as 20000.0000 through CONCAT, and con_devolutivo
        ' is S.
        Assert.Equal("LAVADO GENERAL " & n & "/G" & n & "01/20000.0000/S", Valor("SELECT CONCAT(nom_articulo, '/', cod_subgrupo, '/', pre_articulo, '/', con_devolutivo) FROM alm_articulo WHERE cod_articulo=@p0", cod))
        Assert.Equal("2", Valor("SELECT COUNT(*) FROM alm_articulo_orden_egreso_tipo_contabilidad WHERE cod_articulo=@p0", cod))
        Assert.Equal("2", Valor("SELECT COUNT(*) FROM alm_articulo_orden_ingreso_tipo_contabilidad WHERE cod_articulo=@p0", cod))

        ' VAL-19: Enlace de servicios - contabilidad, the debit account chosen in the account picker
        Ui.Run(Sub(a)
                   Menu("tsmServicioContabilidad")
                   Dim f = Frm.frmServicioTipoEgresoContabilidad
                   f.cboTipoEgreso.SelectedIndex = f.cboTipoEgreso.FindStringExact("FACTURACION SERVICIOS CONTADO")
                   Ui.Ctl(Of RadioButton)(f, "rbtCodigo").Checked = True
                   f.txtCodigo.Text = cod
                   Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                   ' Searching by code must find exactly the one service before an account is
                   ' assigned to it.
                   Assert.Equal(1, f.dgvArticulo.RowCount)
                   ' The picker handler searches account 110505 and selects it. It is set just
                   ' before the debit button that opens the picker is clicked.
                   a.OnForm = Dialogo(Of frmPlanContableSeleccionar)(Sub(d)
                                                                         d.txtCodigo.Text = "110505"
                                                                         d.btnBuscar.PerformClick()
                                                                         Ui.Ctl(Of Button)(d, "btnSeleccionar").PerformClick()
                                                                     End Sub)
                   Ui.Ctl(Of Button)(f, "btnSeleccionarCodigoDebito").PerformClick()
                   ' Pumping lets the picker's choice reach the form before the debit account name
                   ' is checked.
                   Ui.Pump()
                   Assert.Equal("CAJA GENERAL", f.txtCuentaDebito.Text)
                   f.txtCodigoCredito.Text = "417005"
                   f.txtCodigoiva.Text = "2408"
                   f.txtcodigodescuento.Text = "130505"
                   Ui.Ctl(Of Button)(f, "btnAsignar").PerformClick()
                   Ui.Item(f, "tsmGuardar").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        ' All five values come back from the one link row. The debit name is the one the picker
        ' filled in, and the credit, VAT and discount accounts are the ones typed.
        Assert.Equal("110505/CAJA GENERAL/417005/2408/130505", Valor("SELECT CONCAT(debito_codigo, '/', debito_cuenta, '/', credito_codigo, '/', codigo_cuenta_iva, '/', codigo_cuenta_desc) FROM alm_articulo_orden_egreso_tipo_contabilidad WHERE cod_articulo=@p0 AND cod_tipo_egreso='FSC'", cod))

        ' VAL-05: Movimientos > Orden de pedido of the service, cash: 20000 + 19% VAT to cash, 20000 to the linked income
        Cliente(n)
        ' The number is assigned inside the Ui.Run lambda and read after Ui.Run returns.
        Dim numero As String = ""
        Ui.Run(Sub(a)
                   Menu("tsmPedido")
                   Dim f = Frm.frmMovimientosCotizacionp
                   Registro("tsmNuevo")
                   f.cboTipoEgreso.SelectedIndex = f.cboTipoEgreso.FindStringExact("FACTURACION SERVICIOS CONTADO")
                   f.rbtFormaPagoContado.Checked = True   ' the form proposes credit for every type but the articles'
                   f.txtVigencia.Text = "15"
                   ' The identification "9" & n matches the nit_ter that Cliente(n) inserted.
                   ' Moving focus to the observation box is what triggers the lookup.
                   Tercero(f.txtIdentificacionCliente, "9" & n, f.txtObservacion)
                   Tercero(f.txtIdentificacionElabora, "9" & n, f.txtObservacion)
                   f.txtObservacion.Text = "SERVICIO " & n
                   Celda(f.dgvDatos, 0, "cod_articulo", cod)
                   Celda(f.dgvDatos, 0, "can_articulo", "1")
                   Registro("tsmGuardar")
                   numero = f.txtNumeroCotizacion.Text
               End Sub, DialogResult.Yes)
        Assert.Equal(cod & "/1.0000", Valor("SELECT CONCAT(cod_articulo, '/', can_articulo) FROM alm_cotizacion_detalle WHERE num_cotizacion=@p0", numero))
        ' For one unit at 20000 with 19% VAT, the voucher debits 20000 + 3800 = 23800 to cash. Its
        ' credits also total 23800, of which 20000 goes to 417005, the income account linked
        ' above.
        Assert.Equal("23800.00/23800.00/20000.00", Valor("SELECT CONCAT(ROUND(SUM(d.deb_det), 2), '/', ROUND(SUM(d.cre_det), 2), '/', ROUND(SUM(CASE WHEN d.cod_cue='417005' THEN d.cre_det ELSE 0 END), 2)) " &
                                                        "FROM con_detalle_movimiento d INNER JOIN con_encabezado_movimiento e ON d.id_enc = e.id_enc WHERE e.cod_tmc='FVE' AND e.num_orden_egreso=@p0", numero))
    End Sub
End Class
