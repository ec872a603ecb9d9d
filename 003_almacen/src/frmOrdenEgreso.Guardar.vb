' Records a stock issue order. Item lines are collected in the detail grid. Saving writes the
' order header, one detail row and one kardex movement per grid line, and lowers each article's
' stock. When the issue type affects accounting, an accounting voucher is posted first. Every
' write shown here passes g_Transaccion, so they are all committed together at the end of
' GuardarOrdenEgreso. On the accounting path, GuardarEncabezadoContabilidad sets ejecuta, which
' decides whether the save goes on. It also leaves strNumeroComprobanteContabilidad holding the
' header's id_enc for the later steps.
Imports SySObjects

Partial Public Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one row to dgvDetalle from the entry boxes, trimming the account codes and keeping
    ''' quantity and value as typed text. The row total is quantity times value through f_Val, so 3
    ''' and 12.5 give 37.5. CalcularTotal then refreshes the order total, and the entry boxes are
    ''' reset for the next line.
    ''' </summary>
    Private Sub ArticuloLlenarGrilla()
        With Me.dgvDetalle
            .Rows.Add()

            .Rows.Item(.RowCount - 1).Cells.Item("cod_articulo").Value = Me.txtCodigoArticulo.Text
            .Rows.Item(.RowCount - 1).Cells.Item("nom_articulo").Value = Me.txtArticulo.Text
            .Rows.Item(.RowCount - 1).Cells.Item("can_articulo").Value = Me.txtcan_articulo.Text
            .Rows.Item(.RowCount - 1).Cells.Item("val_articulo").Value = Me.txtValor.Text

            .Rows.Item(.RowCount - 1).Cells.Item("codigo_debito").Value = Trim(Me.txtCodigoDebito.Text)
            .Rows.Item(.RowCount - 1).Cells.Item("cuenta_debito").Value = Trim(Me.txtCuentaDebito.Text)
            .Rows.Item(.RowCount - 1).Cells.Item("codigo_credito").Value = Trim(Me.txtCodigoCredito.Text)
            .Rows.Item(.RowCount - 1).Cells.Item("cuenta_credito").Value = Trim(Me.txtCuentaCredito.Text)

            .Rows.Item(.RowCount - 1).Cells.Item("codigo_debito_niif").Value = Trim(Me.txtCodigoDebitoniif.Text)
            .Rows.Item(.RowCount - 1).Cells.Item("cuenta_debito_niif").Value = Trim(Me.txtCuentaDebitoniif.Text)
            .Rows.Item(.RowCount - 1).Cells.Item("codigo_credito_niif").Value = Trim(Me.txtCodigoCreditoniif.Text)
            .Rows.Item(.RowCount - 1).Cells.Item("cuenta_credito_niif").Value = Trim(Me.txtCuentaCreditoniif.Text)
        End With
        With Me.dgvDetalle
            .Rows(.RowCount - 1).Cells("total").Value = f_Val(.Rows(.RowCount - 1).Cells("can_articulo").Value) * f_Val(.Rows(.RowCount - 1).Cells("val_articulo").Value)
            CalcularTotal()
        End With
        Me.txtCodigoArticulo.Text = ""
        Me.txtArticulo.Text = 0
        Me.txtExistencias.Text = 0
        Me.txtcan_articulo.Text = 0
        Me.txtValor.Text = 0
        Me.txtCodigoDebito.Text = ""
        Me.txtCuentaDebito.Text = ""
        Me.txtCodigoCredito.Text = ""
        Me.txtCuentaCredito.Text = ""
        Me.txtCodigoDebitoniif.Text = ""
        Me.txtCuentaDebitoniif.Text = ""
        Me.txtCodigoCreditoniif.Text = ""
        Me.txtCuentaCreditoniif.Text = ""
        Me.txtCodigoArticulo.Focus()
    End Sub

    Private Sub dgvDetalle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetalle.GotFocus
        ' An error from either line below, such as no toolbar item under that key, is passed over,
        ' so focusing the grid never fails.
        On Error Resume Next
        ts.Items("tsbEliminarFila").Enabled = True 'enabled boton barra herramienta.
        tsmEliminarFila.Enabled = True 'enabled boton del click derecho.
    End Sub

    Private Sub dgvDetalle_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvDetalle.RowsRemoved
        ' Only the empty-grid case is handled: removing the last row zeroes the order total, while
        ' removing one of several rows leaves txtTotal as it was.
        If dgvDetalle.RowCount = 0 Then
            Me.txtTotal.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' A new order gets its movement and issue numbers as the current maximum plus one, read
    ''' through g_strConexion rather than the open transaction, and both counters in
    ''' alm_configuracion are then raised by one. Editing rewrites only the header's date, type,
    ''' cost centre and remark; detail rows, stock and accounting are left unchanged.
    ''' </summary>
    Private Sub GuardarOrdenEgreso()
        Dim i As Long
        Dim gblnGuardarEncabezadoContabilidad As Boolean = True
        tsmImprimir.Visible = True
        tsmMovimientoContable.Visible = False
        tsmImprimirComprobanteContabilidad.Visible = False

        g_Transaccion = cn.BeginTransaction()
        If m_blnEditando = False Then
            Me.m_strNumeroMovimiento = SqlS.f_strMaximoMas1("alm_kardex", "num_movimiento", g_strConexion)
            Me.txtNumeroEgreso.Text = SqlS.f_strMaximoMas1("alm_configuracion", "num_egreso", g_strConexion)
            ' Accounting runs before the counters and the header are written, so a voucher number
            ' that is already taken stops the save before any of them.
            If Me.m_strTipoEgresoAfectaContabilidad = "S" Then
                LlenarGrillaContabilidad()
                AfectarContabilidad()
                tsmMovimientoContable.Visible = True
                tsmImprimirComprobanteContabilidad.Visible = True
            End If
            ' ejecuta is "0" when GuardarEncabezadoContabilidad found the voucher number in use;
            ' the sub then returns before the counter updates, the header, the details and the
            ' commit.
            If ejecuta = "0" Then Exit Sub
            SqlS.f_intSQL("UPDATE alm_configuracion SET num_egreso = num_egreso + 1 ", cn, g_Transaccion)
            SqlS.f_intSQL("UPDATE alm_configuracion SET num_movimiento = num_movimiento + 1", cn, g_Transaccion)

            SqlS.f_intSQL("INSERT INTO alm_orden_egreso_encabezado(num_movimiento, num_egreso, fec_egreso, cod_tipo_egreso, cod_ter_centro_costo, det_egreso, certifica_orden_egreso, certifica_orden_egreso_cargo, prepara_orden_egreso, prepara_orden_egreso_cargo, elabora_orden_egreso, elabora_orden_egreso_cargo, valor_letras, tipo_egreso_afecta_contabilidad, año, ide_usuario) " & _
            "VALUES('" & _
            Me.m_strNumeroMovimiento & "','" & _
            Me.txtNumeroEgreso.Text & "','" & _
            Format(CDate(Me.mskFechaEgreso.Text), "yyyyMMdd") & "','" & _
            pg.ItemData(Me.cboTipoEgreso) & "','" & _
            Me.m_strCodigoTercero & "','" & _
            Me.txtObservacion.Text.Replace("'", "''") & "','" & _
            SqlS.f_strCampo("view_alm_configuracion", "nom_tercero_certifica_orden_egreso", cn, g_Transaccion) & "','" & _
            SqlS.f_strCampo("view_alm_configuracion", "nom_cargo_certifica_orden_egreso", cn, g_Transaccion) & "','" & _
            SqlS.f_strCampo("view_alm_configuracion", "nom_tercero_prepara_orden_egreso", cn, g_Transaccion) & "','" & _
            SqlS.f_strCampo("view_alm_configuracion", "nom_cargo_prepara_orden_egreso", cn, g_Transaccion) & "','" & _
            SqlS.f_strCampo("view_alm_configuracion", "nom_tercero_elabora_orden_egreso", cn, g_Transaccion) & "','" & _
            SqlS.f_strCampo("view_alm_configuracion", "nom_cargo_elabora_orden_egreso", cn, g_Transaccion) & "','" & _
            TextoSql(Me.lblValorLetras.Text) & "','" & _
            Me.m_strTipoEgresoAfectaContabilidad & "','" & _
            g_intAñoProcesar & "','" & _
            g_lngIdeUsuario & _
            "')", cn, g_Transaccion)
        ElseIf m_blnEditando = True Then
            'Modificar
            SqlS.f_intSQL("UPDATE alm_orden_egreso_encabezado SET " & _
            "fec_egreso ='" & Format(CDate(Me.mskFechaEgreso.Text), "yyyyMMdd") & "', " & _
            "cod_tipo_egreso ='" & pg.ItemData(Me.cboTipoEgreso) & "', " & _
            "cod_ter_centro_costo ='" & Me.m_strCodigoTercero & "'," & _
            "det_egreso ='" & Me.txtObservacion.Text.Replace("'", "''") & "' " & _
            "WHERE num_egreso =" & Me.txtNumeroEgreso.Text, cn, g_Transaccion)
        End If
        If m_blnEditando = False Then
            With Me.dgvDetalle
                For i = 0 To .RowCount - 1
                    ' Str writes quantity and value with a period as the decimal separator; text
                    ' cells go through TextoSql so their quotes are doubled.
                    SqlS.f_intSQL("INSERT INTO alm_orden_egreso_detalle(num_egreso, cod_articulo, can_articulo, val_articulo, codigo_debito, cuenta_debito, codigo_credito, codigo_debito_niif, cuenta_debito_niif, codigo_credito_niif, cuenta_credito_niif, cuenta_credito) " & _
                                "VALUES('" & Me.txtNumeroEgreso.Text & "','" & _
                                TextoSql(.Rows(i).Cells("cod_articulo").Value) & "','" & _
                                Str(.Rows(i).Cells("can_articulo").Value) & "','" & _
                                Str(.Rows(i).Cells("val_articulo").Value) & "','" & _
                                TextoSql(.Rows(i).Cells("codigo_debito").Value) & "','" & _
                                TextoSql(.Rows(i).Cells("cuenta_debito").Value) & "','" & _
                                TextoSql(.Rows(i).Cells("codigo_credito").Value) & "','" & _
                                TextoSql(.Rows(i).Cells("codigo_debito_niif").Value) & "','" & _
                                TextoSql(.Rows(i).Cells("cuenta_debito_niif").Value) & "','" & _
                                TextoSql(.Rows(i).Cells("codigo_credito_niif").Value) & "','" & _
                                TextoSql(.Rows(i).Cells("cuenta_credito_niif").Value) & "','" & _
                                TextoSql(.Rows(i).Cells("cuenta_credito").Value) & "')", cn, g_Transaccion)
                    ' Stock is updated right after each detail row, and every row shares the one
                    ' movement number taken for the header.
                    Actualizar_Inventario(i, Me.m_strNumeroMovimiento)
                Next
            End With
        End If
        ' Reached only when no write above threw; an error leaves the transaction uncommitted.
        g_Transaccion.Commit()
        MsgBox("La orden de egreso se registro con éxito.", MsgBoxStyle.Information, "Importante")
    End Sub

    ''' <summary>
    ''' Records one grid row as an outgoing kardex movement and lowers the article's stock by its
    ''' quantity. The stock is read inside the transaction, so an earlier row for the same article
    ''' in this save is already counted: with stock 10 and two rows of 3, the rows leave 7 and then
    ''' 4.
    ''' </summary>
    Private Sub Actualizar_Inventario(ByVal Fila As Long, ByVal Num_Mov As String)
        Dim dsExistencia As DataSet
        Dim lngExistencia As Long

        ' Rows(0) below requires the article to exist in alm_articulo; an unknown code throws, and
        ' the save stops before the commit.
        dsExistencia = SqlS.f_dsDataSet("SELECT val_promedio, can_articulo FROM alm_articulo WHERE cod_articulo='" & TextoSql(Me.dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "'", "alm_articulo", cn, g_Transaccion)

        ' The new stock is held in a Long, so a fractional result is rounded to a whole number.
        lngExistencia = dsExistencia.Tables(0).Rows(0)("can_articulo") - f_Val(Me.dgvDetalle.Rows(Fila).Cells("can_articulo").Value)

        ' Written as an outgoing entry: "E", zero entering, the row's quantity leaving, the row's
        ' unit value as both unit and average value, and the new stock as the existence.
        SqlS.f_intSQL("INSERT INTO alm_kardex(cod_articulo, num_ingreso_egreso, num_movimiento, interno_externo, fec_movimiento, can_entrada, can_salida, val_unitario, can_existencia, val_promedio, ent_centro_costo, det_movimiento ) " & _
                       "VALUES ('" & TextoSql(Me.dgvDetalle.Rows(Fila).Cells("cod_Articulo").Value) & "','" & _
                                      Me.txtNumeroEgreso.Text & "','" & _
                                      Num_Mov & "','" & _
                                      "E','" & _
                                      Format(CDate(Me.mskFechaEgreso.Text), "yyyyMMdd") & "','" & _
                                      "0" & "','" & _
                                      TextoSql(Me.dgvDetalle.Rows(Fila).Cells("Can_Articulo").Value) & "','" & _
                                      Str(Me.dgvDetalle.Rows(Fila).Cells("Val_Articulo").Value) & "','" & _
                                      lngExistencia & "','" & _
                                      Str(Me.dgvDetalle.Rows(Fila).Cells("Val_Articulo").Value) & "','" & _
                                      Me.txtTercero.Text.Replace("'", "''") & "','" & _
                                      Me.txtObservacion.Text.Replace("'", "''") & "')", cn, g_Transaccion)
        'Actualizar la existencia
        SqlS.f_intSQL("UPDATE alm_articulo SET can_articulo='" & lngExistencia & "' WHERE cod_articulo = '" & TextoSql(Me.dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "'", cn, g_Transaccion)

        dtCerrar(dsExistencia.Tables(0))
    End Sub

    ''' <summary>
    ''' Converts Nothing to an empty string and doubles single quotes for use inside a quoted SQL
    ''' literal.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' The header must come first because it fixes strNumeroComprobanteContabilidad, under which
    ''' the details are written; GuardarContabilidad then creates any missing third-party
    ''' sub-accounts.
    ''' </summary>
    Private Sub AfectarContabilidad()
        GuardarEncabezadoContabilidad()
        GuardarDetallesContabilidad()
        GuardarContabilidad()
    End Sub

    ''' <summary>
    ''' Takes the next CDC voucher number from con_tipo_movimiento for g_intAñoTrabajo; for example,
    ''' con_tmc 41 gives 42 before pg.f_strCompletarCeros is applied with 8. If that number is
    ''' already used, ejecuta becomes "0" and nothing is written.
    ''' </summary>
    Private Sub GuardarEncabezadoContabilidad()
        ejecuta = " "
        Dim ds As DataSet
        Dim dsValidarContabilidadNumero As DataSet
        ds = SqlS.f_dsDataSet("SELECT * FROM con_tipo_movimiento WHERE cod_tmc = 'CDC' and anno= " & g_intAñoTrabajo & " ", "con_tipo_movimiento", cn, g_Transaccion)
        ' Rows(0) requires a CDC row for that year; mov_niif is kept for
        ' GuardarDetallesContabilidad, which writes it to each detail's niif column.
        mov_niif = ds.Tables(0).Rows(0)("mov_niif")
        Me.strNumeroComprobanteContabilidad = pg.f_strCompletarCeros(ds.Tables(0).Rows(0)("con_tmc") + 1, 8)

        ' This check goes through g_strConexion, not cn and g_Transaccion.
        If SqlS.f_blnEncontrado("con_encabezado_movimiento", "num_enc = '" & strNumeroComprobanteContabilidad & "' and cod_tmc='CDC'", "num_enc", g_strConexion) Then
            MsgBox("El número de comprobante contable ya se encuentra asignado.", MsgBoxStyle.Information, g_strApp)
            ejecuta = "0"
        Else

            ' id_enc is the table's maximum plus one, read inside the transaction. COD_TER is
            ' g_strCodigoEntidad, and the order total fills debit, credit and document value, so
            ' the header balances.
            ejecuta = " "
            'Se reubica el incremento a la consecutiva de comprobante de egreso
            SqlS.f_intSQL("INSERT INTO con_encabezado_movimiento(id_enc, num_enc, cod_tmc, id_tmc, fec_enc, COD_TER, DEB_ENC, CRE_ENC, DES_ENC,NUM_DOC, FEC_DOC, VLR_DOC, COD_RET, num_orden_egreso, OBS_ENC) VALUES('" & SqlS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Transaccion) & "','" & _
            strNumeroComprobanteContabilidad & "','CDC' " & ",'" & _
            ds.Tables(0).Rows(0)("id_tmc") & "','" & _
            Format(CDate(Me.mskFechaEgreso.Text), "yyyyMMdd") & "','" & _
            g_strCodigoEntidad & "','" & _
            Str(Me.txtTotal.Text) & "','" & _
            Str(Me.txtTotal.Text) & "','" & _
            Me.txtObservacion.Text.Replace("'", "''") & "','" & _
            Me.txtNumeroEgreso.Text & "','" & _
            Format(CDate(Me.mskFechaEgreso.Text), "yyyyMMdd") & "','" & _
            Str(Me.txtTotal.Text) & "','" & _
            "" & "','" & Me.txtNumeroEgreso.Text & "','" & Me.txtObservacion.Text.Replace("'", "''") & "')", cn, g_Transaccion)

            ' The counter now holds the new number, so the next voucher takes the one after it.
            SqlS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc='" & _
            strNumeroComprobanteContabilidad & "' " & _
            "WHERE cod_tmc='CDC' and anno= " & g_intAñoTrabajo & " ;", cn, g_Transaccion)

            g_blnGuardarEncabezado = True

            ' Re-reads the header just inserted. When it is found,
            ' strNumeroComprobanteContabilidad switches from the voucher number to the header's
            ' id_enc, and GuardarDetallesContabilidad writes that value into each detail's id_enc.
            dsValidarContabilidadNumero = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE " & _
            "Cod_Tmc ='CDC'  AND " & _
            "Num_Enc =" & strNumeroComprobanteContabilidad, "con_encabezado_movimiento", cn, g_Transaccion)
            If dsValidarContabilidadNumero.Tables(0).Rows.Count > 0 Then
                strNumeroComprobanteContabilidad = dsValidarContabilidadNumero.Tables(0).Rows(0)("id_enc")
            End If
        End If

    End Sub

End Class
