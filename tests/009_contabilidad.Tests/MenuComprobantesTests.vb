''' <summary>
''' Traditional vouchers opened from the main form's menu and toolbar items (CON-02 to CON-05): the handler opens the
''' list of its type, the list's Nuevo opens the type's editor, and the editor posts a balanced voucher.
''' </summary>
Public Class MenuComprobantesTests
    ''' <summary>The main form as the login leaves it (never shown: its Load runs the licence check).</summary>
    Friend Shared ReadOnly Property Mdi As mdiContabilidad
        Get
            ' Reads the default instance from the My.Forms collection, so each call returns the
            ' same main form object, and every list a handler opens is looked up among its
            ' MdiChildren.
            Return Global.contabilidad.My.MyProject.Forms.mdiContabilidad
        End Get
    End Property

    ''' <summary>Clicks a menu or toolbar item of the main form, as a user does.</summary>
    Friend Shared Sub Clic(Item As String)
        ' Ui.Item finds the item by name on the main form, and PerformClick runs the same Click
        ' handler a user's click would.
        Ui.Item(Mdi, Item).PerformClick()
        ' Pumping lets the form the handler opened, and any BeginInvoke an answerer queued, run
        ' before the caller inspects MdiChildren or the database.
        Ui.Pump(200)
    End Sub

    ''' <summary>Fills the voucher editor of type T with lines (account, debit, credit) and saves it.</summary>
    Friend Shared Function Registrar(Of T As frmMovimientoContabilidadRegistro)(Descripcion As String, Fecha As String, ParamArray Lineas As String()()) As Func(Of Form, Boolean)
        ' Passing Nothing as Abono makes Abonar skip the instalment grid, so a plain voucher is
        ' typed and saved by the same code as one with payments.
        Return Abonar(Of T)(Descripcion, Fecha, Nothing, Lineas)
    End Function

    ''' <summary>Fills the voucher editor of type T with lines (account, debit, credit[, third party]), types Abono on each
    ''' instalment it lists (unless Nothing) and saves it.</summary>
    Friend Shared Function Abonar(Of T As frmMovimientoContabilidadRegistro)(Descripcion As String, Fecha As String, Abono As String, ParamArray Lineas As String()()) As Func(Of Form, Boolean)
        ' The returned predicate is meant for an answerer's OnForm: it returns False for a form it
        ' does not handle, and True once it has queued the filling of the editor.
        Return Function(f)
                   ' Only forms of type T, or a type derived from it, are claimed; any other modal
                   ' form returns False and is left to the answerer.
                   If Not TypeOf f Is T Then Return False
                   ' The cast is to the base type because the text boxes and buttons used below
                   ' are reached through frmMovimientoContabilidadRegistro, which T is constrained
                   ' to.
                   Dim r = DirectCast(f, frmMovimientoContabilidadRegistro)
                   ' BeginInvoke defers the typing until the answerer has returned and the modal
                   ' editor's own message loop is running, so the clicks below reach a shown form.
                   r.BeginInvoke(Sub()
                                     r.txtDes.Text = Descripcion
                                     ' Nothing keeps whatever date the editor loaded; for example,
                                     ' the opening-balance test passes "01/01/2026" because its
                                     ' entry needs that date.
                                     If Fecha IsNot Nothing Then r.txtFecha.Text = Fecha
                                     For Each l In Lineas
                                         ' Each line is account, debit, credit in that order, and
                                         ' an empty string leaves that side blank: {"910505",
                                         ' "450", ""} is a debit of 450 on 910505.
                                         r.txtCodC.Text = l(0) : r.txtDeb.Text = l(1) : r.txtCre.Text = l(2)
                                         ' The optional fourth element is a third-party code; this
                                         ' code does not clear txtCodTer for a line that has none.
                                         If l.Length > 3 Then r.txtCodTer.Text = l(3)
                                         ' Agregar adds the typed line to the editor, so lines are
                                         ' added in the order of the Lineas array.
                                         r.btnAgregar.PerformClick()
                                     Next
                                     If Abono IsNot Nothing Then
                                         ' Every row dgvPago holds at this point gets the same
                                         ' Abono in its abono_pago cell, after all lines have been
                                         ' added.
                                         For Each p As DataGridViewRow In r.dgvPago.Rows
                                             p.Cells("abono_pago").Value = Abono
                                         Next
                                     End If
                                     ' Guardar runs only after all lines and instalments are in
                                     ' place.
                                     r.btnGuardar.PerformClick()
                                     ' If the editor is still visible after Guardar, setting
                                     ' DialogResult ends its ShowDialog so the handler that opened
                                     ' it can return and the test does not hang.
                                     If r.Visible Then r.DialogResult = DialogResult.Cancel
                                 End Sub)
                   ' True tells the answerer that this form was handled.
                   Return True
               End Function
    End Function

    ''' <summary>Modificar of the voucher Descripcion in its list: the editor of type T opens, Ver reads it, and it is saved.</summary>
    Friend Shared Sub Modificar(Of T As frmMovimientoContabilidadRegistro)(ans As DialogAnswerer, Lista As Form, Descripcion As String, Ver As Action(Of T))
        ' The list's movement grid is found by name through Ui.Ctl.
        Dim dgv = Ui.Ctl(Of DataGridView)(Lista, "dgvMovimiento")
        ' Making a cell of the row current selects that voucher for Modificar; Single throws
        ' unless exactly one row has this description, which is why the tests append Now.Ticks to
        ' their descriptions.
        dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("des_enc").Value) = Descripcion).Cells("num_enc")
        ' The answerer is replaced before the click because Modificar opens the editor modally,
        ' and the answerer must already be in place when the editor shows.
        ans.OnForm = Function(e)
                         ' DirectCast without a type check: whatever form the answerer is offered
                         ' is taken to be the editor, and any other form throws
                         ' InvalidCastException.
                         Dim r = DirectCast(e, T)
                         r.BeginInvoke(Sub()
                                           ' Ver reads or changes the loaded editor before
                                           ' Guardar; an empty Ver saves the voucher as it was
                                           ' loaded.
                                           Ver(r)
                                           r.btnGuardar.PerformClick()
                                       End Sub)
                         Return True
                     End Function
        ' tsmModificar on the list opens the editor for the row made current above.
        Ui.Item(Lista, "tsmModificar").PerformClick()
        Ui.Pump(200)
    End Sub

    ''' <summary>
    ''' Single throws if the main form has no child of type T or more than one, so the check that a
    ''' menu item and a toolbar button reuse one list rests on this helper.
    ''' </summary>
    Private Shared Function Lista(Of T As Form)() As T
        Return Mdi.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>
    ''' Closes every MDI child so that the next test starts with no lists open on the shared main
    ''' form.
    ''' </summary>
    Private Shared Sub Cerrar()
        For Each f In Mdi.MdiChildren
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub NotaCreditoYEgresoAbrenUnaListaDeSuTipo()
        ' Ui.Run returns an object whose Messages collects the messages shown while the body ran;
        ' the assertion after it expects none.
        Dim a = Ui.Run(Sub()
                           Iniciar()
                           ' the menu item and the toolbar button open one list
                           Clic("tsmNotaCredito")
                           ' The toolbar button is clicked after the menu item. Lista's Single
                           ' then fails if a second frmMovContabilidad was opened instead of
                           ' reusing the first.
                           Clic("tsbNotaCredito")
                           Dim f = Lista(Of frmMovContabilidad)()
                           ' The list's Tag carries the voucher type code, and the two clicks must
                           ' produce one list with type NCR.
                           Assert.Equal("NCR", CStr(f.Tag))
                           Assert.Equal("Nota Crédito", f.Text)
                           Clic("tsbComprobanteEgreso")
                           ' The egreso button opens a list of a different class, and that list
                           ' carries its own type code in its Tag.
                           Assert.Equal("EGR", CStr(Lista(Of frmMovContabilidadEgreso)().Tag))
                           Cerrar()
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub ComprobanteDiarioMuestraSusLineasDespuesDeGuardar()
        ' Now.Ticks makes the description unique across runs, so the Single lookups by des_enc
        ' match only this test's voucher.
        Dim desc = "COMPROBANTE DIARIO " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Clic("tsmComprobanteDiarioContabilidad")
                           Dim f = Lista(Of frmMovContabilidadDiario)()
                           Assert.Equal("CCD", CStr(f.Tag))
                           ' Two lines of 450 each, a debit on 910505 and a credit on 914105, so
                           ' the voucher balances; Nothing keeps the editor's default date.
                           ans.OnForm = Registrar(Of frmMovimientoContabilidadDiarioRegistro)(desc, Nothing, {"910505", "450", ""}, {"914105", "", "450"})
                           ' Nuevo opens the editor modally, and the answerer installed just
                           ' before fills it and saves it.
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           ' the list shows the saved voucher; chosen, its lines with their description
                           f.dgvMovimiento.CurrentCell = f.dgvMovimiento.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("des_enc").Value) = desc).Cells("num_enc")
                           Dim lineas = f.dgv.Rows.Cast(Of DataGridViewRow)().ToList()
                           ' The lines come back in the order they were added, with the debit line
                           ' first.
                           Assert.Equal({"910505", "914105"}, lineas.Select(Function(r) CStr(r.Cells("codigo").Value)).ToArray())
                           ' The description was typed once in txtDes, yet each saved line must
                           ' carry it as descripcion_detalle.
                           Assert.All(lineas, Sub(r) Assert.Equal(desc, CStr(r.Cells("descripcion_detalle").Value)))
                           Cerrar()
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub FacturasDeCompraYVentaSonListasDistintas()
        Dim desc = "FACTURA VENTA " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Clic("tsmFacturaCompra")
                           Clic("tsbFacturaVenta")
                           ' The purchase item and the sales button each open a child of the same
                           ' class, and only the Tag tells the two lists apart.
                           Dim listas = Mdi.MdiChildren.OfType(Of frmMovContabilidadFactura)().ToList()
                           ' OrderBy makes the comparison independent of the order in which the
                           ' two lists were opened.
                           Assert.Equal({"FCO", "FVE"}, listas.Select(Function(l) CStr(l.Tag)).OrderBy(Function(s) s).ToArray())
                           Dim f = listas.Single(Function(l) CStr(l.Tag) = "FVE")
                           ' A balanced sale of 500, debit 910505 and credit 914105, saved from
                           ' the FVE list only.
                           ans.OnForm = Registrar(Of frmMovimientoContabilidadFacturaRegistro)(desc, Nothing, {"910505", "500", ""}, {"914105", "", "500"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           Cerrar()
                       End Sub)
        Assert.Empty(a.Messages)
        ' This is read after Ui.Run has returned: a voucher saved from the FVE list is stored with
        ' cod_tmc FVE in the common header table.
        Assert.Equal("FVE", CStr(Valor("SELECT cod_tmc FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)))
    End Sub

    <Fact>
    Public Sub SaldosInicialesSeGuardanEnSusTablasYSonUnoSolo()
        Dim desc = "SALDO INICIAL " & Now.Ticks
        ' The detail rows are found through their header's id_enc, so they are deleted before the
        ' headers. Clearing every SIN entry lets the first Nuevo below save.
        Sql("DELETE FROM con_detalle_movimiento_sal_ini WHERE id_enc IN (SELECT id_enc FROM con_encabezado_movimiento_sal_ini WHERE cod_tmc = @p0)", "SIN")
        Sql("DELETE FROM con_encabezado_movimiento_sal_ini WHERE cod_tmc = @p0", "SIN")
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Clic("tsmSaldoInicial")
                           Dim f = Lista(Of frmMovContabilidadSaldoInicial)()
                           Assert.Equal("SIN", CStr(f.Tag))
                           ' Opening entry on 01/01/2026 for 5000: debit 911005 and credit 914105.
                           ans.OnForm = Registrar(Of frmMovimientoContabilidadSaldoInicialRegistro)(desc, "01/01/2026", {"911005", "5000", ""}, {"914105", "", "5000"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           ' After saving, the list shows the new opening entry.
                           Assert.Contains(f.dgvMovimiento.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("des_enc").Value) = desc)
                           ' a second opening entry is refused
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Cerrar()
                       End Sub)
        Assert.Contains(a.Messages, Function(m) m.StartsWith("Ya existe el movimiento de saldo inicial"))
        ' Two rows in the opening-balance view for this description, one for each line of the
        ' single saved entry.
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM view_con_encabezado_detalle_sal_ini WHERE des_enc = @p0 AND cod_tmc = @p1", desc, "SIN")))
        ' Opening entries go only to the _sal_ini tables, and none reach the common header table.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)))
    End Sub

    <Fact>
    Public Sub ComprobanteDiarioModificadoAbreConSuDescripcionYSusLineas()
        Dim desc = "DIARIO MODIFICADO " & Now.Ticks
        ' visto is filled inside Ver, which runs on the editor, and is checked after Ui.Run has
        ' returned.
        Dim visto As Object() = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Clic("tsmComprobanteDiarioContabilidad")
                           Dim f = Lista(Of frmMovContabilidadDiario)()
                           ans.OnForm = Registrar(Of frmMovimientoContabilidadDiarioRegistro)(desc, Nothing, {"910505", "450", ""}, {"914105", "", "450"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           ' Modificar: the editor shows the description and the lines; saved with the description changed
                           Modificar(Of frmMovimientoContabilidadDiarioRegistro)(ans, f, desc, Sub(r)
                                                                                                   ' Captures the loaded description and the editor's
                                                                                                   ' grid row count; the expected {desc, 2} means both
                                                                                                   ' lines were loaded.
                                                                                                   visto = {r.txtDes.Text, r.dgv.RowCount}
                                                                                                   ' The only change before saving is the description,
                                                                                                   ' so the check below finds the voucher under its new
                                                                                                   ' name.
                                                                                                   r.txtDes.Text = desc & " EDITADO"
                                                                                               End Sub)
                           Cerrar()
                       End Sub)
        Assert.Empty(a.Messages)
        Assert.Equal(New Object() {desc, 2}, visto)
        ' Two rows under the edited description with type CCD: the edit kept both lines and the
        ' voucher type.
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM view_con_encabezado_detalle WHERE des_enc = @p0 AND cod_tmc = @p1", desc & " EDITADO", "CCD")))
    End Sub

    <Fact>
    Public Sub FacturaConservaElNumeroDigitadoDespuesDeModificarla()
        Dim desc = "FACTURA NUMERADA " & Now.Ticks
        Dim num = "FV-" & Unico()
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Clic("tsmFacturaVenta")
                           Dim f = Lista(Of frmMovContabilidadFactura)()
                           Dim llenar = Registrar(Of frmMovimientoContabilidadFacturaRegistro)(desc, Nothing, {"910505", "500", ""}, {"914105", "", "500"})
                           ' Wraps the Registrar answerer: the document number and an observation
                           ' are typed at once, while llenar defers its own filling, so num is
                           ' already in place when Guardar runs.
                           ans.OnForm = Function(e)
                                            Dim r = TryCast(e, frmMovimientoContabilidadFacturaRegistro)
                                            ' TryCast lets a form of another type pass through to
                                            ' llenar, which returns False for it.
                                            If r IsNot Nothing Then r.txtNumDocumento.Text = num : r.txtObs.Text = "REMISION 12"
                                            Return llenar(e)
                                        End Function
                           ' Nuevo opens the editor, and the wrapping answerer fills it with num
                           ' and the two lines of 500.
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           ' Modificar, saved as it is
                           Modificar(Of frmMovimientoContabilidadFacturaRegistro)(ans, f, desc, Sub(r)
                                                                                                End Sub)
                           Cerrar()
                       End Sub)
        Assert.Empty(a.Messages)
        ' num_doc must survive a round trip through the editor: typed on creation, loaded by
        ' Modificar and saved again.
        Assert.Equal(num, CStr(Valor("SELECT num_doc FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)))
    End Sub
End Class
