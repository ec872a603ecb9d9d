''' <summary>ALM-38: Datos generales (a modal window) on the seeded settings: the document counters and the default
''' accounts of the issue tab, typed (their names are looked up) or chosen with the account pickers, are saved to
''' alm_configuracion, and the main window is usable again afterwards.</summary>
Public Class DatosGeneralesTests
    <Fact>
    Public Sub DatosGenerales_GuardaConsecutivosYCuentas()
        Sesion.Iniciar()
        Dim n = Unico()
        Dim principal As Form = Nothing
        Dim a = Ui.Run(Sub(ans)
                           pg.EstablecerCulturaRegionalColombia()
                           principal = Ui.Show(New Form())                 ' the main window the menu item opens it from
                           Dim cuenta = ElegirCuentas("2408", "2205", "6135")
                           ans.OnForm = Function(d) cuenta(d) OrElse Dialogo(Of frmDatosGenerales)(Sub(f)
                                                                                                          f.txtNumeroOrdenCompra.Text = CStr(n)
                                                                                                          f.txtCodigoDebito1.Text = "6135"
                                                                                                          f.txtcodigocosto.Text = "1435"
                                                                                                          Assert.Equal("COMERCIO AL POR MAYOR Y AL POR MENOR", f.txtCuentaDebito1.Text)
                                                                                                          Assert.Equal("MERCANCIAS NO FABRICADAS POR LA EMPRESA", f.txtcuentacosto.Text)
                                                                                                          f.TabControl1.SelectedTab = f.TabPage1                                 ' the issue tab
                                                                                                          For Each boton In {"Button2", "Button1", "btnSeleccionarCodigodescuentos"}     ' IVA, ICA, discounts
                                                                                                              Ui.Ctl(Of Button)(f, boton).PerformClick()
                                                                                                          Next
                                                                                                          Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                                                                      End Sub)(d)
                           Frm.frmDatosGenerales.ShowDialog()             ' as the menu item opens it
                           Assert.True(principal.Enabled, "the main window stays disabled")
                       End Sub, DialogResult.Yes)
        Assert.Empty(a.Messages.Where(Function(m) m <> "Desea guardar los cambios realizados?"))
        Assert.Equal("ALMACENISTA DE PRUEBAS/ALMACENISTA", Valor("SELECT CONCAT(nom_tercero_elabora_orden_egreso, '/', nom_cargo_elabora_orden_egreso) FROM view_alm_configuracion"))
        Assert.Equal(CStr(n) & "/6135/COMERCIO AL POR MAYOR Y AL POR MENOR/1435/2408/2205/6135",
                     Valor("SELECT CONCAT(num_orden_compra, '/', codigo_cuenta_debito1, '/', nombre_cuenta_debito1, '/', codigo_cuenta_costo, '/', " &
                           "codigo_cuenta_iva1, '/', codigo_cuenta_ica1, '/', codigo_cuenta_descuento) FROM alm_configuracion"))
    End Sub

    ''' <summary>
    ''' Answers the account pickers (frmPlanContableSeleccionar) one after another: each searches the next code and
    ''' chooses it among the accounts it lists (a picker that does not list it is closed with nothing chosen).
    ''' </summary>
    Friend Shared Function ElegirCuentas(ParamArray codigos As String()) As Func(Of Form, Boolean)
        Dim cola As New Queue(Of String)(codigos)
        Return Dialogo(Of frmPlanContableSeleccionar)(Sub(p)
                                                          Dim g = Ui.Ctl(Of DataGridView)(p, "dgvPlanContable")
                                                          Dim codigo = cola.Dequeue()
                                                          Ui.Ctl(Of TextBox)(p, "txtCodigo").Text = codigo
                                                          Ui.Ctl(Of Button)(p, "btnBuscar").PerformClick()
                                                          Dim fila = g.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells("cod_cue").Value) = codigo)
                                                          If fila Is Nothing Then p.Close() : Return
                                                          g.CurrentCell = fila.Cells("cod_cue")
                                                          Ui.Ctl(Of Button)(p, "btnSeleccionar").PerformClick()
                                                      End Sub)
    End Function
End Class
