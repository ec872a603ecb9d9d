''' <summary>ALM-04 Aplica VNR (last test) and ALM-11, ALM-13 and ALM-15: the accounts linked to an article: the article is found under its type, the
''' accounts typed by code (their names come from the chart of accounts), Asignar copies them to the grid, Guardar
''' writes them to the link row.</summary>
Public Class EnlacesContablesTests
    ''' <summary>
    ''' Seeds the catalogs through ArticulosTests.Catalogos(n) and adds one consumable article C(n)
    ''' in subgroup A(n)01 with a sale price of 1500 and an average cost of 1000. The VNR tests rely
    ''' on these numbers: choosing the sale price as the estimated price makes valor_estimado 1500.
    ''' </summary>
    Private Shared Sub Articulo(n As Integer)
        ArticulosTests.Catalogos(n)
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo, pre_articulo, val_promedio) VALUES (@p0, @p1, @p2, 'C', 1500, 1000)", "C" & n, "ARTICULO C" & n, "A" & n & "01")
    End Sub

    <Fact>
    Public Sub EnlaceTipoIngreso_GuardaLasCuentas()
        Sesion.Iniciar()
        ' Every row this test inserts or reads is keyed by n, so the final queries see only this
        ' test's rows.
        Dim n = Unico()
        Articulo(n)
        ' The receipt type affects accounting ('S'), and its name carries n so FindStringExact
        ' below picks this type and no other.
        Ejecutar("INSERT INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'E', 'S')", CStr(n), "COMPRA C" & n)
        ' The link row exists before the window opens, with ide_registro n and no accounts; the
        ' closing query reads this same row, so Guardar has to fill it rather than add a new one.
        Ejecutar("INSERT INTO alm_articulo_orden_ingreso_tipo_contabilidad (ide_registro, cod_articulo, cod_tipo_ingreso) VALUES (@p0, @p1, @p2)", CStr(n), "C" & n, CStr(n))
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmArticuloTipoIngresoContabilidad)
                           Dim tipo = Ui.Ctl(Of ComboBox)(f, "cboTipoIngreso")
                           ' FindStringExact returns -1 when no item matches, and assigning -1
                           ' clears the selection instead of throwing.
                           tipo.SelectedIndex = tipo.FindStringExact("COMPRA C" & n)
                           Ui.Ctl(Of RadioButton)(f, "rbtCodigo").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = "C" & n
                           Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()                    ' every subgroup
                           Assert.Equal(1, Ui.Ctl(Of DataGridView)(f, "dgvArticulo").RowCount)
                           Ui.Item(f, "tsmGuardar").PerformClick()                              ' before Asignar: the accounts are missing
                           ' The whole message list is compared, so this refusal has to be the
                           ' only message raised so far.
                           Assert.Equal({"Debe asignar el código debito a cada artículo seleccionado."}, ans.Messages.ToArray())
                           ' Typing a code looks up its name in the chart of accounts, as the
                           ' credit name check below shows for 2205.
                           Ui.Ctl(Of TextBox)(f, "txtCodigoDebito").Text = "1435"
                           Ui.Ctl(Of TextBox)(f, "txtCodigoCredito").Text = "2205"
                           Assert.Equal("PROVEEDORES NACIONALES", Ui.Ctl(Of TextBox)(f, "txtCuentaCredito").Text)
                           ' Each modal form is now answered by the picker helper, whose queue
                           ' holds one code, so exactly one picker is expected: the IVA one opened
                           ' next.
                           ans.OnForm = DatosGeneralesTests.ElegirCuentas("2408")
                           ' The IVA account comes from the picker, while ICA is typed, so both
                           ' ways of entering an account are exercised.
                           Ui.Ctl(Of Button)(f, "btnSeleccionarCodigoIVA").PerformClick()
                           Ui.Ctl(Of TextBox)(f, "txtCodigoICA").Text = "2408"
                           Ui.Ctl(Of Button)(f, "btnAsignar").PerformClick()
                           ' This second Guardar is the one expected to write the row, now that
                           ' Asignar has copied the accounts to the grid.
                           Ui.Item(f, "tsmGuardar").PerformClick()
                       End Sub, DialogResult.Yes)
        ' Skip(1) drops the refusal expected from the first Guardar; any later message starting
        ' with "Debe" would mean the second save was refused too.
        Assert.Empty(a.Messages.Skip(1).Where(Function(m) m.StartsWith("Debe")))
        ' The debit name is not typed but looked up for 1435, the credit 2205 is expected in both
        ' credito_codigo and credito_codigo_niif, and 2408 is the code the picker chose.
        Assert.Equal("1435/MERCANCIAS NO FABRICADAS POR LA EMPRESA/2205/2205/2408", Valor("SELECT CONCAT(debito_codigo, '/', debito_cuenta, '/', credito_codigo, '/', credito_codigo_niif, '/', codigo_cuenta_iva) FROM alm_articulo_orden_ingreso_tipo_contabilidad WHERE ide_registro=@p0", CStr(n)))
    End Sub

    <Fact>
    Public Sub EnlaceTipoEgreso_GuardaLasCuentas()
        Sesion.Iniciar()
        Dim n = Unico()
        Articulo(n)
        Ejecutar("INSERT INTO alm_orden_egreso_tipo (cod_tipo_egreso, nom_tipo_egreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'E', 'S')", CStr(n), "CONSUMO C" & n)
        ' This is a blank link row keyed by n, as in the receipt test, and the final query reads
        ' it by ide_registro.
        Ejecutar("INSERT INTO alm_articulo_orden_egreso_tipo_contabilidad (ide_registro, cod_articulo, cod_tipo_egreso) VALUES (@p0, @p1, @p2)", CStr(n), "C" & n, CStr(n))
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmArticuloTipoEgresoContabilidad)
                           Dim tipo = Ui.Ctl(Of ComboBox)(f, "cboTipoEgreso")
                           tipo.SelectedIndex = tipo.FindStringExact("CONSUMO C" & n)
                           Ui.Ctl(Of RadioButton)(f, "rbtCodigo").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = "C" & n
                           Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                           Assert.Equal(1, Ui.Ctl(Of DataGridView)(f, "dgvArticulo").RowCount)
                           Ui.Ctl(Of TextBox)(f, "txtCodigoDebito").Text = "6135"
                           Ui.Ctl(Of TextBox)(f, "txtCodigoCredito").Text = "1435"
                           ' Asignar comes before Guardar here; this test has no refused save.
                           Ui.Ctl(Of Button)(f, "btnAsignar").PerformClick()
                           Ui.Item(f, "tsmGuardar").PerformClick()
                       End Sub, DialogResult.Yes)
        ' The credit name is expected to be the one looked up for 1435, although only its code was
        ' typed.
        Assert.Equal("6135/1435/MERCANCIAS NO FABRICADAS POR LA EMPRESA", Valor("SELECT CONCAT(debito_codigo, '/', credito_codigo, '/', credito_cuenta) FROM alm_articulo_orden_egreso_tipo_contabilidad WHERE ide_registro=@p0", CStr(n)))
    End Sub

    <Fact>
    Public Sub AjusteVnr_GuardaCuentasYValorNetoRealizable()
        Sesion.Iniciar()
        Dim n = Unico()
        Articulo(n)
        ' The type code '1' is fixed rather than keyed by n, so INSERT IGNORE lets the row be
        ' shared with other tests and runs.
        Ejecutar("INSERT IGNORE INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, interno_externo, afecta_contabilidad) VALUES ('1', 'COMPRAS', 'E', 'S')")
        ' No credit account is typed in this test, yet 1435 is expected as credito_codigo; the
        ' only 1435 given is the debit of this receipt link for type '1'.
        Ejecutar("INSERT INTO alm_articulo_orden_ingreso_tipo_contabilidad (ide_registro, cod_articulo, cod_tipo_ingreso, debito_codigo, debito_cuenta, debito_codigo_niif, debito_cuenta_niif) VALUES (@p0, @p1, '1', '1435', 'MERCANCIAS', '1435', 'MERCANCIAS NIIF')", CStr(n), "C" & n)
        ' This blank VNR link row is the one Guardar must fill and the final query reads.
        Ejecutar("INSERT INTO alm_articulo_vna_contabilidad (ide_registro, cod_articulo) VALUES (@p0, @p1)", CStr(n), "C" & n)
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmArticulovnrContabilidad)
                           Ui.Ctl(Of RadioButton)(f, "rbtCodigo").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = "C" & n
                           Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                           Assert.Equal(1, Ui.Ctl(Of DataGridView)(f, "dgvArticulo").RowCount)
                           Ui.Ctl(Of TextBox)(f, "txtCodigoDebito").Text = "6135"
                           Ui.Ctl(Of RadioButton)(f, "rbtpromedioventas").Checked = True      ' estimated price: the sale price
                           Ui.Ctl(Of TextBox)(f, "txtvalorgasto").Text = "1000"
                           ' The percentage is typed with a comma as the decimal separator and is
                           ' taken as 0.1, as the trace on Button1 shows.
                           Ui.Ctl(Of TextBox)(f, "txtporcentajegasto").Text = "0,1"
                           Ui.Ctl(Of Button)(f, "btnAsignar").PerformClick()
                           Ui.Ctl(Of Button)(f, "Button1").PerformClick()                    ' expense 1000 x 0.1 = 100, VNR 1500 - 100
                           Ui.Item(f, "tsmGuardar").PerformClick()
                       End Sub, DialogResult.Yes)
        ' The trace gives valor_estimado 1500 from the sale price, valor_gasto 1000 x 0.1 = 100,
        ' and vna 1500 - 100 = 1400. ROUND lets stored decimals compare as whole numbers.
        Assert.Equal("6135/1435/1500/100/1400", Valor("SELECT CONCAT(debito_codigo, '/', credito_codigo, '/', ROUND(valor_estimado), '/', ROUND(valor_gasto), '/', ROUND(vna)) FROM alm_articulo_vna_contabilidad WHERE ide_registro=@p0", CStr(n)))
    End Sub

    ''' <summary>Calcular: the adjustment is (valor estimado - VNR) x stock; Guardar posts it as a VNR voucher, the
    ''' credit account credited and the debit account debited.</summary>
    <Fact>
    Public Sub AplicaVnr_ContabilizaElAjuste()
        Sesion.Iniciar()
        Dim n = Unico()
        Articulo(n)
        ' A stock of 5 is the multiplier in the adjustment: (1500 - 1400) x 5 = 500.
        Ejecutar("UPDATE alm_articulo SET can_articulo=5 WHERE cod_articulo=@p0", "C" & n)
        Ejecutar("INSERT INTO alm_articulo_vna_contabilidad (ide_registro, cod_articulo, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta, valor_estimado, vna) VALUES (@p0, @p1, '6135', 'COMERCIO', '1435', 'MERCANCIAS', 1500, 1400)", CStr(n), "C" & n)
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmArticulovnraplicar)
                           Ui.Ctl(Of RadioButton)(f, "rbtCodigo").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = "C" & n
                           Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                           Dim g = Ui.Ctl(Of DataGridView)(f, "dgvArticulo")
                           Assert.Equal(1, g.RowCount)
                           Dim todo = Ui.Ctl(Of CheckBox)(f, "chkseleccionartodovna")
                           ' Checked raises its change event only when the value actually changes,
                           ' so the box is first unticked to make ticking it run the select-all
                           ' logic.
                           todo.Checked = False : todo.Checked = True                          ' Seleccionar todo (ticked at start) ticks every row
                           Ui.Ctl(Of MaskedTextBox)(f, "mskfechacomprobante").Text = "01/01/2026"
                           Ui.Ctl(Of Button)(f, "btnAsignar").PerformClick()
                           ' 500 is (valor_estimado 1500 - vna 1400) x stock 5.
                           Assert.Equal(500.0, CDbl(g.Rows(0).Cells("total_ajustes").Value))
                           Assert.True(CBool(g.Rows(0).Cells("aplica_vnr").Value), "aplica")
                           Ui.Ctl(Of Button)(f, "btnguardar").PerformClick()
                       End Sub, DialogResult.Yes)
        Assert.Contains("Comprobante contable realizado con exito", a.Messages)
        ' The voucher is found through its detail line whose description is the article code,
        ' limited to vouchers of type VNR.
        Dim enc = Valor("SELECT d.id_enc FROM con_detalle_movimiento d JOIN con_encabezado_movimiento e ON e.id_enc = d.id_enc WHERE e.cod_tmc='VNR' AND d.des_det=@p0", "C" & n)
        ' Each SUM takes a single side of a single account, so this checks that 500 was debited to
        ' 6135 and 500 credited to 1435.
        Assert.Equal("500/500", Valor("SELECT CONCAT(ROUND(SUM(CASE WHEN cod_cue='6135' THEN deb_det END)), '/', ROUND(SUM(CASE WHEN cod_cue='1435' THEN cre_det END))) FROM con_detalle_movimiento WHERE id_enc=@p0", enc))
    End Sub

    ''' <summary>Two articles, Calcular clicked twice before Guardar: the voucher header carries the adjustments once (500 +
    ''' 600) and its four lines are numbered 1 to 4.</summary>
    <Fact>
    Public Sub AplicaVnr_CalcularDosVecesNoDuplicaElTotal()
        Sesion.Iniciar()
        Dim n = Unico()
        Articulo(n)
        ' The second article's code is C(n)B, so a code search for C(n) lists both articles, as
        ' the row count of 2 checks. Its adjustment is (1000 - 700) x 2 = 600.
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo, pre_articulo, val_promedio, can_articulo) VALUES (@p0, @p1, @p2, 'C', 1000, 700, 2)", "C" & n & "B", "ARTICULO C" & n & "B", "A" & n & "01")
        Ejecutar("UPDATE alm_articulo SET can_articulo=5 WHERE cod_articulo=@p0", "C" & n)
        ' The second VNR row gets ide_registro n followed by "1", so its key differs from the
        ' first row's.
        Ejecutar("INSERT INTO alm_articulo_vna_contabilidad (ide_registro, cod_articulo, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta, valor_estimado, vna) VALUES (@p0, @p1, '6135', 'COMERCIO', '1435', 'MERCANCIAS', 1500, 1400), (@p2, @p3, '6135', 'COMERCIO', '1435', 'MERCANCIAS', 1000, 700)", CStr(n), "C" & n, CStr(n) & "1", "C" & n & "B")
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmArticulovnraplicar)
                           Ui.Ctl(Of RadioButton)(f, "rbtCodigo").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = "C" & n
                           Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                           Assert.Equal(2, Ui.Ctl(Of DataGridView)(f, "dgvArticulo").RowCount)
                           Dim todo = Ui.Ctl(Of CheckBox)(f, "chkseleccionartodovna")
                           todo.Checked = False : todo.Checked = True
                           Ui.Ctl(Of MaskedTextBox)(f, "mskfechacomprobante").Text = "01/01/2026"
                           Ui.Ctl(Of Button)(f, "btnAsignar").PerformClick()
                           ' A second Calcular must not add the adjustments again; if it did, the
                           ' header would show 2200 instead of 1100.
                           Ui.Ctl(Of Button)(f, "btnAsignar").PerformClick()
                           Ui.Ctl(Of Button)(f, "btnguardar").PerformClick()
                       End Sub, DialogResult.Yes)
        Assert.Contains("Comprobante contable realizado con exito", a.Messages)
        ' The first article's line is enough to find the voucher, since both articles are posted
        ' in one voucher.
        Dim enc = Valor("SELECT d.id_enc FROM con_detalle_movimiento d JOIN con_encabezado_movimiento e ON e.id_enc = d.id_enc WHERE e.cod_tmc='VNR' AND d.des_det=@p0", "C" & n)
        ' 1100 = 500 + 600, expected alike in the header's debit, credit and document value.
        Assert.Equal("1100/1100/1100", Valor("SELECT CONCAT(ROUND(deb_enc), '/', ROUND(cre_enc), '/', ROUND(vlr_doc)) FROM con_encabezado_movimiento WHERE id_enc=@p0", enc))
        ' There are two lines per article, a debit and a credit, numbered 1 to 4 with no gap and
        ' no repeat.
        Assert.Equal("1,2,3,4", Valor("SELECT GROUP_CONCAT(item ORDER BY item) FROM con_detalle_movimiento WHERE id_enc=@p0", enc))
    End Sub
End Class
