''' <summary>CON-02 / CON-06: vouchers through their list (frmMovContabilidad, frmMovContabilidadniif) and the editor it opens.</summary>
Public Class ComprobanteTests
    ''' <summary>
    ''' Abrir reproduces the menu's way of opening a voucher list. The Tag carries the voucher type
    ''' code, and the title is set after the form is shown.
    ''' </summary>
    Private Shared Function Abrir(Tipo As String, Titulo As String) As frmMovContabilidad
        ' ComprobanteDeConsignacionToolStripMenuItem_Click: New frmMovContabilidad, Tag = type, shown, titled
        Dim f As New frmMovContabilidad With {.Tag = Tipo}
        Ui.Show(f)
        f.Text = Titulo
        Return f
    End Function

    <Fact>
    Public Sub ComprobanteCuadradoMueveLosSaldosDeSusCuentas()
        Dim desc = "CONSIGNACION PRUEBA " & Now.Ticks
        ' The 910505 balance for the working year is taken before the run. COALESCE gives 0 when
        ' the account has no movements yet.
        Dim antes = CDbl(Valor("SELECT COALESCE(SUM(deb_det - cre_det), 0) FROM view_con_encabezado_detalle WHERE cod_cue = @p1 AND YEAR(fec_enc) = @p0", Anno, "910505"))
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Dim f = Abrir("CON", "Comprobante de Consignacion")
                           ' Each array is one voucher line: account, debit, credit. "1500,50" is
                           ' asserted below as 1500.5, so the comma is read as the decimal
                           ' separator.
                           ans.OnForm = MenuComprobantesTests.Registrar(Of frmMovimientoContabilidadRegistro)(desc, Nothing, {"910505", "1500,50", ""}, {"914105", "", "1500,50"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(300)
                           ' The list shows the new voucher after the editor returns OK
                           f.rbtBuscar_0.Checked = True
                           f.txtNoComprobante.Text = ""
                           f.btnBuscar_Click(Nothing, Nothing)
                           Assert.Contains(f.dgvMovimiento.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("des_enc").Value) = desc)
                       End Sub)
        ' A balanced voucher must be saved without any message.
        Assert.Empty(a.Messages)
        Dim enc = Tabla("SELECT * FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)
        Assert.Equal(1, enc.Rows.Count)
        Assert.Equal("CON", CStr(enc.Rows(0)("cod_tmc")))
        ' The header totals equal the sum of the line amounts on each side, 1500.5 debit and
        ' 1500.5 credit.
        Assert.Equal(1500.5, CDbl(enc.Rows(0)("deb_enc")))
        Assert.Equal(1500.5, CDbl(enc.Rows(0)("cre_enc")))
        Dim despues = CDbl(Valor("SELECT SUM(deb_det - cre_det) FROM view_con_encabezado_detalle WHERE cod_cue = @p1 AND YEAR(fec_enc) = @p0", Anno, "910505"))
        ' Debit minus credit on 910505 grows by exactly 1500.5, the debit of the first line.
        Assert.Equal(antes + 1500.5, despues)
        ' The credit line gives 914105 a net of 0 - 1500.5 = -1500.5 for this voucher.
        Assert.Equal(-1500.5, CDbl(Valor("SELECT SUM(deb_det - cre_det) FROM view_con_encabezado_detalle WHERE cod_cue = @p1 AND des_enc = @p0", desc, "914105")))
    End Sub

    <Fact>
    Public Sub ComprobanteDescuadradoNoSeGuarda()
        Dim desc = "DESCUADRADO " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Dim f = Abrir("CON", "Comprobante de Consignacion")
                           ' The debits total 100 and the credits total 90, so the voucher is out
                           ' of balance by 10.
                           ans.OnForm = MenuComprobantesTests.Registrar(Of frmMovimientoContabilidadRegistro)(desc, Nothing, {"910505", "100", ""}, {"914105", "", "90"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                       End Sub)
        Assert.Contains(a.Messages, Function(m) m.Contains("no está cuadrado"))
        ' The refused voucher leaves no header row behind.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)))
    End Sub

    <Fact>
    Public Sub CuentaNoAuxiliarNoRecibeMovimiento()
        Dim desc = "NO AUXILIAR " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Dim f = Abrir("CON", "Comprobante de Consignacion")
                           ' A single debit line on account 91 is enough to raise the
                           ' non-auxiliary message.
                           ans.OnForm = MenuComprobantesTests.Registrar(Of frmMovimientoContabilidadRegistro)(desc, Nothing, {"91", "100", ""})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                       End Sub)
        Assert.Contains(a.Messages, Function(m) m.Contains("no es auxiliar"))
    End Sub
    <Fact>
    Public Sub ComprobanteNiifSeGuardaEnLasTablasNiif()
        Dim desc = "NOTA NIIF " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' NotaDeContabilidad NIIF: New frmMovContabilidadniif, Tag = INC
                           Dim f As New frmMovContabilidadniif With {.Tag = "INC"}
                           Ui.Show(f)
                           f.Text = "Nota de Contabilidad NIIF"
                           ans.OnForm = MenuComprobantesTests.Registrar(Of frmMovimientoContabilidadRegistro)(desc, Nothing, {"910505", "80", ""}, {"914105", "", "80"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                       End Sub)
        Assert.Empty(a.Messages)
        ' No header is written to the ordinary table. The voucher's lines are found through
        ' view_con_encabezado_detalle1 instead.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)))
        Dim lineas = Tabla("SELECT * FROM view_con_encabezado_detalle1 WHERE des_enc = @p0 ORDER BY item", desc)
        Assert.Equal(2, lineas.Rows.Count)
        Assert.Equal("INC", CStr(lineas.Rows(0)("cod_tmc")))
        ' Ordered by item, the first line carries the 80 debit and the second carries the 80
        ' credit.
        Assert.Equal(80.0, CDbl(lineas.Rows(0)("deb_det")))
        Assert.Equal(80.0, CDbl(lineas.Rows(1)("cre_det")))
    End Sub
End Class
