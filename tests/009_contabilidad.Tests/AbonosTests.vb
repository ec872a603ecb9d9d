''' <summary>
''' CON-02 with CON-15/16: a receipt (ING) pays the customer's sale-invoice instalments and a payment (EGR) the supplier's
''' purchase-invoice ones, as the user types the amounts in the editor's instalment grid; the receivables and payables
''' reports show them, and Eliminar of the receipt brings the balance back.
''' </summary>
Public Class AbonosTests
    ''' <summary>Opens the voucher list of a menu item and saves a new voucher through its Nuevo; returns the list.</summary>
    Private Shared Function Nuevo(Item As String, Tipo As String, ans As DialogAnswerer, Editor As Func(Of Form, Boolean)) As Form
        ' Clic opens the voucher list; the list is the MDI child whose Tag is the voucher type,
        ' and Single fails unless exactly one such child is open.
        MenuComprobantesTests.Clic(Item)
        Dim f = MenuComprobantesTests.Mdi.MdiChildren.Single(Function(m) CStr(m.Tag) = Tipo)
        ' The editor hook is set before Nuevo, so it fills and saves the editor that Nuevo opens.
        ans.OnForm = Editor
        Ui.Item(f, "tsmNuevo").PerformClick()
        Ui.Pump(200)
        Return f
    End Function

    <Fact>
    Public Sub ReciboYEgresoAbonanALasFacturasYEliminarDevuelveElSaldo()
        ' Ticks keeps the description unique, so rows and list lines are found by des_enc without
        ' touching earlier runs.
        Dim desc = "ABONO " & Now.Ticks
        Dim cli As String = Nothing, prov As String = Nothing
        Dim vistos As New MenuInformesTests.Informes
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           cli = MenuInformesTests.Tercero("CLIENTE " & desc)
                           prov = MenuInformesTests.Tercero("PROVEEDOR " & desc, "P")
                           ' Sale invoice of 450 with the customer on the 910505 debit line: one
                           ' receivable instalment of 450.
                           Nuevo("tsmFacturaVenta", "FVE", ans, MenuComprobantesTests.Abonar(Of frmMovimientoContabilidadFacturaRegistro)(desc, "05/05/2026", Nothing, {"910505", "450", "", cli}, {"914105", "", "450", ""}))
                           ' Purchase invoice of 600 with the supplier on the 911005 credit line:
                           ' one payable instalment of 600.
                           Nuevo("tsmFacturaCompra", "FCO", ans, MenuComprobantesTests.Abonar(Of frmMovimientoContabilidadFacturaRegistro)(desc, "06/05/2026", Nothing, {"910505", "600", "", ""}, {"911005", "", "600", prov}))
                           ' Receipt pays 200 of the customer's 450 instalment, leaving 250; the
                           ' list is kept for Eliminar.
                           Dim recibo = DirectCast(Nuevo("tsmReciboCaja", "ING", ans, MenuComprobantesTests.Abonar(Of frmMovimientoContabilidadRegistro)(desc, "20/05/2026", "200", {"911005", "200", "", ""}, {"910505", "", "200", cli})), frmMovContabilidad)
                           ' Payment of 300 against the supplier's 600, leaving 300.
                           Nuevo("tsmComprobanteEgreso", "EGR", ans, MenuComprobantesTests.Abonar(Of frmMovimientoContabilidadEgresoRegistro)(desc, "25/05/2026", "300", {"911005", "300", "", prov}, {"910505", "", "300", ""}))
                           ' Every report's date dialog gets May 2026; the rows each report shows
                           ' are collected in vistos in click order.
                           ans.OnForm = MenuInformesTests.Responder(Sub(s)
                                                                        Dim d = DirectCast(s, frmCuentaCobrarCuentaPagarFecha)
                                                                        d.mskDesde.Text = "01/05/2026" : d.mskHasta.Text = "31/05/2026"
                                                                        Ui.Ctl(Of Button)(d, "btnAceptar").PerformClick()
                                                                    End Sub, vistos)
                           ' Indexes 0 and 1 are the customer and supplier balance reports, 2 and
                           ' 3 the customer movement reports, 4 to 7 the supplier ones.
                           For Each i In {"tsmCxCEstadoGeneralCorriente", "tsmEstadoGeneralCorriente_Click", "tsmCxCMovimientoporCliente", "tsmCxCMovimientoporClientes",
                                          "tsmMovimientodeAcreedoresMovimientodiariodeAcreedr", "tsmCxPMovimientoporAcreedor", "tsmMovimientoporAcreedor", "tsmMovimientoDiariodeAcredor"}
                               MenuComprobantesTests.Clic(i)
                           Next
                           ' Eliminar of the receipt, from its list
                           recibo.dgvMovimiento.CurrentCell = recibo.dgvMovimiento.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("des_enc").Value) = desc).Cells("num_enc")
                           ' A line of the voucher is made current too, as when the user clicks
                           ' one.
                           recibo.dgv.CurrentCell = recibo.dgv.Rows(0).Cells("codigo")   ' a line of it, as the user clicks one
                           ' Yes queued for the delete confirmation, the one message the test
                           ' expects.
                           ans.Answers.Enqueue(DialogResult.Yes)
                           Ui.Item(recibo, "tsmEliminar").PerformClick()
                           ' The customer balance report runs again after Eliminar and becomes
                           ' vistos index 8.
                           MenuComprobantesTests.Clic("tsmCxCEstadoGeneralCorriente")
                       End Sub)
        Assert.Equal({"Desea eliminar el registro seleccionado?"}, a.Messages.ToArray())
        Dim Fila = Function(i As Integer, ter As String) vistos.Filas(i).Single(Function(r) CStr(r("cod_ter")) = ter)
        ' Balance is vlr_cuota minus vlr_abono of the report row.
        Dim Saldo = Function(r As DataRow) CDbl(r("vlr_cuota")) - CDbl(r("vlr_abono"))
        ' 450 − 200 = 250 after the receipt.
        Assert.Equal(250.0, Saldo(Fila(0, cli)))
        ' 600 − 300 = 300 after the payment.
        Assert.Equal(300.0, Saldo(Fila(1, prov)))
        ' For i below 4 the row is the customer's receipt of 20 May for 200 (ING); otherwise the
        ' supplier's payment of 25 May for 300 (EGR).
        For i = 2 To 7
            Dim r = Fila(i, If(i < 4, cli, prov))
            Assert.Equal(If(i < 4, New Date(2026, 5, 20), New Date(2026, 5, 25)), CDate(r("fec_abono")))
            Assert.Equal(If(i < 4, 200.0, 300.0), CDbl(r("vlr_abono")))
            Assert.Equal(If(i < 4, "ING", "EGR"), CStr(r("tip_movimiento")))
        Next
        ' After Eliminar the receipt's 200 no longer counts: 450 − 0 = 450.
        Assert.Equal(450.0, Saldo(Fila(8, cli)))
    End Sub

    <Fact>
    Public Sub ModificarUnReciboDeshaceSusAbonosAntesDeAbonarDeNuevo()
        Dim desc = "ABONO MODIFICADO " & Now.Ticks
        Dim cli As String = Nothing
        Dim cuota As Object() = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           cli = MenuInformesTests.Tercero("CLIENTE " & desc)
                           Nuevo("tsmFacturaVenta", "FVE", ans, MenuComprobantesTests.Abonar(Of frmMovimientoContabilidadFacturaRegistro)(desc, "05/05/2026", Nothing, {"910505", "450", "", cli}, {"914105", "", "450", ""}))
                           ' The receipt pays 200 of the 450 instalment; its list is kept so
                           ' Modificar can reopen it.
                           Dim recibo = DirectCast(Nuevo("tsmReciboCaja", "ING", ans, MenuComprobantesTests.Abonar(Of frmMovimientoContabilidadRegistro)(desc, "20/05/2026", "200", {"911005", "200", "", ""}, {"910505", "", "200", cli})), frmMovContabilidad)
                           ' Modificar: the editor lists the instalment as it was before this receipt, with what it paid; saved as it is
                           MenuComprobantesTests.Modificar(Of frmMovimientoContabilidadRegistro)(ans, recibo, desc, Sub(r) cuota = {r.dgvPago.Rows(0).Cells("valor_actual").Value, r.dgvPago.Rows(0).Cells("abono_pago").Value, r.dgvPago.RowCount})
                       End Sub)
        Assert.Empty(a.Messages)
        ' 450 is the instalment's value before this receipt, 200 what the receipt paid, and one
        ' instalment row.
        Assert.Equal({450.0, 200.0, 1.0}, cuota.Select(Function(v) CDbl(v)).ToArray())
        ' After saving unchanged the abono is still 200, not 400, so the old abono was undone
        ' before applying it again.
        Assert.Equal(200.0, CDbl(Valor("SELECT vlr_abono FROM con_cartera_detalle WHERE cod_tercero = @p0", cli)))
    End Sub

    <Fact>
    Public Sub ReciboQueDejaEnBlancoLaCuotaListadaSeGuardaSinAbonarla()
        Dim desc = "SIN ABONO " & Now.Ticks
        Dim cli As String = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           cli = MenuInformesTests.Tercero("CLIENTE " & desc)
                           Nuevo("tsmFacturaVenta", "FVE", ans, MenuComprobantesTests.Registrar(Of frmMovimientoContabilidadFacturaRegistro)(desc, "05/05/2026", {"910505", "450", "", cli}, {"914105", "", "450", ""}))
                           ' Registrar leaves the instalment grid's amount blank, so the receipt's
                           ' 50 is booked but applied to no instalment.
                           Nuevo("tsmReciboCaja", "ING", ans, MenuComprobantesTests.Registrar(Of frmMovimientoContabilidadRegistro)(desc, "20/05/2026", {"911005", "50", "", ""}, {"910505", "", "50", cli}))
                       End Sub)
        Assert.Empty(a.Messages)
        ' The receipt was saved exactly once.
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE des_enc = @p0 AND cod_tmc = @p1", desc, "ING")))
        ' The instalment's abono stays 0 because nothing was typed against it.
        Assert.Equal(0.0, CDbl(Valor("SELECT vlr_abono FROM con_cartera_detalle WHERE cod_tercero = @p0", cli)))
    End Sub

    <Fact>
    Public Sub ModificarUnEgresoLoAbreConSuDocumentoSuPresupuestoYSusLineas()
        Dim desc = "EGRESO MODIFICADO " & Now.Ticks
        Dim prov As String = Nothing
        Dim visto As Object() = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           prov = MenuInformesTests.Tercero("PROVEEDOR " & desc, "P")
                           Nuevo("tsmFacturaCompra", "FCO", ans, MenuComprobantesTests.Registrar(Of frmMovimientoContabilidadFacturaRegistro)(desc, "06/05/2026", {"910505", "600", "", ""}, {"911005", "", "600", prov}))
                           Dim llenar = MenuComprobantesTests.Abonar(Of frmMovimientoContabilidadEgresoRegistro)(desc, "25/05/2026", "300", {"911005", "300", "", prov}, {"910505", "", "300", ""})
                           Dim egreso = DirectCast(Nuevo("tsmComprobanteEgreso", "EGR", ans, Function(f)
                                                                                                 Dim r = TryCast(f, frmMovimientoContabilidadEgresoRegistro)
                                                                                                 ' Document number and budget code are typed before
                                                                                                 ' the shared fill, which then enters the lines and
                                                                                                 ' saves.
                                                                                                 If r IsNot Nothing Then r.txtNroDoc.Text = "CE-77" : r.txtCodigoPresupuesto.Text = "2101"
                                                                                                 Return llenar(f)
                                                                                             End Function), frmMovContabilidadEgreso)
                           ' Modificar: the editor shows the document number, the budget code and the lines; saved as it is
                           MenuComprobantesTests.Modificar(Of frmMovimientoContabilidadEgresoRegistro)(ans, egreso, desc, Sub(r) visto = {r.txtNroDoc.Text, r.txtCodigoPresupuesto.Text, r.dgv.RowCount})
                       End Sub)
        Assert.Empty(a.Messages)
        ' The editor reopens with the typed number, budget code and both lines.
        Assert.Equal(New Object() {"CE-77", "2101", 2}, visto)
        ' The payment's 300 abono is unchanged after saving it again as it was.
        Assert.Equal(300.0, CDbl(Valor("SELECT vlr_abono FROM con_acreedor_detalle WHERE cod_tercero = @p0", prov)))
    End Sub
End Class
