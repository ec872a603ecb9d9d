''' <summary>
''' ALM-02 and ALM-03: a goods receipt and a goods issue as a user enters them (type, third party or cost centre,
''' article lines, Guardar): the kardex line, the stock and average cost of the article, and the journal entry.
''' </summary>
Public Class MovimientosTests

    ''' <summary>An article with 10 units at an average cost of 100, linked to a new receipt type and a new issue
    ''' type that affect accounting (1435 against 2205 for receipts, 6135 against 1435 for issues).</summary>
    Private Shared Sub Articulo(n As Integer)
        ' Catalogos(n) runs first. The article insert names subgroup "A" & n & "01" and unit and
        ' presentation "A" & n, all from the same suffix.
        ArticulosTests.Catalogos(n)
        ' Article A starts with 10 units at average cost 100. These are the base figures for the
        ' receipt's 133 average and the issue's 400 cost.
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, cod_unidad_medida, cod_presentacion, iva_articulo, ica_articulo, can_articulo, val_promedio, val_articulo, pre_articulo, top_minimo, top_maximo, maneja_serie, con_devolutivo, fec_vencimiento) VALUES (@p0, @p1, @p2, @p3, @p4, 0, 0, 10, 100, 100, 150, 0, 0, 'N', 'C', '20271231')", "A" & n, "ARTICULO A" & n, "A" & n & "01", "A" & n, "A" & n)
        ' The name "COMPRA " & n is what the receipt tests pass to FindStringExact.
        Ejecutar("INSERT INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'E', 'S')", CStr(n), "COMPRA " & n)
        ' For receipts of A: debit 1435 and credit 2205, with the same accounts in the NIIF
        ' columns.
        Ejecutar("INSERT INTO alm_articulo_orden_ingreso_tipo_contabilidad (ide_registro, cod_articulo, cod_tipo_ingreso, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta, debito_codigo_niif, debito_cuenta_niif, credito_codigo_niif, credito_cuenta_niif) VALUES (@p0, @p1, @p2, '1435', 'MERCANCIAS NO FABRICADAS POR LA EMPRESA', '2205', 'PROVEEDORES NACIONALES', '1435', 'MERCANCIAS NO FABRICADAS POR LA EMPRESA', '2205', 'PROVEEDORES NACIONALES')", CStr(n), "A" & n, CStr(n))
        ' The name "CONSUMO " & n is what the issue test passes to FindStringExact. This issue
        ' type has afecta_contabilidad 'S'.
        Ejecutar("INSERT INTO alm_orden_egreso_tipo (cod_tipo_egreso, nom_tipo_egreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'E', 'S')", CStr(n), "CONSUMO " & n)
        Ejecutar("INSERT INTO alm_articulo_orden_egreso_tipo_contabilidad (ide_registro, cod_articulo, cod_tipo_egreso, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta, debito_codigo_niif, debito_cuenta_niif, credito_codigo_niif, credito_cuenta_niif) VALUES (@p0, @p1, @p2, '6135', 'COMERCIO AL POR MAYOR Y AL POR MENOR', '1435', 'MERCANCIAS NO FABRICADAS POR LA EMPRESA', '6135', 'COMERCIO AL POR MAYOR Y AL POR MENOR', '1435', 'MERCANCIAS NO FABRICADAS POR LA EMPRESA')", CStr(n), "A" & n, CStr(n))
    End Sub

    <Fact>
    Public Sub OrdenIngreso_SumaAlKardexPromediaElCostoYContabiliza()
        Sesion.Iniciar()
        ' The receipt's supplier NIT is n followed by "3".
        Dim n = Unico(), nit = CStr(n) & "3"
        Articulo(n)
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter, dir_ter) VALUES (@p0, @p1, @p2, 'CALLE 1')", CStr(n), nit, "PROVEEDOR " & n)
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmOrdenIngreso)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           f.cboTipoIngreso.SelectedIndex = f.cboTipoIngreso.FindStringExact("COMPRA " & n)
                           f.txtIdentificacionTercero.Text = nit
                           ' Typing the NIT is expected to fill the supplier's name.
                           Assert.Equal("PROVEEDOR " & n, f.txtTercero.Text)
                           f.txtObservacion.Text = "COMPRA DE PRUEBA " & n
                           ' The invoice date is today in dd/MM/yyyy, the format the masked box
                           ' receives here.
                           f.txtNumeroFactura.Text = "F" & n : f.mskFechaFactura.Text = Format(Today, "dd/MM/yyyy")
                           f.txtCodigoArticulo.Text = "A" & n
                           Assert.Equal("ARTICULO A" & n, f.txtArticulo.Text)
                           ' 5 units at 200 on top of the 10 at 100 give the 133 average checked
                           ' below.
                           f.txtcan_articulo.Text = "5" : f.txtValor.Text = "200"
                           Ui.Invoke(f, "txtUtilidad_KeyPress", f.txtUtilidad, New KeyPressEventArgs(ChrW(13)))    ' Enter adds the line
                           ' Exactly one detail line must exist before Guardar; otherwise the
                           ' collected messages are shown.
                           Assert.True(1 = f.dgvDetalle.RowCount, String.Join(" | ", ans.Messages))
                           Ui.Item(f, "tsmGuardar").PerformClick()
                           Ui.Pump()
                       End Sub, DialogResult.Yes)
        Assert.Contains("La orden de ingreso se registro con éxito.", a.Messages)
        Dim num = Valor("SELECT num_ingreso FROM alm_orden_ingreso_encabezado WHERE det_ingreso=@p0", "COMPRA DE PRUEBA " & n)
        Assert.NotEqual("", num)
        ' 10 units at 100 and 5 at 200: 15 units at (1000 + 1000) / 15 = 133
        Assert.Equal("5/15/133", Valor("SELECT CONCAT(ROUND(can_entrada), '/', ROUND(can_existencia), '/', ROUND(val_promedio)) FROM alm_kardex WHERE cod_articulo=@p0 AND num_ingreso_egreso=@p1", "A" & n, num))
        ' The article master must carry the same 15 units and 133 average as the kardex line.
        Assert.Equal("15/133", Valor("SELECT CONCAT(ROUND(can_articulo), '/', ROUND(val_promedio)) FROM alm_articulo WHERE cod_articulo=@p0", "A" & n))
        ' The receipt's journal entry is looked up by its receipt number and type 'FCO'.
        Dim enc = Valor("SELECT id_enc FROM con_encabezado_movimiento WHERE num_orden_ingreso=@p0 AND cod_tmc='FCO'", num)
        Assert.NotEqual("", enc)
        ' 5 × 200 = 1000 is debited to 1435.
        Assert.Equal("1000", Valor("SELECT ROUND(SUM(deb_det)) FROM con_detalle_movimiento WHERE id_enc=@p0 AND cod_cue='1435'", enc))
        ' The same 1000 is credited to 2205.
        Assert.Equal("1000", Valor("SELECT ROUND(SUM(cre_det)) FROM con_detalle_movimiento WHERE id_enc=@p0 AND cod_cue='2205'", enc))
    End Sub

    ''' <summary>The saved receipt's accounting-voucher print fills con_imprimir_movimiento with the voucher's lines.</summary>
    <Fact>
    Public Sub OrdenIngreso_ImprimirComprobanteContableLlenaLasLineasDelComprobante()
        Sesion.Iniciar()
        Dim n = Unico()
        Articulo(n)
        ' The tercero NIT is again n followed by "3", typed below as n & "3".
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter, dir_ter) VALUES (@p0, @p1, @p2, 'CALLE 1')", CStr(n), n & "3", "PROVEEDOR " & n)
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmOrdenIngreso)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           f.cboTipoIngreso.SelectedIndex = f.cboTipoIngreso.FindStringExact("COMPRA " & n)
                           f.txtIdentificacionTercero.Text = n & "3"
                           f.txtObservacion.Text = "COMPRA IMPRESA " & n
                           f.txtNumeroFactura.Text = "F" & n : f.mskFechaFactura.Text = Format(Today, "dd/MM/yyyy")
                           f.txtCodigoArticulo.Text = "A" & n
                           f.txtcan_articulo.Text = "5" : f.txtValor.Text = "200"
                           Ui.Invoke(f, "txtUtilidad_KeyPress", f.txtUtilidad, New KeyPressEventArgs(ChrW(13)))
                           Ui.Item(f, "tsmGuardar").PerformClick()
                           Ui.Pump()
                           ans.Messages.Clear()
                           Ui.Item(f, "tsmImprimirComprobanteContabilidad").PerformClick()
                           Ui.Pump()
                       End Sub, DialogResult.Yes)
        ' The entry is found through a join on the receipt's observation text, because this test
        ' does not read the receipt number.
        Dim enc = Valor("SELECT e.id_enc FROM con_encabezado_movimiento e INNER JOIN alm_orden_ingreso_encabezado o ON o.num_ingreso = e.num_orden_ingreso WHERE o.det_ingreso=@p0 AND e.cod_tmc='FCO'", "COMPRA IMPRESA " & n)
        Assert.Equal(New String() {"La orden de ingreso se registro con éxito."}, a.Messages)
        ' Each voucher line reads as account:debit:credit, ordered by account: 1435 with 1000
        ' debit and 2205 with 1000 credit.
        Assert.Equal("1435:1000:0,2205:0:1000", Valor("SELECT GROUP_CONCAT(CONCAT(cod_cue, ':', ROUND(deb_det), ':', ROUND(cre_det)) ORDER BY cod_cue) FROM con_imprimir_movimiento WHERE id_enc=@p0", enc))
    End Sub

    ''' <summary>Two receipt lines whose local inventory accounts differ (1435, 1405) but share the NIIF account
    ''' keep one debit each on their own local account.</summary>
    <Fact>
    Public Sub OrdenIngreso_CuentasLocalesDistintasConIgualNiifNoSeJuntan()
        Sesion.Iniciar()
        Dim n = Unico()
        Articulo(n)
        ' Article B shares A's subgroup and omits stock and cost columns.
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo, maneja_serie) VALUES (@p0, @p1, @p2, 'C', 'N')", "B" & n, "ARTICULO B" & n, "A" & n & "01")
        ' B's local debit account is 1405, but its NIIF debit is 1435, the same as A's.
        Ejecutar("INSERT INTO alm_articulo_orden_ingreso_tipo_contabilidad (ide_registro, cod_articulo, cod_tipo_ingreso, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta, debito_codigo_niif, debito_cuenta_niif, credito_codigo_niif, credito_cuenta_niif) VALUES (@p0, @p1, @p2, '1405', 'MATERIAS PRIMAS', '2205', 'PROVEEDORES NACIONALES', '1435', 'MERCANCIAS NO FABRICADAS POR LA EMPRESA', '2205', 'PROVEEDORES NACIONALES')", CStr(n), "B" & n, CStr(n))
        Dim debitos As String = Nothing
        Ui.Run(Sub(ans)
                   Dim f = Abrir(Frm.frmOrdenIngreso)
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   f.cboTipoIngreso.SelectedIndex = f.cboTipoIngreso.FindStringExact("COMPRA " & n)
                   For Each c In {"A", "B"}
                       f.txtCodigoArticulo.Text = c & n
                       ' One unit each: A at 200 and B at 300.
                       f.txtcan_articulo.Text = "1" : f.txtValor.Text = If(c = "A", "200", "300")
                       Ui.Invoke(f, "txtUtilidad_KeyPress", f.txtUtilidad, New KeyPressEventArgs(ChrW(13)))
                   Next
                   Assert.True(2 = f.dgvDetalle.RowCount, String.Join(" | ", ans.Messages))
                   ' Builds the accounting grid directly, without saving the receipt.
                   Ui.Invoke(f, "LlenarGrillaContabilidad")
                   ' Keeps only grid rows with a positive debit, as code:amount in grid order. Val
                   ' treats an empty cell as 0.
                   debitos = String.Join(",", f.dgvContabilidad.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Val(r.Cells("con_debito").Value) > 0).Select(Function(r) r.Cells("con_codigo").Value & ":" & Val(r.Cells("con_debito").Value)))
               End Sub)
        ' Two debits stay apart on their local accounts. A join by the shared NIIF account would
        ' have shown a single 1435 debit of 500.
        Assert.Equal("1435:200,1405:300", debitos)
    End Sub

    ''' <summary>A user who may browse and enter receipts but not change them: Modificar is refused and the fields
    ''' stay locked.</summary>
    <Fact>
    Public Sub OrdenIngreso_ModificarSinPermisoDeActualizarNoAbreLaEdicion()
        Sesion.Iniciar()
        Dim n = Unico(), consulta = "consulta" & n
        ' The new user is active, not an administrator, and has an empty password.
        Ejecutar("INSERT INTO seg_usuario (ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES (@p0, @p1, 'CONSULTA', '', 'N', 'S')", n, consulta)
        ' The permission row allows per_select and per_insert but denies per_update and
        ' per_delete.
        Ejecutar("INSERT INTO seg_permiso (ide_usuario, ide_opcion, per_select, per_insert, per_update, per_delete) VALUES (@p0, 1402, 'S', 'S', 'N', 'N')", n)
        Try
            Dim a = Ui.Run(Sub(ans)
                               ' The session's user name is switched to the restricted user inside
                               ' the run. Finally puts USUARIO back even when an assertion fails.
                               g_strNombreUsuario = consulta
                               Dim f = Abrir(Frm.frmOrdenIngreso)
                               Ui.Item(f, "tsmModificar").PerformClick()
                               ' The date field stays disabled, which shows that edit mode did not
                               ' open.
                               Assert.False(f.mskFechaIngreso.Enabled)
                           End Sub, DialogResult.OK)
            Assert.Contains(a.Messages, Function(m) m.StartsWith("El permiso para actualizar"))
        Finally
            g_strNombreUsuario = USUARIO
            ' Deletes the permission row before the user row it refers to.
            Ejecutar("DELETE FROM seg_permiso WHERE ide_usuario = @p0", n)
            Ejecutar("DELETE FROM seg_usuario WHERE ide_usuario = @p0", n)
        End Try
    End Sub

    <Fact>
    Public Sub OrdenEgreso_RestaDelKardexAlCostoPromedioYContabiliza()
        Sesion.Iniciar()
        ' The client NIT is n followed by "4".
        Dim n = Unico(), nit = CStr(n) & "4"
        Articulo(n)
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter, dir_ter) VALUES (@p0, @p1, @p2, 'CALLE 2')", CStr(n), nit, "CLIENTE " & n)
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmOrdenEgreso)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           f.cboTipoEgreso.SelectedIndex = f.cboTipoEgreso.FindStringExact("CONSUMO " & n)
                           f.txtIdentificacionTercero.Text = nit
                           Assert.Equal("CLIENTE " & n, f.txtTercero.Text)
                           f.txtObservacion.Text = "CONSUMO DE PRUEBA " & n
                           f.txtCodigoArticulo.Text = "A" & n
                           ' Splitting on both ',' and '.' takes the whole part of the stock
                           ' whichever decimal separator the culture shows.
                           Assert.Equal("10", f.txtExistencias.Text.Split(","c, "."c)(0))
                           Dim pagina As Control = f.btnAsignar
                           Do Until TypeOf pagina Is TabPage : pagina = pagina.Parent : Loop
                           f.tabEgreso.SelectedTab = DirectCast(pagina, TabPage)     ' the articles' tab
                           f.txtcan_articulo.Text = "11"                              ' more than the stock: refused
                           f.btnAsignar.PerformClick()
                           ' The refused line must not reach the grid.
                           Assert.Equal(0, f.dgvDetalle.RowCount)
                           Assert.Contains("La can_articulo de artículos a salir supera las existecias.", ans.Messages)
                           f.txtcan_articulo.Text = "4"
                           f.btnAsignar.PerformClick()
                           ' 4 units fit within the stock of 10 and give one line.
                           Assert.True(1 = f.dgvDetalle.RowCount, String.Join(" | ", ans.Messages))
                           Ui.Item(f, "tsmGuardar").PerformClick()
                           Ui.Pump()
                       End Sub, DialogResult.Yes)
        Dim num = Valor("SELECT num_egreso FROM alm_orden_egreso_encabezado WHERE det_egreso=@p0", "CONSUMO DE PRUEBA " & n)
        Assert.True(num <> "", String.Join(" | ", a.Messages))
        ' 4 of the 10 units leave at the average cost of 100; the average stays
        Assert.Equal("4/6/100", Valor("SELECT CONCAT(ROUND(can_salida), '/', ROUND(can_existencia), '/', ROUND(val_unitario)) FROM alm_kardex WHERE cod_articulo=@p0 AND num_ingreso_egreso=@p1", "A" & n, num))
        ' The master also shows 6 units, with the average unchanged at 100.
        Assert.Equal("6/100", Valor("SELECT CONCAT(ROUND(can_articulo), '/', ROUND(val_promedio)) FROM alm_articulo WHERE cod_articulo=@p0", "A" & n))
        ' The issue's journal entry is looked up by issue number and type 'CDC'.
        Dim enc = Valor("SELECT id_enc FROM con_encabezado_movimiento WHERE num_orden_egreso=@p0 AND cod_tmc='CDC'", num)
        Assert.NotEqual("", enc)
        ' 4 × 100 = 400 is debited to 6135.
        Assert.Equal("400", Valor("SELECT ROUND(SUM(deb_det)) FROM con_detalle_movimiento WHERE id_enc=@p0 AND cod_cue='6135'", enc))
        ' The same 400 is credited to 1435.
        Assert.Equal("400", Valor("SELECT ROUND(SUM(cre_det)) FROM con_detalle_movimiento WHERE id_enc=@p0 AND cod_cue='1435'", enc))
    End Sub
End Class
