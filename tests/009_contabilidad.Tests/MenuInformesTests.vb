''' <summary>
''' Reports opened from the main form's menu (CON-15, CON-16, CON-18, CON-19): the handler sets the flag its selector
''' branches on, the selector takes the period, and the report viewer receives the rows the program computed.
''' </summary>
Public Class MenuInformesTests
    ''' <summary>Rows and formula values each report viewer received, in order.</summary>
    Friend Class Informes
        ''' <summary>
        ''' Responder appends to Filas and Titulos together, so index i of both lists describes the
        ''' same viewer, in the order the viewers opened.
        ''' </summary>
        Public ReadOnly Filas As New List(Of List(Of DataRow))
        Public ReadOnly Titulos As New List(Of String)
    End Class

    ''' <summary>Answers the modal forms of a report: Llenar fills and accepts the selector; the viewer is read and closed.</summary>
    Friend Shared Function Responder(Llenar As Action(Of Form), Vistos As Informes) As Func(Of Form, Boolean)
        ' One answerer serves both steps of a report: any frmReporteNet is read as the viewer, and
        ' every other form is taken as the selector.
        Return Function(f)
                   If TypeOf f Is frmReporteNet Then
                       Dim rep = DirectCast(f, frmReporteNet)
                       ' The rows are copied into a new list as soon as the viewer is offered,
                       ' before it is closed.
                       Vistos.Filas.Add(rep.g_Reporte.Rows.Cast(Of DataRow)().ToList())
                       Vistos.Titulos.Add(rep.Text)
                       ' The close is deferred so that the viewer's ShowDialog returns once the
                       ' answerer is done.
                       f.BeginInvoke(Sub() f.Close())
                       Return True
                   End If
                   ' Every non-viewer form is handed to Llenar, so this answerer returns True for
                   ' all forms and none falls through.
                   f.BeginInvoke(Sub()
                                     Llenar(f)
                                     ' If Llenar's accept did not close the selector, Close ends
                                     ' its modal loop.
                                     If f.Visible Then f.Close()
                                 End Sub)
                   Return True
               End Function
    End Function

    ''' <summary>A customer (Tipo C) or supplier (Tipo P) for the invoices of a test.</summary>
    Friend Shared Function Tercero(Nombre As String, Optional Tipo As String = "C") As String
        ' "T" plus up to eight digits from Ticks, so each test gets its own third-party code.
        Dim cod = "T" & (Now.Ticks Mod 99999999)
        ' @p0 fills both cod_ter and nit_ter; @p2 is Tipo and goes to cod_tipo, while @p3 and @p4
        ' are the address and the telephone.
        Sql("INSERT INTO tercero (cod_ter, nit_ter, nom_ter, dir_ter, tel_ter, cod_tipo) VALUES (@p0, @p0, @p1, @p3, @p4, @p2)", cod, Nombre, Tipo, "CALLE 1", "5550000")
        Return cod
    End Function

    ''' <summary>
    ''' Walks the control tree depth first, yielding each control before its children; the
    ''' sheet-number test uses it to reach the first TextBox of an input box.
    ''' </summary>
    Private Shared Iterator Function Todos(c As Control) As IEnumerable(Of Control)
        For Each h As Control In c.Controls
            Yield h
            For Each n In Todos(h)
                Yield n
            Next
        Next
    End Function

    ''' <summary>
    ''' The selector's accept button is found by name.
    ''' </summary>
    Private Shared Sub Aceptar(f As Form)
        Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
    End Sub

    <Fact>
    Public Sub FacturaDeVentaEntraEnElEstadoDeCarteraDeClientes()
        Dim desc = "VENTA A CREDITO " & Now.Ticks
        Dim cli As String = Nothing
        Dim deudores As New List(Of String)
        Dim vistos As New Informes
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           cli = Tercero("CLIENTE " & desc)
                           MenuComprobantesTests.Clic("tsmFacturaVenta")
                           Dim f = MenuComprobantesTests.Mdi.MdiChildren.OfType(Of frmMovContabilidadFactura)().Single()
                           ans.OnForm = Function(r)
                                            If Not TypeOf r Is frmMovimientoContabilidadFacturaRegistro Then Return False
                                            Dim reg = DirectCast(r, frmMovimientoContabilidadFacturaRegistro)
                                            reg.BeginInvoke(Sub()
                                                                reg.txtDes.Text = desc : reg.txtFecha.Text = "10/03/2026"
                                                                ' The first line debits 800 on 910505 with the
                                                                ' customer as third party, which ties the receivable
                                                                ' to cli.
                                                                reg.txtCodC.Text = "910505" : reg.txtCodTer.Text = cli : reg.txtDeb.Text = "800" : reg.btnAgregar.PerformClick()
                                                                ' The third party is cleared so that the credit line
                                                                ' of 800 on 914105 carries none.
                                                                reg.txtCodTer.Text = "" : reg.txtCodC.Text = "914105" : reg.txtCre.Text = "800" : reg.btnAgregar.PerformClick()
                                                                reg.btnGuardar.PerformClick()
                                                                ' As in Abonar, a refused save still ends the
                                                                ' editor's modal loop.
                                                                If reg.Visible Then reg.DialogResult = DialogResult.Cancel
                                                            End Sub)
                                            Return True
                                        End Function
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           ' The invoice list is closed so that only report windows open from here
                           ' on.
                           f.Close()
                           ' One Responder serves both reports clicked next; each asks for a
                           ' January to March range, and vistos records them in click order.
                           ans.OnForm = Responder(Sub(s)
                                                      Dim d = DirectCast(s, frmCuentaCobrarCuentaPagarFecha)
                                                      d.mskDesde.Text = "01/01/2026" : d.mskHasta.Text = "31/03/2026"
                                                      Aceptar(d)
                                                  End Sub, vistos)
                           MenuComprobantesTests.Clic("tsmCxCEstadoGeneralCorriente")
                           MenuComprobantesTests.Clic("tsmCxCDirectorioDeClientes")
                           ' The statement windows are frmCuentaCobrarCuentaPagar, not report
                           ' viewers, so a separate answerer fills the date selector first and
                           ' then reads the statement grids.
                           ans.OnForm = Function(e)
                                            If TypeOf e Is frmCuentaCobrarCuentaPagarFecha Then
                                                e.BeginInvoke(Sub()
                                                                  Dim d = DirectCast(e, frmCuentaCobrarCuentaPagarFecha)
                                                                  d.mskDesde.Text = "01/01/2026" : d.mskHasta.Text = "31/03/2026"
                                                                  Aceptar(d)
                                                              End Sub)
                                                Return True
                                            End If
                                            ' Any other form returns False and is not handled
                                            ' here.
                                            If Not TypeOf e Is frmCuentaCobrarCuentaPagar Then Return False
                                            ' read once the window is shown (its Load may still be pumping messages)
                                            Dim leer As Action = Nothing
                                            leer = Sub()
                                                       ' Until the window is visible, leer queues itself
                                                       ' again with BeginInvoke instead of blocking, so the
                                                       ' window's Load can finish pumping.
                                                       If Not e.Visible Then e.BeginInvoke(leer) : Return
                                                       ' The window's title picks the grid: titles starting
                                                       ' "Estado de Cuenta" use dbgEstadoCuenta, the others
                                                       ' dbgEstadoDetallado, and each grid names its
                                                       ' third-party column differently.
                                                       Dim rejilla = If(e.Text.StartsWith("Estado de Cuenta"), "dbgEstadoCuenta", "dbgEstadoDetallado")
                                                       ' Each entry reads "Title: code1,code2,…", which the
                                                       ' assertions below split on the colon and the
                                                       ' commas.
                                                       deudores.Add(e.Text & ": " & String.Join(",", Ui.Ctl(Of DataGridView)(e, rejilla).Rows.Cast(Of DataGridViewRow)().
                                                           Select(Function(r) CStr(r.Cells(If(rejilla = "dbgEstadoCuenta", "cod_ter_cuenta", "cod_ter_detallado")).Value))))
                                                       ' Closing the statement ends its modal loop so the
                                                       ' next Clic can run.
                                                       e.Close()
                                                   End Sub
                                            e.BeginInvoke(leer)
                                            Return True
                                        End Function
                           MenuComprobantesTests.Clic("tsmEstadodeCuentaporCliente")
                           MenuComprobantesTests.Clic("tsmCxCEstadoDetalladoCarteraCliente")
                       End Sub)
        Assert.Empty(a.Messages)
        ' both statements list the customer among the debtors
        Assert.Equal(2, deudores.Count)
        Assert.StartsWith("Estado de Cuenta por Cliente: ", deudores(0))
        Assert.StartsWith("Estado Detallado de Cartera: ", deudores(1))
        ' The text after the first colon is split into codes, and the customer must be one of them
        ' in both statements.
        Assert.All(deudores, Sub(d) Assert.Contains(cli, d.Split(":"c)(1).Trim().Split(","c)))
        Assert.Equal({"Estado General Corriente de Clientes", "Directorio de Clientes"}, vistos.Titulos.ToArray())
        ' Filas(0) is the general statement; the customer's single row there must show the FVE
        ' invoice for 800.
        Dim mia = vistos.Filas(0).Single(Function(r) CStr(r("cod_ter")) = cli)
        Assert.Equal("FVE", CStr(mia("cod_tipo_movimiento")))
        Assert.Equal(800.0, CDbl(mia("vlr_cuota")))
        ' Filas(1) is the customer directory, which lists the customer under its full name.
        Assert.Equal("CLIENTE " & desc, CStr(vistos.Filas(1).Single(Function(r) CStr(r("cod_ter")) = cli)("nom_ter")))
    End Sub

    <Fact>
    Public Sub FacturaDeCompraEntraEnElEstadoDeAcreedores()
        Dim desc = "COMPRA A CREDITO " & Now.Ticks
        Dim prov As String = Nothing
        Dim vistos As New Informes
        Dim meses As String() = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           prov = Tercero("PROVEEDOR " & desc, "P")
                           MenuComprobantesTests.Clic("tsbFacturaCompra")
                           Dim f = MenuComprobantesTests.Mdi.MdiChildren.OfType(Of frmMovContabilidadFactura)().Single()
                           ans.OnForm = Function(r)
                                            If Not TypeOf r Is frmMovimientoContabilidadFacturaRegistro Then Return False
                                            Dim reg = DirectCast(r, frmMovimientoContabilidadFacturaRegistro)
                                            reg.BeginInvoke(Sub()
                                                                reg.txtDes.Text = desc : reg.txtFecha.Text = "05/03/2026"
                                                                ' Debit of 640 on 910505; the supplier is attached
                                                                ' only to the credit line below.
                                                                reg.txtCodC.Text = "910505" : reg.txtDeb.Text = "640" : reg.btnAgregar.PerformClick()
                                                                ' The credit of 640 on 911005 names the supplier,
                                                                ' which makes it the payable for prov.
                                                                reg.txtCodC.Text = "911005" : reg.txtCodTer.Text = prov : reg.txtCre.Text = "640" : reg.btnAgregar.PerformClick()
                                                                reg.btnGuardar.PerformClick()
                                                                If reg.Visible Then reg.DialogResult = DialogResult.Cancel
                                                            End Sub)
                                            Return True
                                        End Function
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           f.Close()
                           ans.OnForm = Responder(Sub(s)
                                                      Dim d = DirectCast(s, frmCuentaCobrarCuentaPagarFecha)
                                                      d.mskDesde.Text = "01/01/2026" : d.mskHasta.Text = "31/03/2026"
                                                      Aceptar(d)
                                                  End Sub, vistos)
                           ' The item name ending in _Click is used as it stands.
                           MenuComprobantesTests.Clic("tsmEstadoGeneralCorriente_Click")
                           ' the detailed statement: the supplier found by name, the invoice in its month
                           ans.OnForm = Function(e)
                                            If Not TypeOf e Is frmCuentaCobrarCuentaPagar Then Return False
                                            Dim leer As Action = Nothing
                                            leer = Sub()
                                                       If Not e.Visible Then e.BeginInvoke(leer) : Return
                                                       Dim d = DirectCast(e, frmCuentaCobrarCuentaPagar)
                                                       ' The supplier is searched by its full name in the
                                                       ' detailed statement.
                                                       d.txtEstadoDetallado.Text = "PROVEEDOR " & desc
                                                       d.btnBuscarEstadoDetallado.PerformClick()
                                                       ' The second cell of each row is collected as text;
                                                       ' the assertions read these values as one amount per
                                                       ' month.
                                                       meses = d.grdEstadoDetallado.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
                                                       e.Close()
                                                   End Sub
                                            e.BeginInvoke(leer)
                                            Return True
                                        End Function
                           MenuComprobantesTests.Clic("tsmEstadoDetalladodeAcreedores")
                       End Sub)
        Assert.Empty(a.Messages)
        ' Index 2 is the third month, March, which holds the invoice dated 05/03/2026.
        Assert.Equal(640.0, CDbl(meses(2)))
        ' The first twelve values add up to the invoice alone, so no other month carries an
        ' amount.
        Assert.Equal(640.0, meses.Take(12).Sum(Function(m) CDbl(m)))
        ' Single requires exactly one general statement, with one row for this supplier.
        Dim mia = vistos.Filas.Single().Single(Function(r) CStr(r("cod_ter")) = prov)
        Assert.Equal("FCO", CStr(mia("cod_tipo_movimiento")))
        Assert.Equal("911005", CStr(mia("cod_cuenta")))
        Assert.Equal(640.0, CDbl(mia("vlr_cuota")))
        ' The test also requires that this supplier has no rows in
        ' view_con_cartera_encabezado_detalle.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM view_con_cartera_encabezado_detalle WHERE cod_ter = @p0", prov)))
    End Sub

    ''' <summary>Fills whichever period selector the report opened: March 2026 (from January where a range is asked).</summary>
    Private Shared Sub Marzo(s As Form)
        ' Each selector type the reports open is filled for March 2026; a form of any other type
        ' is only accepted.
        If TypeOf s Is frmSeleccionarAno Then
            Dim y = DirectCast(s, frmSeleccionarAno)
            ' Index 2 is the third entry of the month list, March.
            y.txtAno.Text = "2026" : y.cboMes.SelectedIndex = 2
        ElseIf TypeOf s Is frmSelAnoContraloria Then
            Dim y = DirectCast(s, frmSelAnoContraloria)
            ' Month indices 0 and 2 request January to March.
            y.txtAnno.Text = "2026" : y.cboMesInicio.SelectedIndex = 0 : y.cboMesFin.SelectedIndex = 2
        ElseIf TypeOf s Is frmRangos Then
            Dim y = DirectCast(s, frmRangos)
            y.mskFecIni.Text = "01/03/2026" : y.mskFecFin.Text = "31/03/2026"
        ElseIf TypeOf s Is frmRangosListado Then
            Dim y = DirectCast(s, frmRangosListado)
            ' Index 0 is the first entry of the voucher-type list.
            y.mskFecIni.Text = "01/03/2026" : y.mskFecFin.Text = "31/03/2026" : y.cboCom.SelectedIndex = 0
        ElseIf TypeOf s Is frmRangosMovCuenta Then
            Dim y = DirectCast(s, frmRangosMovCuenta)
            y.mskFecIni.Text = "01/03/2026" : y.mskFecFin.Text = "31/03/2026" : y.cboCom.SelectedIndex = 0
            ' This selector is also narrowed to account 910505 and third party TLISTADO, which
            ' Informe puts on the test voucher's lines.
            y.txtCIni.Text = "910505" : y.txtCFin.Text = "910505" : y.txtTIni.Text = "TLISTADO" : y.txtTFin.Text = "TLISTADO"
        End If
        ' Every selector is accepted through its button named btnAceptar.
        Aceptar(s)
    End Sub

    Private Shared Function Informe(Items As String, Desc As String) As Informes
        Dim vistos As New Informes
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' For the working year, clears cod_ter on every account whose code
                           ' starts with 9: @p1 is the empty string and @p2 is the pattern "9%".
                           Sql("UPDATE contabilidad SET cod_ter = @p1 WHERE cod_cue LIKE @p2 AND anno_con = @p0", Anno, "", "9%")
                           ' One voucher of 250 on 10 March; the report checks look for this
                           ' amount.
                           ReportesTests.Comprobante(Desc, New Date(2026, 3, 10), 250)
                           ' Gives the voucher's lines the third party TLISTADO, which Marzo's
                           ' account-and-third-party selector asks for.
                           Sql("UPDATE con_detalle_movimiento SET cod_ter = @p1 WHERE des_det = @p0", Desc, "TLISTADO")
                           ' All the items clicked below share the same answerer, Marzo.
                           ans.OnForm = Responder(AddressOf Marzo, vistos)
                           ' The items are clicked in the given order, so vistos lists the viewers
                           ' in that order.
                           For Each it In Items.Split(","c)
                               MenuComprobantesTests.Clic(it)
                           Next
                       End Sub)
        ' The helper itself requires that no message was shown.
        Assert.Empty(a.Messages)
        Return vistos
    End Function

    <Fact>
    Public Sub LibrosOficialesRecibenLosComprobantesDelMes()
        Dim desc = "LIBRO DIARIO " & Now.Ticks
        ' Five items give five viewers, with Filas and Titulos in item order.
        Dim v = Informe("tsmLibroDiarioF1,tsmLibroDiarioMayorizado,tsmLibroMayoryBalances,tsmBalanceVerificacionCuadre,tsmBalanceGeneralConsolidado", desc)
        Assert.Equal(5, v.Filas.Count)
        Assert.True(v.Filas(0).Any(Function(r) CStr(r("des_enc")) = desc), "Libro diario")
        ' The check is >= 250 because other vouchers in March can also move 910505.
        Assert.True(v.Filas(1).Any(Function(r) CStr(r("cod_cue")) = "910505" AndAlso CDbl(r("deb_lib")) >= 250), "Diario mayorizado")
        Assert.True(v.Filas(2).Any(Function(r) CStr(r("cod_cuenta")) = "910505" AndAlso CDbl(r("deb_movimiento")) >= 250), "Mayor y balances")
        ' The verification report must contain a row for the top account "9".
        Assert.True(v.Filas(3).Any(Function(r) CStr(r("cod_cue")) = "9"), "Verificacion de cuadre")
        ' The consolidated balance is checked only by its title.
        Assert.Equal("Balance General Consolidado", v.Titulos(4))
    End Sub

    ''' <summary>The ledger of March takes a February posting up to the parents as their opening, not as March's movement.</summary>
    <Fact>
    Public Sub LibroMayorLlevaElMovimientoAnteriorDeLosPadresAlSaldoInicial()
        ' Ticks Mod 90000 + 10000 always has five digits, so padre is "86" plus five digits and
        ' hija adds "05".
        Dim n = CStr(Now.Ticks Mod 90000 + 10000)
        Dim padre = "86" & n, hija = "86" & n & "05"
        Dim vistos As New Informes
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' Each array holds code, parent, rec_mov and level: the parent has
                           ' parent "-", "N" and level 2, and the child has the parent, "S" and
                           ' level 3.
                           For Each c In {({padre, "-", "N", "2"}), ({hija, padre, "S", "3"})}
                               ' @p1 fills both cod_cue and cod_cue_niif, @p5 is the level
                               ' converted to an integer, @p7 leaves cod_ter empty, and @p8 is "S"
                               ' for both the traditional and NIIF flags.
                               Sql("INSERT INTO contabilidad (anno_con, cod_cue, cod_depende, cod_depende_niif, nom_cue, rec_mov, niv_cuenta, nat_cue, cod_ter, cod_cue_niif, nom_cue_niif, tradicional, niif) " &
                                   "VALUES (@p0, @p1, @p2, @p2, @p4, @p3, @p5, @p6, @p7, @p1, @p4, @p8, @p8)", Anno, c(0), c(1), c(2), "MAYOR DE PRUEBA", CInt(c(3)), "D", "", "S")
                           Next
                           ' The only posting is 300 on the child in February, which lies before
                           ' the March period Marzo asks for.
                           InformesNiifTests.Movimiento("CON", New Date(2026, 2, 10), "MAYOR " & n, "", {hija, 300, 0}, {"914105", 0, 300})
                           ans.OnForm = Responder(AddressOf Marzo, vistos)
                           MenuComprobantesTests.Clic("tsmLibroMayoryBalances")
                       End Sub)
        Assert.Empty(a.Messages)
        ' The parent's row, which has no posting of its own, is the one checked.
        Dim r = vistos.Filas.Single().Single(Function(x) CStr(x("cod_cuenta")) = padre)
        ' February's 300 reaches the parent as its opening debit, and March shows no debit
        ' movement.
        Assert.Equal({300.0, 0.0}, {CDbl(r("deb_inicial")), CDbl(r("deb_movimiento"))})
    End Sub

    ''' <summary>
    ''' The trial balance of a month holding one voucher of each of these types (receipts among them) counts each line once:
    ''' its movement is the hand count of the vouchers.
    ''' </summary>
    <Fact>
    Public Sub BalanceDePruebaCuentaCadaComprobanteUnaVez()
        Dim desc = "BALANCE DE PRUEBA " & Now.Ticks
        Dim vistos As New Informes
        ' Vouchers from earlier runs with the same prefix are removed, details first, so the
        ' January totals count only this run's six.
        Sql("DELETE FROM con_detalle_movimiento WHERE id_enc IN (SELECT id_enc FROM con_encabezado_movimiento WHERE des_enc LIKE @p0)", "BALANCE DE PRUEBA %")
        Sql("DELETE FROM con_encabezado_movimiento WHERE des_enc LIKE @p0", "BALANCE DE PRUEBA %")
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' As in Informe, clears cod_ter on the year's accounts starting with 9.
                           Sql("UPDATE contabilidad SET cod_ter = @p1 WHERE cod_cue LIKE @p2 AND anno_con = @p0", Anno, "", "9%")
                           ' in January, which holds no other test's vouchers: 100 CDC, 200 ING, 300 EGR, 400 FVE, 500 FCO, 600 CCD, cash debited and
                           ' revenue credited, 2,100 each
                           For i = 0 To 5
                               ' Amounts are 100 × (i + 1): 100, 200, 300, 400, 500 and 600, which
                               ' add up to 2,100, and each uses the type at the same index.
                               ReportesTests.Comprobante(desc, New Date(2026, 1, 15), 100 * (i + 1), {"CDC", "ING", "EGR", "FVE", "FCO", "CCD"}(i))
                           Next
                           ans.OnForm = Responder(Sub(s)
                                                      Dim y = DirectCast(s, frmSelAnoContraloria)
                                                      ' Start and end month are both index 0, January
                                                      ' only.
                                                      y.txtAnno.Text = "2026" : y.cboMesInicio.SelectedIndex = 0 : y.cboMesFin.SelectedIndex = 0
                                                      Aceptar(y)
                                                  End Sub, vistos)
                           MenuComprobantesTests.Clic("tsmBalancePrueba")
                       End Sub)
        Assert.Empty(a.Messages)
        ' Looks up the single row of account c in the single trial balance received.
        Dim cuenta = Function(c As String) vistos.Filas.Single().Single(Function(r) CStr(r("cod_cue")) = c)
        ' Cash is debited 2,100 and never credited: each voucher is counted once.
        Assert.Equal({2100.0, 0.0}, {CDbl(cuenta("910505")("mov_deb")), CDbl(cuenta("910505")("mov_cre"))})
        ' Revenue mirrors cash with a credit of 2,100.
        Assert.Equal({0.0, 2100.0}, {CDbl(cuenta("914105")("mov_deb")), CDbl(cuenta("914105")("mov_cre"))})
        ' The month's closing balance of cash is its previous balance plus the month's 2,100
        ' debit.
        Assert.Equal(CDbl(cuenta("910505")("sal_ant")) + 2100, CDbl(cuenta("910505")("sal_mes")))
    End Sub

    ''' <summary>
    ''' Numerar Hojas prints one sheet a number, from the first to the last the user gives; Plan de Cuentas prints the chart
    ''' of the working year; both with the entity's name.
    ''' </summary>
    <Fact>
    Public Sub NumerarHojasYPlanDeCuentasSeImprimenDelMenu()
        Dim vistos As New Informes
        Dim entidades As New List(Of String)
        ' The two input boxes take these values in order: first sheet 5, last sheet 8.
        Dim numeros As New Queue(Of String)({"5", "8"})
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' the input boxes: the first and the last sheet, then OK
                           Dim respuesta = Responder(Sub(f)
                                                         Todos(f).OfType(Of TextBox)().First().Text = numeros.Dequeue()
                                                         DirectCast(f.AcceptButton, Button).PerformClick()
                                                     End Sub, vistos)
                           ans.OnForm = Function(f)
                                            ' Before delegating to Responder, the viewer's
                                            ' "Entidad" formula text is recorded.
                                            If TypeOf f Is frmReporteNet Then entidades.Add(DirectCast(f, frmReporteNet).g_Reporte.DataDefinition.FormulaFields("Entidad").Text)
                                            Return respuesta(f)
                                        End Function
                           MenuComprobantesTests.Clic("tsmNumerarHojas")
                           MenuComprobantesTests.Clic("tsmPlanCuentas")
                       End Sub)
        Assert.Empty(a.Messages)
        Assert.Equal({"Numerar Hojas", "Plan Contable"}, vistos.Titulos.ToArray())
        ' One row per sheet from 5 to 8 inclusive, each numbered in order.
        Assert.Equal({5, 6, 7, 8}, vistos.Filas(0).Select(Function(r) CInt(r("num_hoja"))).ToArray())
        Assert.Contains(vistos.Filas(1), Function(r) CStr(r("cod_cue")) = "910505")
        ' Every row of the chart belongs to the working year.
        Assert.All(vistos.Filas(1), Sub(r) Assert.Equal(Anno, CInt(r("anno_con"))))
        ' The formula text holds the entity name as a single-quoted literal.
        Assert.All(entidades, Sub(e) Assert.Equal("'COMERCIALIZADORA DEL VALLE DE PRUEBAS'", e))
    End Sub

    <Fact>
    Public Sub ListadosDeComprobantesYDocumentosDelPeriodo()
        Dim desc = "LISTADO " & Now.Ticks
        ' Four listing items, all filled for March by Marzo.
        Dim v = Informe("tsmComprabanteDiario,ListadoDeDocumentosToolStripMenuItem,tsmListadoMovimientosCuentaTerceros,tsmEstadoCajaBancos", desc)
        ' The titles arrive in click order.
        Assert.Equal({"Comprobantes de Diario", "Listado de Documentos", "Listado de Terceros por Código", "Estado de Caja y Bancos"}, v.Titulos.ToArray())
        Assert.Contains(v.Filas(0), Function(r) CStr(r("des_enc")) = desc)
        Assert.Contains(v.Filas(1), Function(r) CStr(r("des_enc")) = desc)
        ' The third viewer must hold exactly one row for the test voucher, on 910505 with a 250
        ' debit.
        Dim mov = v.Filas(2).Single(Function(r) CStr(r("des_enc")) = desc)
        Assert.Equal("910505", CStr(mov("cod_cue")))
        Assert.Equal(250.0, CDbl(mov("deb_det")))
    End Sub

    ''' <summary>
    ''' The cash and bank statement opens an account with its year's opening balance (which holds the earlier years) plus that
    ''' year's movements before the range.
    ''' </summary>
    <Fact>
    Public Sub EstadoDeCajaYBancosNoSumaOtraVezElAñoAnterior()
        ' A cash account of its own, so that its opening balance and movements are known exactly.
        Dim cuenta = "110595", desc = "CAJA AÑO ANTERIOR " & Now.Ticks
        ' Removes any row for the account left by an earlier run.
        Sql("DELETE FROM contabilidad WHERE cod_cue = @p0", cuenta)
        ' sal_0 is 1000 for the working year; @p4 "S" fills rec_mov, tradicional and niif, @p6 "N"
        ' fills aux_ter and pid_ter, and @p7 leaves cod_ter empty.
        Sql("INSERT INTO contabilidad (anno_con, cod_cue, cod_cue_niif, cod_depende, cod_depende_niif, nom_cue, nom_cue_niif, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, cod_ter, tradicional, niif, sal_0) " &
            "VALUES (@p0, @p1, @p1, @p2, @p2, @p3, @p3, @p4, 4, @p5, @p6, @p6, @p7, @p4, @p4, @p8)", Anno, cuenta, "1105", "CAJA MENOR DE PRUEBA", "S", "D", "N", "", 1000)
        ' tipo is True when the previous year has no CON type; the test then creates the type and
        ' deletes it afterwards, so the table is left as it was found.
        Dim tipo = CInt(Valor("SELECT COUNT(*) FROM con_tipo_movimiento WHERE anno = @p0 AND cod_tmc = @p1", Anno - 1, "CON")) = 0
        If tipo Then Sql("INSERT INTO con_tipo_movimiento (anno, cod_tmc, nom_tmc, con_tmc, tradicional, niif) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", Anno - 1, "CON", "COMPROBANTE DE CONSIGNACION", "0", "S", "N")
        ' 400 posted last June, which the 1000 opening balance is taken to include already.
        InformesNiifTests.Movimiento("CON", New Date(Anno - 1, 6, 10), desc, "", {cuenta, 400, 0}, {"914105", 0, 400})
        ' 100 in February, which lies before the March range Marzo sets.
        InformesNiifTests.Movimiento("CON", New Date(Anno, 2, 10), desc, "", {cuenta, 100, 0}, {"914105", 0, 100})
        ' Informe adds its own 250 voucher on 910505, which does not touch this account.
        Dim v = Informe("tsmEstadoCajaBancos", desc)
        ' The test data is removed right after the report has been read, and before the assertion
        ' runs.
        Sql("DELETE FROM con_detalle_movimiento WHERE id_enc IN (SELECT id_enc FROM con_encabezado_movimiento WHERE des_enc = @p0)", desc)
        Sql("DELETE FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)
        Sql("DELETE FROM contabilidad WHERE cod_cue = @p0", cuenta)
        If tipo Then Sql("DELETE FROM con_tipo_movimiento WHERE anno = @p0 AND cod_tmc = @p1", Anno - 1, "CON")
        ' 1,000 at the start of the year and 100 in February; the 400 of last June is already in the 1,000
        Assert.Equal(1100.0, CDbl(v.Filas.Single().Single(Function(r) CStr(r("cod_cue")) = cuenta)("sal_ant")))
    End Sub
End Class
