' Saves an inventory article or service from the registration form into the Firebird tables,
' inserting a new row or updating an existing one depending on g_blnEditando. After duplicate
' checks, every write goes through f_intSQL on cn inside one transaction held in g_Transaccion.
' The main alm_articulo row is written first, then its supplier rows, then the accounting-type
' rows for entries, exits and the vna table. The transaction is committed once at the end; only
' new articles then get llenarcontabilidad, and the form closes.
Imports FirebirdSql.Data.FirebirdClient
Partial Public Class frmArticuloRegistro
    Inherits Form

    ''' <summary>
    ''' Builds each SQL statement by concatenating control values into literal text, so each text
    ''' value passes through escapar first and all statements run in the same transaction.
    ''' </summary>
    Private Sub GuardarArticulo()
        Dim c As Integer
        ' Doubles single quotes so typed text cannot end the SQL literal, for example O'Neil
        ' becomes O''Neil; concatenating with "" first turns a Nothing cell value into an empty
        ' string.
        Dim escapar As Func(Of Object, String) = Function(v) Replace(CStr(v & ""), "'", "''")
        ' Stays empty when none of the three type radio buttons is checked, and that empty value
        ' is then saved in con_devolutivo.
        Dim tipoarticulo As String = ""
        If rbtTipoServicio.Checked = True Then
            tipoarticulo = "S"
        ElseIf rbtTipoArticuloConsumo.Checked = True Then
            tipoarticulo = "C"
        ElseIf rbtTipoArticuloDevolutivo.Checked = True Then
            tipoarticulo = "D"
        End If
        ' False means a new article; True means the row whose code is in txtCodigoArticuloServicio
        ' already exists and is overwritten.
        Select Case g_blnEditando
            Case False
                ' Both duplicate checks use g_strConexion rather than the transaction, and run
                ' before it is opened, so leaving here has nothing to roll back.
                If f_blnEncontrado("alm_articulo", "cod_articulo = '" & escapar(txtCodigoArticuloServicio.Text) & "'", "cod_articulo", g_strConexion) And g_blnEditando = False Then
                    MsgBox("El código del artículo o servicio ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtCodigoArticuloServicio.Focus()
                    Exit Sub
                ElseIf f_blnEncontrado("alm_articulo", "nom_articulo='" & escapar(txtArticuloServicio.Text) & "'", "nom_articulo", g_strConexion) And g_blnEditando = False Then
                    MsgBox("El artículo o servicio ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtArticuloServicio.Focus()
                    Exit Sub
                End If
                ' The transaction starts only once both checks pass; every later statement must
                ' receive g_Transaccion to be part of it.
                g_Transaccion = cn.BeginTransaction

                ' val_articulo is always stored as '0' and clase_articulo_servicio as 'A'; combo
                ' indexes are shifted by one, so the third estado item (index 2) is saved as '3'
                ' and no selection (-1) as '0'.
                f_intSQL("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_presentacion, car_articulo, acc_articulo, cod_unidad_medida, pre_articulo, val_articulo, pre_articuloi, cod_subgrupo, cod_modelo, cod_referencia, cod_Marca, cod_linea, top_minimo, top_maximo, con_devolutivo, clase_articulo_servicio, maneja_serie, cantidad_digito_serie,  pre_articulod, vendido, comprado, activo, estado, abastecimiento, deabastecimiento, plazo_fabricacion, plazo_entrega, garantia, fabricar, bajo_pedido, volumen, peso_bruto, peso_neto, bloque, cuerpo, estante, entrepano, caja, invima, ubicacion, lote, fec_vencimiento, fec_ingreso, iva_articulo, ica_articulo) VALUES ('" & escapar(txtCodigoArticuloServicio.Text) & "','" & escapar(txtArticuloServicio.Text) & "','" & pg.ItemData(cboPresentacion) & "','" & escapar(txtCaracteristica.Text) & "','" & escapar(txtAccesorio.Text) & "','" & pg.ItemData(cboUnidadMedida) & "','" & Str(txtPrecio.Text) & "','0','" & Str(txtpreciocompra.Text) & "','" & pg.ItemData(cboSubgrupo) & "','" & pg.ItemData(cboModelo) & "','" & pg.ItemData(cboReferencia) & "','" & pg.ItemData(cboMarca) & "','" & pg.ItemData(cboLinea) & "','" & escapar(txtTopeMinino.Text) & "','" & escapar(txtTopeMaximo.Text) & "','" & tipoarticulo & "','A','" & IIf(rbtManejaSerieSi.Checked = True, "S", "N") & "','" & escapar(txtcan_articuloDigitoSerie.Text) & "','" & Str(txtprecio1.Text) & "','" & IIf(chkvendido.Checked = True, "S", "N") & "','" & IIf(chkcomprado.Checked = True, "S", "N") & "','" & IIf(chkactivo.Checked = True, "S", "N") & "','" & cboestado.SelectedIndex + 1 & "','" & cboabas.SelectedIndex + 1 & "','" & cbodeabas.SelectedIndex + 1 & "','" & escapar(txtplazo.Text) & "','" & escapar(txtplazocliente.Text) & "','" & escapar(txtgarantia.Text) & "','" & IIf(chkfabricar.Checked = True, "S", "N") & "','" & IIf(chkpedido.Checked = True, "S", "N") & "','" & escapar(txtvolumen.Text) & "','" & escapar(txtpesobruto.Text) & "','" & escapar(txtpesoneto.Text) & "','" & escapar(txtbloque.Text) & "','" & escapar(txtcuerpo.Text) & "','" & escapar(txtestante.Text) & "','" & escapar(txtentrepaño.Text) & "','" & escapar(txtcaja.Text) & "','" & escapar(txtinvima.Text) & "','" & escapar(txtubicacion.Text) & "','" & escapar(txtlote.Text) & "','" & Format(CDate(mskFechaven.Text), "yyyyMMdd") & "','" & Format(CDate(mskfechaingreso.Text), "yyyyMMdd") & "','" & Str(txtIVA.Text) & "','" & Str(txtICA.Text) & "')", cn, g_Transaccion)
            Case True
                g_Transaccion = cn.BeginTransaction
                ' The article code is only used in the WHERE clause and cannot be changed here;
                ' fec_vencimiento, val_articulo and clase_articulo_servicio are not in the SET
                ' list, so they keep their stored values.
                f_intSQL("UPDATE alm_articulo SET nom_articulo='" & escapar(txtArticuloServicio.Text) & "', cod_presentacion='" & pg.ItemData(cboPresentacion) & "', cod_unidad_medida='" & pg.ItemData(cboUnidadMedida) & "',car_articulo='" & escapar(txtCaracteristica.Text) & "', acc_articulo='" & escapar(txtAccesorio.Text) & "', pre_articulo='" & Str(txtPrecio.Text) & "', pre_articulod='" & Str(txtprecio1.Text) & "', cod_subgrupo='" & pg.ItemData(cboSubgrupo) & "', cod_modelo='" & pg.ItemData(cboModelo) & "', cod_referencia='" & pg.ItemData(cboReferencia) & "', cod_marca='" & pg.ItemData(cboMarca) & "', cod_linea='" & pg.ItemData(cboLinea) & "', top_minimo='" & escapar(txtTopeMinino.Text) & "', top_maximo='" & escapar(txtTopeMaximo.Text) & "', con_devolutivo='" & tipoarticulo & "', maneja_serie='" & IIf(rbtManejaSerieSi.Checked = True, "S", "N") & "', " & _
                "cantidad_digito_serie='" & escapar(txtcan_articuloDigitoSerie.Text) & "', " & _
                "iva_articulo='" & Str(txtIVA.Text) & "', " & _
                "ica_articulo='" & Str(txtICA.Text) & "', " & _
                "pre_articuloi='" & Str(txtpreciocompra.Text) & "', " & _
                "vendido='" & IIf(chkvendido.Checked = True, "S", "N") & "', " & _
                "comprado='" & IIf(chkcomprado.Checked = True, "S", "N") & "', " & _
                "activo='" & IIf(chkactivo.Checked = True, "S", "N") & "', " & _
                "estado='" & cboestado.SelectedIndex + 1 & "', " & _
                "abastecimiento='" & cboabas.SelectedIndex + 1 & "', " & _
                "deabastecimiento='" & cbodeabas.SelectedIndex + 1 & "', " & _
                "plazo_fabricacion='" & escapar(txtplazo.Text) & "', " & _
                "plazo_entrega='" & escapar(txtplazocliente.Text) & "', " & _
                "garantia='" & escapar(txtgarantia.Text) & "', " & _
                "fabricar='" & IIf(chkfabricar.Checked = True, "S", "N") & "', " & _
                "bajo_pedido='" & IIf(chkpedido.Checked = True, "S", "N") & "', " & _
                "volumen='" & Str(f_Val(txtvolumen.Text)) & "', " & _
                "peso_bruto='" & Str(f_Val(txtpesobruto.Text)) & "', " & _
                "peso_neto='" & Str(f_Val(txtpesoneto.Text)) & "', " & _
                "bloque='" & escapar(txtbloque.Text) & "', " & _
                "cuerpo='" & escapar(txtcuerpo.Text) & "', " & _
                "estante='" & escapar(txtestante.Text) & "', " & _
                "entrepano='" & escapar(txtentrepaño.Text) & "', " & _
                "invima='" & escapar(txtinvima.Text) & "', " & _
                "ubicacion='" & escapar(txtubicacion.Text) & "', " & _
                "lote='" & escapar(txtlote.Text) & "', " & _
                "fec_ingreso ='" & Format(CDate(mskfechaingreso.Text), "yyyyMMdd") & "', " & _
                "caja='" & escapar(txtcaja.Text) & "' " & _
                "WHERE cod_articulo= '" & escapar(txtCodigoArticuloServicio.Text) & "'", cn, g_Transaccion)
        End Select
        ' Supplier rows are written after the article row, inside the same transaction.
        Select Case g_blnEditando
            Case False
                ' Stops at RowCount - 2, so the grid's last row is never saved; a grid with one
                ' row inserts nothing.
                For c = 0 To dgvprovedor.RowCount - 2
                    With dgvprovedor.Rows(c)
                        f_intSQL("INSERT INTO alm_articulo_provedor(cod_articulo, nit_ter,nom_ter, cantidad, precio, plazo) VALUES ('" & escapar(txtCodigoArticuloServicio.Text) & "','" & escapar(.Cells("nit").Value) & "','" & escapar(.Cells("nom_ter").Value) & "','" & escapar(.Cells("cantidad").Value) & "','" & escapar(.Cells("precio").Value) & "','" & escapar(.Cells("plazo").Value) & "')", cn, g_Transaccion)
                    End With
                Next c
            Case True
                ' Editing replaces the supplier list wholesale: all existing rows for the code are
                ' deleted, then the grid is inserted again, so rows removed from the grid
                ' disappear from the table.
                f_intSQL("DELETE FROM alm_articulo_provedor WHERE cod_articulo ='" & escapar(txtCodigoArticuloServicio.Text) & "'", cn, g_Transaccion)
                For c = 0 To dgvprovedor.RowCount - 2
                    With dgvprovedor.Rows(c)
                        f_intSQL("INSERT INTO alm_articulo_provedor(cod_articulo, nit_ter,nom_ter, cantidad, precio, plazo) VALUES ('" & escapar(txtCodigoArticuloServicio.Text) & "','" & escapar(.Cells("nit").Value) & "','" & escapar(.Cells("nom_ter").Value) & "','" & Str(.Cells("cantidad").Value) & "','" & Str(.Cells("precio").Value) & "','" & escapar(.Cells("plazo").Value) & "')", cn, g_Transaccion)
                    End With
                Next c
        End Select
        ' Entry-type accounting rows are only created for new articles; editing leaves the
        ' existing ones untouched.
        Select Case g_blnEditando
            Case False
                For c = 0 To dgvIngreso.RowCount - 1
                    With dgvIngreso.Rows(c)
                        ' Unlike the supplier loop, this covers every row, and only checked rows
                        ' produce a record.
                        If .Cells("aplica_ingreso").Value = True Then
                            ' The key comes from f_strMaximoMas1 called with the open transaction,
                            ' once per inserted row; the four debit and credit columns start as
                            ' empty strings.
                            f_intSQL("INSERT INTO alm_articulo_orden_ingreso_tipo_contabilidad(ide_registro, cod_articulo,cod_tipo_ingreso, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta) VALUES ('" & f_strMaximoMas1("alm_articulo_orden_ingreso_tipo_contabilidad", "ide_registro", cn, g_Transaccion) & "','" & escapar(txtCodigoArticuloServicio.Text) & "','" & escapar(.Cells("cod_tipo_ingreso").Value) & "','" & "" & "','" & "" & "','" & "" & "','" & "" & "')", cn, g_Transaccion)
                        End If
                    End With
                Next c
            Case True
        End Select
        ' Same pattern for exit types: new articles only, one row per checked aplica_egreso.
        Select Case g_blnEditando
            Case False
                For c = 0 To dgvEgreso.RowCount - 1
                    With dgvEgreso.Rows(c)
                        If .Cells("aplica_egreso").Value = True Then
                            f_intSQL("INSERT INTO alm_articulo_orden_egreso_tipo_contabilidad(ide_registro, cod_articulo,cod_tipo_egreso,debito_codigo, debito_cuenta, credito_codigo, credito_cuenta) VALUES ('" & f_strMaximoMas1("alm_articulo_orden_egreso_tipo_contabilidad", "ide_registro", cn, g_Transaccion) & "','" & escapar(txtCodigoArticuloServicio.Text) & "','" & escapar(.Cells("cod_tipo_egreso").Value) & "','" & "" & "','" & "" & "','" & "" & "','" & "" & "')", cn, g_Transaccion)
                        End If
                    End With
                Next c
            Case True
        End Select
        ' Runs in both modes, unlike the two loops above.
        For c = 0 To dgvvna.RowCount - 1
            With dgvvna.Rows(c)
                ' When editing, nothing is inserted if alm_articulo_vna_contabilidad already has
                ' any row for the code; for a new article each checked aplica1 row adds one
                ' record.
                If .Cells("aplica1").Value = True AndAlso Not (g_blnEditando AndAlso f_blnEncontrado("alm_articulo_vna_contabilidad", "cod_articulo='" & escapar(txtCodigoArticuloServicio.Text) & "'", "cod_articulo", g_strConexion)) Then
                    f_intSQL("INSERT INTO alm_articulo_vna_contabilidad(ide_registro, cod_articulo,debito_codigo, debito_cuenta, credito_codigo, credito_cuenta) VALUES ('" & f_strMaximoMas1("alm_articulo_vna_contabilidad", "ide_registro", cn, g_Transaccion) & "','" & escapar(txtCodigoArticuloServicio.Text) & "','" & "" & "','" & "" & "','" & "" & "','" & "" & "')", cn, g_Transaccion)
                End If
            End With
        Next c
        ' Commits all statements above together; no path in this method rolls back.
        g_Transaccion.Commit()
        If g_blnEditando = False Then
            ' Runs after the commit and only for new articles, receiving the raw code text rather
            ' than the escaped one.
            llenarcontabilidad(txtCodigoArticuloServicio.Text)

        End If
        ' The form closes only after a save reaches the commit; a duplicate rejection returns
        ' earlier and keeps it open with focus on the offending field.
        Me.Close()
    End Sub
End Class
