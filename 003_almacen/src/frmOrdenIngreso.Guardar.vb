' Loads a purchase order's detail lines into the grid, keeps the form's totals and amount-in-words
' in step with that grid, and saves the entry, which is a header row, detail rows and per-row
' inventory updates, inside one transaction. LlenarDetalle fills the grid and calls CalcularTotal
' for each row. GuardarOrdenIngreso then reads the same grid cells and the total in words from
' lblValorLetras, so the grid must be loaded and totalled before saving. m_blnEditando selects
' between inserting a new entry and updating an existing header.
' m_strTipoIngresoAfectaContabilidad decides whether accounting columns are looked up and posted.
' TextoSql doubles single quotes in values spliced into SQL literals, and
' CalcularDigitoVerificacion computes a mod-11 check digit.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects.SQLS

Partial Public Class frmOrdenIngreso
    Inherits Form

    Private Sub LlenarDetalle()
        Dim dtdatos As DataTable
        ' Reads every detail line of the purchase order typed in txtNumeroOrdenCompra, doubling
        ' any single quote so the number fits inside the SQL literal.
        dtdatos = SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_compra_detalle WHERE num_orden_compra = '" & Replace(txtNumeroOrdenCompra.Text, "'", "''") & "'", g_strConexion)

        ' Empties the grid first so that loading another order replaces the earlier rows instead
        ' of appending to them.
        dgvDetalle.RowCount = 0

        If dtdatos.Rows.Count <> 0 Then
            Dim i As Integer
            Dim dtdatos1 As DataTable

            For i = 0 To dtdatos.Rows.Count - 1
                With dgvDetalle
                    .Rows.Add()
                    ' Each cell is written to the row just added, at index RowCount - 1.
                    .Rows(.RowCount - 1).Cells("cod_articulo").Value = dtdatos.Rows(i).Item("cod_articulo")
                    .Rows(.RowCount - 1).Cells("nom_articulo").Value = dtdatos.Rows(i).Item("nom_articulo")
                    .Rows(.RowCount - 1).Cells("descripcion").Value = dtdatos.Rows(i).Item("des_articulo")
                    .Rows(.RowCount - 1).Cells("can_articulo").Value = dtdatos.Rows(i).Item("can_articulo")
                    .Rows(.RowCount - 1).Cells("val_articulo").Value = dtdatos.Rows(i).Item("val_articulo")
                    .Rows(.RowCount - 1).Cells("iva_articulo").Value = dtdatos.Rows(i).Item("iva_articulo")
                    ' The discount always starts at zero, so grantotal comes out as total plus
                    ' iva_valor.
                    .Rows(.RowCount - 1).Cells("descuento").Value = 0
                    .Rows(.RowCount - 1).Cells("iva_valor").Value = dtdatos.Rows(i).Item("iva_valor")
                    ' Example: can_articulo 3 and val_articulo 1500 give total 4500. With an
                    ' iva_valor of 855 read from the view (not recomputed here), grantotal is 4500
                    ' - 0 + 855 = 5355.
                    .Rows(.RowCount - 1).Cells("total").Value = pg.f_Val(.Rows(.RowCount - 1).Cells("can_articulo").Value) * pg.f_Val(.Rows(.RowCount - 1).Cells("val_articulo").Value)
                    .Rows(.RowCount - 1).Cells("grantotal").Value = pg.f_Val(.Rows(.RowCount - 1).Cells("total").Value) - pg.f_Val(.Rows(.RowCount - 1).Cells("descuento").Value) + pg.f_Val(.Rows(.RowCount - 1).Cells("iva_valor").Value)
                    ' The accounting cells default to empty strings, which is what they keep when
                    ' the ingreso type does not affect accounting.
                    .Rows(.RowCount - 1).Cells("codigo_inventario").Value = ""
                    .Rows(.RowCount - 1).Cells("cuenta_inventario").Value = ""
                    .Rows(.RowCount - 1).Cells("codigo_causacion").Value = ""
                    .Rows(.RowCount - 1).Cells("cuenta_causacion").Value = ""
                    .Rows(.RowCount - 1).Cells("codigo_inventario_niif").Value = ""
                    .Rows(.RowCount - 1).Cells("cuenta_inventario_niif").Value = ""
                    .Rows(.RowCount - 1).Cells("codigo_causacion_niif").Value = ""
                    .Rows(.RowCount - 1).Cells("cuenta_causacion_niif").Value = ""
                    If m_strTipoIngresoAfectaContabilidad = "S" Then
                        ' Runs one query per article, matching the selected ingreso type's
                        ' ItemData and the article code against the mapping table.
                        dtdatos1 = SqlS.f_dtDataTable("SELECT * FROM alm_articulo_orden_ingreso_tipo_contabilidad WHERE cod_tipo_ingreso = '" & TextoSql(cboTipoIngreso.Items(cboTipoIngreso.SelectedIndex).ItemData) & "' and " & "cod_articulo='" & TextoSql(dtdatos.Rows(i).Item("cod_articulo")) & "'", g_strConexion)
                        If dtdatos1.Rows.Count > 0 Then
                            ' Only the first mapping row is used; debit columns fill the
                            ' inventario cells and credit columns fill the causacion cells, for
                            ' both the local and the NIIF accounts.
                            .Rows(.RowCount - 1).Cells("codigo_inventario").Value = dtdatos1.Rows(0).Item("debito_codigo")
                            .Rows(.RowCount - 1).Cells("cuenta_inventario").Value = dtdatos1.Rows(0).Item("debito_cuenta")
                            .Rows(.RowCount - 1).Cells("codigo_causacion").Value = dtdatos1.Rows(0).Item("credito_codigo")
                            .Rows(.RowCount - 1).Cells("cuenta_causacion").Value = dtdatos1.Rows(0).Item("credito_cuenta")
                            .Rows(.RowCount - 1).Cells("codigo_inventario_niif").Value = dtdatos1.Rows(0).Item("debito_codigo_niif")
                            .Rows(.RowCount - 1).Cells("cuenta_inventario_niif").Value = dtdatos1.Rows(0).Item("debito_cuenta_niif")
                            .Rows(.RowCount - 1).Cells("codigo_causacion_niif").Value = dtdatos1.Rows(0).Item("credito_codigo_niif")
                            .Rows(.RowCount - 1).Cells("cuenta_causacion_niif").Value = dtdatos1.Rows(0).Item("credito_cuenta_niif")
                        Else
                            ' With no mapping for this article and type, the accounting cells stay
                            ' empty, and those empty values are what the detail insert later
                            ' saves.
                            .Rows(.RowCount - 1).Cells("codigo_inventario").Value = ""
                            .Rows(.RowCount - 1).Cells("cuenta_inventario").Value = ""
                            .Rows(.RowCount - 1).Cells("codigo_causacion").Value = ""
                            .Rows(.RowCount - 1).Cells("cuenta_causacion").Value = ""
                            .Rows(.RowCount - 1).Cells("codigo_inventario_niif").Value = ""
                            .Rows(.RowCount - 1).Cells("cuenta_inventario_niif").Value = ""
                            .Rows(.RowCount - 1).Cells("codigo_causacion_niif").Value = ""
                            .Rows(.RowCount - 1).Cells("cuenta_causacion_niif").Value = ""
                        End If
                    End If
                    ' Recalculates totals after every added row, so the form's totals cover all
                    ' rows once the loop ends; an order with no lines skips this, and the previous
                    ' totals stay on screen.
                    CalcularTotal()
                End With
            Next
        End If
        ' Releases the main DataTable once all rows are copied.
        pg.dtCerrar(dtdatos)
    End Sub


    Private Sub CalcularTotal()
        Dim i As Integer
        ' These accumulators are Double despite the lng prefix, so fractional cell values are
        ' summed exactly until the rounding below.
        Dim lngTotal As Double = 0
        Dim lngDescuento As Double = 0
        Dim lngIVA As Double = 0
        Dim lngICA As Double = 0
        lblValorLetras.Text = ""

        With dgvDetalle
            ' Sums the four money columns across all rows; ica_valor is never filled by
            ' LlenarDetalle, so it adds something only when that cell holds a value.
            For i = 0 To .RowCount - 1
                lngTotal = pg.f_Val(lngTotal) + pg.f_Val(.Rows(i).Cells("total").Value)
                lngDescuento = pg.f_Val(lngDescuento) + pg.f_Val(.Rows(i).Cells("descuento").Value)
                lngIVA = pg.f_Val(lngIVA) + pg.f_Val(.Rows(i).Cells("iva_valor").Value)
                lngICA = pg.f_Val(lngICA) + pg.f_Val(.Rows(i).Cells("ica_valor").Value)
            Next

            ' Math.Round with no mode rounds halves to even, so a sum of 4500.5 shows as 4500 and
            ' 4501.5 as 4502; every figure shown is a whole number.
            lngTotal = Math.Round(lngTotal)
            lngDescuento = Math.Round(lngDescuento)
            lngIVA = Math.Round(lngIVA)
            lngICA = Math.Round(lngICA)

            txtSubTotal.Text = Format(lngTotal, "n2")
            txtTotalDescuento.Text = Format(lngDescuento, "n2")
            txtTotalIVA.Text = Format(lngIVA, "n2")
            txtTotalICA.Text = Format(lngICA, "n2")
            ' Grand total = subtotal + IVA + ICA - discount; with the example row that is 4500 +
            ' 855 + 0 - 0 = 5355.00.
            txtTotal.Text = Format(lngTotal + lngIVA + lngICA - lngDescuento, "n2")
            ' The amount in words is built from the formatted total text parsed back by pg.f_Val,
            ' with the currency names in monedapais and monedapais1, then upper-cased; the header
            ' insert stores this text as valor_letras.
            lblValorLetras.Text = UCase(pg.f_strNumeroPalabra(pg.f_Val(txtTotal.Text), " " & monedapais, monedapais1 & "", 0))
        End With

    End Sub

    Private Sub GuardarOrdenIngreso()
        Dim lngItemGrilla As Long
        Dim dtConsultaEncabezado As DataTable

        Dim strFecha As String = ""  ' fecha

        ' Resets the print and accounting menu items before the accounting branch below turns them
        ' on or off.
        tsmImprimir.Visible = True
        tsmMovimientoContable.Visible = False
        tsmImprimirComprobanteContabilidad.Enabled = False

        Dim cod As String
        ' cod is "N" when chkdian is checked and "-" otherwise; it is saved in the
        ' num_registro_presupuestal column and also decides whether Mainfacturasoporte runs after
        ' the commit.
        If chkdian.CheckState = CheckState.Checked Then
            cod = "N"
        Else
            cod = "-"
        End If

        ' Next movement number, and for a new entry the next ingreso number, are read on
        ' g_strConexion before the transaction opens; the matching counter increments happen later
        ' inside the transaction.
        m_strNumeroMovimiento = SqlS.f_strMaximoMas1("alm_configuracion", "num_movimiento", g_strConexion)
        If Not m_blnEditando Then
            txtNumeroIngreso.Text = SqlS.f_strMaximoMas1("alm_configuracion", "num_ingreso", g_strConexion)
        End If

        ' All writes below pass cn and g_Transaccion, so they only become permanent at the Commit
        ' near the end.
        g_Transaccion = cn.BeginTransaction

        If m_strTipoIngresoAfectaContabilidad = "S" Then
            If Not m_blnEditando Then
                ' For a new entry the accounting grid is filled before AfectarContabilidad runs;
                ' when editing, neither is called.
                LlenarGrillaContabilidad()
                AfectarContabilidad()
            End If
            tsmImprimir.Visible = True
            tsmMovimientoContable.Visible = True
            tsmImprimirComprobanteContabilidad.Enabled = True

        Else
            tsmImprimir.Visible = True
            tsmMovimientoContable.Visible = False
            tsmImprimirComprobanteContabilidad.Enabled = False

        End If
        ' When ejecuta is "0" the method ends here, before the counters are advanced and before
        ' any header or detail row is inserted.
        If ejecuta = "0" Then
            Exit Sub
        End If
        Select Case m_blnEditando
            Case False
                ' Both configuration counters go up by one inside the transaction, matching the
                ' numbers read above as maximum plus one.
                SqlS.f_intSQL("UPDATE alm_configuracion SET num_ingreso = num_ingreso + 1 ", cn, g_Transaccion)
                SqlS.f_intSQL("UPDATE alm_configuracion SET num_movimiento = num_movimiento + 1", cn, g_Transaccion)

                ' Proteccion fecha
                If IsDate(mskFechaFactura.Text) Then
                    ' fec_factura is saved as an empty string when the invoice date text is not a
                    ' valid date; the ingreso date below has no such check, and CDate throws if it
                    ' cannot be parsed.
                    strFecha = Format(CDate(mskFechaFactura.Text), "yyyyMMdd")
                End If

                ' des_ingreso is always "0", and num_orden_compra becomes -1 when no order number
                ' was entered. The signer names and job titles are read from
                ' view_alm_configuracion through the same transaction, and dates are written as
                ' yyyyMMdd.
                SqlS.f_intSQL("INSERT INTO alm_orden_ingreso_encabezado(num_movimiento, num_ingreso, fec_ingreso, des_ingreso, num_factura, fec_factura, cod_tipo_ingreso, num_orden_compra, cod_ter_centro_costo, det_ingreso, num_disponibilidad, certifica_orden_ingreso, certifica_orden_ingreso_cargo, prepara_orden_ingreso, prepara_orden_ingreso_cargo, elabora_orden_ingreso, elabora_orden_ingreso_cargo, valor_letras, tipo_ingreso_afecta_contabilidad, año, num_registro_presupuestal, ide_usuario) " &
                           "VALUES('" & TextoSql(m_strNumeroMovimiento) & "','" &
                                        TextoSql(txtNumeroIngreso.Text) & "','" &
                                        Format(CDate(mskFechaIngreso.Text), "yyyyMMdd") & "','" &
                                        "0" & "','" &
                                        Replace(txtNumeroFactura.Text, "'", "''") & "','" &
                                        strFecha & "','" &
                                        pg.ItemData(cboTipoIngreso) & "','" &
                                        IIf(txtNumeroOrdenCompra.Text = "", -1, Replace(txtNumeroOrdenCompra.Text, "'", "''")) & "','" &
                                        TextoSql(m_strCodigoTercero) & "','" &
                                        Replace(txtObservacion.Text, "'", "''") & "','" &
                                        Replace(txtDisponibilidad.Text, "'", "''") & "','" &
                                        SqlS.f_strCampo("view_alm_configuracion", "nom_tercero_certifica_orden_ingreso", cn, g_Transaccion) & "','" &
                                        SqlS.f_strCampo("view_alm_configuracion", "nom_cargo_certifica_orden_ingreso", cn, g_Transaccion) & "','" &
                                        SqlS.f_strCampo("view_alm_configuracion", "nom_tercero_prepara_orden_ingreso", cn, g_Transaccion) & "','" &
                                        SqlS.f_strCampo("view_alm_configuracion", "nom_cargo_prepara_orden_ingreso", cn, g_Transaccion) & "','" &
                                        SqlS.f_strCampo("view_alm_configuracion", "nom_tercero_elabora_orden_ingreso", cn, g_Transaccion) & "','" &
                                        SqlS.f_strCampo("view_alm_configuracion", "nom_cargo_elabora_orden_ingreso", cn, g_Transaccion) & "','" &
                                        TextoSql(lblValorLetras.Text) & "','" &
                                        m_strTipoIngresoAfectaContabilidad & "','" &
                                        g_intAñoProcesar & "','" &
                                        cod & "','" &
                                        g_lngIdeUsuario & "')", cn, g_Transaccion)
            Case True
                ' Editing changes only the header date, third party and observation; detail rows,
                ' inventory and counters are left as they were.
                SqlS.f_intSQL("UPDATE alm_orden_ingreso_encabezado SET fec_ingreso ='" & Format(CDate(mskFechaIngreso.Text), "yyyyMMdd") & "', cod_ter_centro_costo ='" & TextoSql(m_strCodigoTercero) & "', det_ingreso ='" & Replace(txtObservacion.Text, "'", "''") & "' WHERE num_ingreso = '" & TextoSql(txtNumeroIngreso.Text) & "'", cn, g_Transaccion)
                ' Finds the accounting header tied to this ingreso number, reading on
                ' g_strConexion rather than the transaction; when found, the third party of its
                ' FCO detail lines is updated to match the edited header.
                dtConsultaEncabezado = SqlS.f_dtDataTable("SELECT id_enc, cod_tmc FROM con_encabezado_movimiento WHERE num_orden_ingreso ='" & TextoSql(txtNumeroIngreso.Text) & "'", g_strConexion)
                If dtConsultaEncabezado.Rows.Count > 0 Then
                    SqlS.f_intSQL("UPDATE con_detalle_movimiento SET cod_ter='" & TextoSql(m_strCodigoTercero) & "' WHERE cod_tmc='FCO' and id_enc= '" & TextoSql(dtConsultaEncabezado.Rows(0).Item("id_enc")) & "' ;", cn, g_Transaccion)
                End If

        End Select

        If m_blnEditando = False Then
            With dgvDetalle
                For lngItemGrilla = 0 To .RowCount - 1
                    ' Grid cells map to differently named columns: descripcion to des_articulo,
                    ' inventario to debito, causacion to credito, descuento to credito_descuento.
                    ' Str formats numbers with a period as the decimal separator and a leading
                    ' space for non-negative values.
                    SqlS.f_intSQL("INSERT INTO alm_orden_ingreso_detalle(num_ingreso, cod_articulo, des_articulo, can_articulo, val_articulo, iva_articulo, iva_valor, ica_articulo, ica_valor,  valor_descuento, codigo_debito, cuenta_debito, codigo_credito, cuenta_credito, codigo_credito_descuento, cuenta_credito_descuento, codigo_cuenta_iva, nombre_cuenta_iva, codigo_cuenta_ica, nombre_cuenta_ica, codigo_debito_niif, cuenta_debito_niif, codigo_credito_niif, cuenta_credito_niif, codigo_iva_niif, cuenta_iva_niif, serial) " & _
                       "VALUES('" & TextoSql(txtNumeroIngreso.Text) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("cod_articulo").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("descripcion").Value) & "','" & _
                                  Str(.Rows(lngItemGrilla).Cells("can_articulo").Value) & "','" & _
                                  Str(.Rows(lngItemGrilla).Cells("val_articulo").Value) & "','" & _
                                  Str(.Rows(lngItemGrilla).Cells("iva_articulo").Value) & "','" & _
                                  Str(.Rows(lngItemGrilla).Cells("iva_valor").Value) & "','" & _
                                  Str(.Rows(lngItemGrilla).Cells("ica_articulo").Value) & "','" & _
                                  Str(.Rows(lngItemGrilla).Cells("ica_valor").Value) & "','" & _
                                  Str(.Rows(lngItemGrilla).Cells("descuento").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("codigo_inventario").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("cuenta_inventario").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("codigo_causacion").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("cuenta_causacion").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("codigo_descuento").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("cuenta_descuento").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("codigo_cuenta_iva").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("nombre_cuenta_iva").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("codigo_cuenta_ica").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("nombre_cuenta_ica").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("codigo_inventario_niif").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("cuenta_inventario_niif").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("codigo_causacion_niif").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("cuenta_causacion_niif").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("codigo_iva_niif").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("cuenta_iva_niif").Value) & "','" & _
                                  TextoSql(.Rows(lngItemGrilla).Cells("serial").Value) & "')", cn, g_Transaccion)

                    ' Inventory is updated once per detail row, after that row's insert, using the
                    ' shared movement number.
                    Call Actualizar_Inventario(lngItemGrilla, m_strNumeroMovimiento)

                Next
            End With
        End If

        ' Commits the header, the detail rows and the counter increments together before the
        ' success message is shown.
        g_Transaccion.Commit()
        MsgBox("La orden de ingreso se registro con éxito.", MsgBoxStyle.Information, "Importante")

        If chkdian.CheckState = CheckState.Checked Then
            ' Runs only after the commit, passing the third party and the saved ingreso number.
            Mainfacturasoporte(m_strCodigoTercero, txtNumeroIngreso.Text)
        End If

        ' Unchecks chkdian so the next save starts without it.
        chkdian.CheckState = CheckState.Unchecked


    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into an empty string, and each single quote is
    ''' doubled so the result can sit inside a quoted SQL literal.
    ''' </summary>
    Private Function TextoSql(valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    ''' <summary>
    ''' Multiplies the digits, starting from the rightmost, by 3, 7, 13 and so on, then reduces the
    ''' sum mod 11. A remainder of 0 or 1 is returned as is, otherwise 11 minus the remainder.
    ''' Example: "12" gives 2*3 + 1*7 = 13, 13 mod 11 = 2, result 9. Only the 15 weights exist, so
    ''' input longer than 15 characters runs past the array and throws.
    ''' </summary>
    Function CalcularDigitoVerificacion(numero As String) As Integer
        If Not IsNumeric(numero) Then
            Throw New ArgumentException("El número ingresado debe ser numérico.")
        End If

        Dim primos As Integer() = {3, 7, 13, 17, 19, 23, 29, 37, 41, 43, 47, 53, 59, 67, 71}

        Dim total As Long = 0
        Dim longitud As Integer = numero.Length

        For i As Integer = 0 To longitud - 1
            Dim digito As Integer = CInt(numero(longitud - i - 1).ToString())
            total += digito * primos(i)
        Next

        Dim mod11 As Integer = total Mod 11

        If mod11 = 0 Or mod11 = 1 Then
            Return mod11
        Else
            Return 11 - mod11
        End If
    End Function

End Class
