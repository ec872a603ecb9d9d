Imports System.Windows.Forms

''' <summary>
''' Traditional vouchers opened from the main form's menu and toolbar items (CON-02 to CON-05): the handler opens the
''' list of its type, the list's Nuevo opens the type's editor, and the editor posts a balanced voucher.
''' </summary>
Public Class MenuComprobantesTests
    ''' <summary>The main form as the login leaves it (never shown: its Load runs the licence check).</summary>
    Friend Shared ReadOnly Property Mdi As mdiContabilidad
        Get
            Return Global.contabilidad.My.MyProject.Forms.mdiContabilidad
        End Get
    End Property

    ''' <summary>Clicks a menu or toolbar item of the main form, as a user does.</summary>
    Friend Shared Sub Clic(Item As String)
        Ui.Item(Mdi, Item).PerformClick()
        Ui.Pump(200)
    End Sub

    ''' <summary>Fills the voucher editor of type T with lines (account, debit, credit) and saves it.</summary>
    Friend Shared Function Registrar(Of T As frmMovimientoContabilidadRegistro)(Descripcion As String, Fecha As String, ParamArray Lineas As String()()) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is T Then Return False
                   Dim r = DirectCast(f, frmMovimientoContabilidadRegistro)
                   r.BeginInvoke(Sub()
                                     r.txtDes.Text = Descripcion
                                     If Fecha IsNot Nothing Then r.txtFecha.Text = Fecha
                                     For Each l In Lineas
                                         r.txtCodC.Text = l(0) : r.txtDeb.Text = l(1) : r.txtCre.Text = l(2)
                                         r.btnAgregar.PerformClick()
                                     Next
                                     r.btnGuardar.PerformClick()
                                     If r.Visible Then r.DialogResult = DialogResult.Cancel
                                 End Sub)
                   Return True
               End Function
    End Function

    Private Shared Function Lista(Of T As Form)() As T
        Return Mdi.MdiChildren.OfType(Of T)().Single()
    End Function

    Private Shared Sub Cerrar()
        For Each f In Mdi.MdiChildren
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub NotaCreditoDelMenuYDeLaBarraAbrenUnaListaQueRegistraNotas()
        Dim desc = "NOTA CREDITO " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Clic("tsmNotaCredito")
                           Clic("tsbNotaCredito")
                           Dim f = Lista(Of frmMovContabilidad)()
                           Assert.Equal("NCR", CStr(f.Tag))
                           Assert.Equal("Nota Crédito", f.Text)
                           ans.OnForm = Registrar(Of frmMovimientoContabilidadRegistro)(desc, Nothing, {"910505", "300", ""}, {"914105", "", "300"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           Cerrar()
                       End Sub)
        Assert.Empty(a.Messages)
        Dim lineas = Tabla("SELECT * FROM view_con_encabezado_detalle WHERE des_enc = @p0 ORDER BY item", desc)
        Assert.Equal(2, lineas.Rows.Count)
        Assert.Equal("NCR", CStr(lineas.Rows(0)("cod_tmc")))
        Assert.Equal(300.0, CDbl(lineas.Rows(0)("deb_det")))
        Assert.Equal(300.0, CDbl(lineas.Rows(1)("cre_det")))
    End Sub

    <Fact>
    Public Sub ComprobanteDeEgresoRegistraUnEgresoCuadrado()
        Dim desc = "EGRESO " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Clic("tsbComprobanteEgreso")
                           Dim f = Lista(Of frmMovContabilidadEgreso)()
                           Assert.Equal("EGR", CStr(f.Tag))
                           ans.OnForm = Registrar(Of frmMovimientoContabilidadEgresoRegistro)(desc, Nothing, {"914105", "1200", ""}, {"911005", "", "1200"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           Cerrar()
                       End Sub)
        Assert.Empty(a.Messages)
        Dim enc = Tabla("SELECT * FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)
        Assert.Equal(1, enc.Rows.Count)
        Assert.Equal("EGR", CStr(enc.Rows(0)("cod_tmc")))
        Assert.Equal(1200.0, CDbl(enc.Rows(0)("deb_enc")))
        Assert.Equal(1200.0, CDbl(enc.Rows(0)("cre_enc")))
    End Sub

    <Fact>
    Public Sub FacturasDeCompraYVentaSonListasDistintas()
        Dim desc = "FACTURA VENTA " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Clic("tsmFacturaCompra")
                           Clic("tsbFacturaVenta")
                           Dim listas = Mdi.MdiChildren.OfType(Of frmMovContabilidadFactura)().ToList()
                           Assert.Equal({"FCO", "FVE"}, listas.Select(Function(l) CStr(l.Tag)).OrderBy(Function(s) s).ToArray())
                           Dim f = listas.Single(Function(l) CStr(l.Tag) = "FVE")
                           ans.OnForm = Registrar(Of frmMovimientoContabilidadFacturaRegistro)(desc, Nothing, {"910505", "500", ""}, {"914105", "", "500"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           Cerrar()
                       End Sub)
        Assert.Empty(a.Messages)
        Assert.Equal("FVE", CStr(Valor("SELECT cod_tmc FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)))
    End Sub

    <Fact>
    Public Sub SaldosInicialesSeGuardanEnSusTablasYSonUnoSolo()
        Dim desc = "SALDO INICIAL " & Now.Ticks
        Sql("DELETE FROM con_detalle_movimiento_sal_ini WHERE id_enc IN (SELECT id_enc FROM con_encabezado_movimiento_sal_ini WHERE cod_tmc = 'SIN')")
        Sql("DELETE FROM con_encabezado_movimiento_sal_ini WHERE cod_tmc = 'SIN'")
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Clic("tsmSaldoInicial")
                           Dim f = Lista(Of frmMovContabilidadSaldoInicial)()
                           Assert.Equal("SIN", CStr(f.Tag))
                           ans.OnForm = Registrar(Of frmMovimientoContabilidadSaldoInicialRegistro)(desc, "01/01/2026", {"911005", "5000", ""}, {"914105", "", "5000"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           Assert.Contains(f.dgvMovimiento.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("des_enc").Value) = desc)
                           ' a second opening entry is refused
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Cerrar()
                       End Sub)
        Assert.Contains(a.Messages, Function(m) m.StartsWith("Ya existe el movimiento de saldo inicial"))
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM view_con_encabezado_detalle_sal_ini WHERE des_enc = @p0 AND cod_tmc = 'SIN'", desc)))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)))
    End Sub
End Class
