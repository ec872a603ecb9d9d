' Builds and saves a production order that issues components and receives the finished product.
' ArticuloLlenarGrilla turns the bill of materials of the product in txtCodigoArticulo into
' dgvDetalle rows, scaled by the quantity to make. GuardarOrdenEgreso then writes the order
' header, one detail line per grid row and the kardex moves, all on cn inside the transaction held
' in g_Transaccion. Actualizar_Inventario takes each grid row out of stock, then
' Actualizar_Inventario1 puts the finished product into stock once, costed at the grid total
' divided by the quantity made. Text sent into SQL goes through TextoSql or Replace, which double
' single quotes.
Imports System.Data.SqlClient
Imports Slys_Sql
Imports SyDatagridview
Imports SyFecha
Imports CLaseContabilidad
Imports SySObjects
Partial Public Class frmOrdenfabricacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one grid row per component listed for the product in txtCodigoArticulo and stops with a
    ''' message at the first component with no stock or too little stock. CalcularTotal runs only if
    ''' every component passes.
    ''' </summary>
    Private Sub ArticuloLlenarGrilla()

        Dim Tabla As DataTable
        Dim Tabla2 As DataTable
        Dim i As Integer
        Dim f As Byte

        ' Components of the product come from alm_lista_detalle, one row per component, with
        ' can_articulo as the quantity per unit of product.
        Tabla = SqlS.f_dtDataTable("SELECT * FROM alm_lista_detalle WHERE cod_producto ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'", g_strConexion)
        For i = 0 To Tabla.Rows.Count - 1
            ' The component's current stock and unit value are read from alm_articulo; the first
            ' row returned is the one used.
            Tabla2 = SqlS.f_dtDataTable("SELECT * FROM alm_articulo WHERE cod_articulo ='" & TextoSql(Tabla.Rows(i)("cod_articulo")) & "'", g_strConexion)
            ' A stock of exactly zero ends the fill before the component is added to the grid.
            If Tabla2.Rows(0)("can_articulo") = 0 Then
                MsgBox("el item" & Tabla.Rows(i)("cod_articulo") & " de la lista de materiales no poose exitencias revise")
                Exit Sub
            End If
            With dgvDetalle
                .Rows.Add()
                .Rows(.RowCount - 1).Cells("cod_articulo").Value = Tabla.Rows(i)("cod_articulo")
                .Rows(.RowCount - 1).Cells("nom_articulo").Value = Tabla.Rows(i)("des_articulo")
                ' Required quantity is the quantity to make times the per-unit quantity, e.g. 5
                ' units of a product that needs 2 of this component gives 10.
                .Rows(.RowCount - 1).Cells("can_articulo").Value = txtcan_articulo.Text * Tabla.Rows(i)("can_articulo")
                .Rows(.RowCount - 1).Cells("val_articulo").Value = Tabla2.Rows(0)("val_articulo")
                .Rows(.RowCount - 1).Cells("codigo_debito").Value = Trim(txtCodigoDebito.Text)
                .Rows(.RowCount - 1).Cells("cuenta_debito").Value = Trim(txtCuentaDebito.Text)
                .Rows(.RowCount - 1).Cells("codigo_credito").Value = Trim(txtCodigoCredito.Text)
                .Rows(.RowCount - 1).Cells("cuenta_credito").Value = Trim(txtCuentaCredito.Text)
                .Rows(.RowCount - 1).Cells("codigo_debito_niif").Value = Trim(txtCodigoDebitoniif.Text)
                .Rows(.RowCount - 1).Cells("cuenta_debito_niif").Value = Trim(txtCuentaDebitoniif.Text)
                .Rows(.RowCount - 1).Cells("codigo_credito_niif").Value = Trim(txtCodigoCreditoniif.Text)
                .Rows(.RowCount - 1).Cells("cuenta_credito_niif").Value = Trim(txtCuentaCreditoniif.Text)
                ' Row total is quantity times unit value read back from the cells just set, e.g.
                ' 10 × 3.5 = 35.
                .Rows(.RowCount - 1).Cells("total").Value = pg.f_Val(dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("can_articulo").Value) * pg.f_Val(dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("val_articulo").Value)

            End With

            ' The scaled quantity is checked against stock only after the row is added, so a
            ' component needing 10 with 8 in stock fails here.
            If pg.f_Val(dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("can_articulo").Value) > pg.f_Val(Tabla2.Rows(0)("can_articulo")) Then
                MsgBox("Revise las existencias del los articulos en la lsita de materiales la cantidad solicitada es mayor que las existencias-" & Tabla.Rows(i)("des_articulo") & "")
                With dgvDetalle
                    ' Setting RowCount to 1 drops every row but the first, and the loop below
                    ' blanks that remaining row's cells.
                    .RowCount = 1
                    For f = 0 To .ColumnCount - 1
                        .Item(f, 0).Value = ""
                    Next
                End With
                Exit Sub
            End If
        Next
        With dgvDetalle
            CalcularTotal()
        End With
    End Sub

    ''' <summary>
    ''' When the last grid row is removed the order total shown goes back to 0.
    ''' </summary>
    Private Sub dgvDetalle_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvDetalle.RowsRemoved
        If dgvDetalle.RowCount = 0 Then
            txtTotal.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Saves the order and moves stock in one transaction; the message after Commit is reached only
    ''' if every step before it ran.
    ''' </summary>
    Private Sub GuardarOrdenEgreso()
        Dim i As Long
        Dim blnGuardar As Boolean = True
        tsmImprimir.Visible = True
        tsmMovimientoContable.Visible = False
        tsmImprimirComprobanteContabilidad.Visible = False

        ' Every write below passes cn and g_Transaccion, so all of them are committed together at
        ' the end.
        g_Transaccion = cn.BeginTransaction
        If m_blnEditando = False Then
            ' For a new order both the movement number and the order number come from
            ' SqlS.f_strMaximoMas1 on g_strConexion, not through g_Transaccion.
            m_strNumeroMovimiento = Sqls.f_strMaximoMas1("alm_kardex", "num_movimiento", g_strConexion)
            txtNumeroEgreso.Text = Sqls.f_strMaximoMas1("alm_configuracion", "num_egreso", g_strConexion)
            ' With "S" the accounting grid is filled and posted before any almacén row is written.
            If m_strTipoEgresoAfectaContabilidad = "S" Then
                LlenarGrillaContabilidad()
                AfectarContabilidad()
                tsmMovimientoContable.Visible = True
                tsmImprimirComprobanteContabilidad.Visible = True
            End If
            ' ejecuta equal to "0" stops the save here, before the counters, header, detail or
            ' kardex rows are written.
            If ejecuta = "0" Then
                Exit Sub
            End If
            ' Both counters in alm_configuracion are raised inside the transaction, together with
            ' the header that uses the new numbers.
            SqlS.f_intSQL("UPDATE alm_configuracion SET num_egreso = num_egreso + 1 ", cn, g_Transaccion)
            SqlS.f_intSQL("UPDATE alm_configuracion SET num_movimiento = num_movimiento + 1", cn, g_Transaccion)
            ' The certify, prepare and elaborate names and their positions are copied from
            ' view_alm_configuracion at save time, so later configuration changes leave this
            ' order's header as it is. The date is stored as yyyyMMdd.
            SqlS.f_intSQL("INSERT INTO alm_orden_egreso_encabezado(num_movimiento, num_egreso, fec_egreso, " & _
                          "cod_tipo_egreso, cod_ter_centro_costo, det_egreso, " & _
                          "certifica_orden_egreso, certifica_orden_egreso_cargo, prepara_orden_egreso, " & _
                          "prepara_orden_egreso_cargo, elabora_orden_egreso, elabora_orden_egreso_cargo, " & _
                          "valor_letras, tipo_egreso_afecta_contabilidad, año, ide_usuario) " & _
                          "VALUES('" & TextoSql(m_strNumeroMovimiento) & "','" & _
                          TextoSql(txtNumeroEgreso.Text) & "','" & _
                          Format(CDate(mskFechaEgreso.Text), "yyyyMMdd") & "','" & _
                          pg.ItemData(cboTipoEgreso) & "','" & _
                          TextoSql(m_strCodigoTercero) & "','" & _
                          Replace(txtObservacion.Text, "'", "''") & "','" & _
                          TextoSql(SqlS.f_strCampo("view_alm_configuracion", "nom_tercero_certifica_orden_egreso", cn, g_Transaccion)) & "','" & _
                          TextoSql(SqlS.f_strCampo("view_alm_configuracion", "nom_cargo_certifica_orden_egreso", cn, g_Transaccion)) & "','" & _
                          TextoSql(SqlS.f_strCampo("view_alm_configuracion", "nom_tercero_prepara_orden_egreso", cn, g_Transaccion)) & "','" & _
                          TextoSql(SqlS.f_strCampo("view_alm_configuracion", "nom_cargo_prepara_orden_egreso", cn, g_Transaccion)) & "','" & _
                          TextoSql(SqlS.f_strCampo("view_alm_configuracion", "nom_tercero_elabora_orden_egreso", cn, g_Transaccion)) & "','" & _
                          TextoSql(SqlS.f_strCampo("view_alm_configuracion", "nom_cargo_elabora_orden_egreso", cn, g_Transaccion)) & "','" & _
                          TextoSql(lblValorLetras.Text) & "','" & _
                          m_strTipoEgresoAfectaContabilidad & "','" & _
                          g_intAñoProcesar & "','" & _
                          g_lngIdeUsuario & "')", _
                          cn, g_Transaccion)
        ElseIf m_blnEditando = True Then
            ' Editing keeps the order number and movement number and rewrites only the header
            ' fields that the form can change.
            SqlS.f_intSQL("UPDATE alm_orden_egreso_encabezado SET " & _
                          "fec_egreso ='" & Format(CDate(mskFechaEgreso.Text), "yyyyMMdd") & "', " & _
                          "cod_tipo_egreso ='" & pg.ItemData(cboTipoEgreso) & "', " & _
                          "cod_ter_centro_costo ='" & TextoSql(m_strCodigoTercero) & "'," & _
                          "det_egreso ='" & Replace(txtObservacion.Text, "'", "''") & "', " & _
                          "año ='" & g_intAñoProcesar & "', " & _
                          "ide_usuario ='" & g_lngIdeUsuario & "' " & _
                          "WHERE num_egreso ='" & TextoSql(txtNumeroEgreso.Text) & "'", _
                          cn, g_Transaccion)
            ' Detail and kardex lines for this order are removed and then inserted again from the
            ' grid by the loop below. The stock they moved is given back first, so the loop moves
            ' it only once.
            SqlS.f_intSQL("DELETE FROM alm_orden_egreso_detalle WHERE num_egreso ='" & TextoSql(txtNumeroEgreso.Text) & "'", cn, g_Transaccion)
            ' Stock is given back per article as outputs minus inputs of this movement: a
            ' component issued 10 gains 10, and a finished product received 5 loses 5.
            Using cmd As New SqlClient.SqlCommand("UPDATE alm_articulo SET can_articulo = can_articulo + (SELECT SUM(can_salida - can_entrada) FROM alm_kardex WHERE alm_kardex.cod_articulo = alm_articulo.cod_articulo AND num_movimiento = @mov) " &
                                                  "WHERE cod_articulo IN (SELECT cod_articulo FROM alm_kardex WHERE num_movimiento = @mov)", cn, g_Transaccion)
                cmd.Parameters.AddWithValue("@mov", m_strNumeroMovimiento)
                cmd.ExecuteNonQuery()
            End Using
            SqlS.f_intSQL("DELETE FROM alm_kardex WHERE num_movimiento = '" & TextoSql(m_strNumeroMovimiento) & "'", cn, g_Transaccion)
        End If

        With dgvDetalle
            ' Each grid row gets a detail line and then a kardex output, in grid order.
            For i = 0 To .RowCount - 1
                SqlS.f_intSQL("INSERT INTO alm_orden_egreso_detalle(num_egreso, " & _
                            "cod_articulo, can_articulo, val_articulo, codigo_debito, cuenta_debito, codigo_credito, " & _
                            "codigo_debito_niif, cuenta_debito_niif, codigo_credito_niif, cuenta_credito_niif, cuenta_credito) " & _
                            "VALUES('" & TextoSql(txtNumeroEgreso.Text) & "','" & _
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
                            TextoSql(.Rows(i).Cells("cuenta_credito").Value) & "')", _
                            cn, g_Transaccion)
                ' Actualizar_Inventario reads the stock inside the transaction, so an article
                ' listed twice sees the stock already lowered by its earlier row.
                Actualizar_Inventario(i, m_strNumeroMovimiento) 'haber
            Next
            ' The finished-product input is written once per order and only when there is at least
            ' one component row.
            If .RowCount > 0 Then
                Actualizar_Inventario1(0, m_strNumeroMovimiento) 'debe
            End If
        End With
        ' The entry fields are reset after the rows are written; the accounting code fields are
        ' cleared as well.
        txtCodigoArticulo.Text = ""
        ' Val(0) is the number 0, so these text boxes show "0".
        txtArticulo.Text = Val(0)
        txtExistencias.Text = Val(0)
        txtcan_articulo.Text = Val(0)
        txtValor.Text = Val(0)
        txtCodigoDebito.Text = ""
        txtCuentaDebito.Text = ""
        txtCodigoCredito.Text = ""
        txtCuentaCredito.Text = ""
        txtCodigoDebitoniif.Text = ""
        txtCuentaDebitoniif.Text = ""
        txtCodigoCreditoniif.Text = ""
        txtCuentaCreditoniif.Text = ""
        txtCodigoArticulo.Focus()
        ' The transaction is committed before the success message is shown.
        g_Transaccion.Commit()
        ' Shown only after Commit has returned.
        MsgBox("La orden de egreso se registro con éxito.", MsgBoxStyle.Information, "Importante")
    End Sub

    ''' <summary>
    ''' Enables both delete-row controls once the grid has focus.
    ''' </summary>
    Private Sub dgvDetalle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetalle.GotFocus
        ' On Error Resume Next lets a missing "tsbEliminarFila" item fail quietly while the menu
        ' entry is still enabled.
        On Error Resume Next
        ts.Items("tsbEliminarFila").Enabled = True
        tsmEliminarFila.Enabled = True
    End Sub


    ''' <summary>
    ''' Writes one kardex output ("E") for grid row Fila and lowers that article's stock by the row
    ''' quantity. The balance is recorded in the same kardex row.
    ''' </summary>
    Private Sub Actualizar_Inventario(ByVal Fila As Long, ByVal Num_Mov As String)
        Dim Tabla As DataSet
        Dim Existencias As Double

        Tabla = SqlS.f_dsDataSet("SELECT val_promedio, can_articulo FROM alm_articulo WHERE cod_articulo='" & TextoSql(dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "'", "alm_articulo", cn, g_Transaccion)
        'hay que restar La cantidad y Determinar las Entradas y las salidas
        'de lo contrario debe identificar si es un ingreso se le suma las cantidades
        Existencias = Tabla.Tables(0).Rows(0)("can_articulo") - pg.f_Val(dgvDetalle.Rows(Fila).Cells("can_articulo").Value)
        ' Example: stock 40 and a row quantity of 10 give can_salida 10 and can_existencia 30. The
        ' row's unit value is stored both as val_unitario and as val_promedio.
        SqlS.f_intSQL("INSERT INTO alm_kardex(" & _
                               "cod_articulo, " & _
                               "num_ingreso_egreso, " & _
                               "num_movimiento, " & _
                               "interno_externo, " & _
                               "fec_movimiento, " & _
                               "can_entrada, " & _
                               "can_salida, " & _
                               "val_unitario, " & _
                               "can_existencia, " & _
                               "val_promedio, " & _
                               "ent_centro_costo, " & _
                               "det_movimiento ) " & _
                               "VALUES ('" & TextoSql(dgvDetalle.Rows(Fila).Cells("cod_Articulo").Value) & "','" & _
                               TextoSql(txtNumeroEgreso.Text) & "','" & _
                               TextoSql(Num_Mov) & "','" & _
                               "E" & "','" & _
                               Format(CDate(mskFechaEgreso.Text), "yyyyMMdd") & "','" & _
                               "0" & "','" & _
                               Str(dgvDetalle.Rows(Fila).Cells("Can_Articulo").Value) & "','" & _
                              Str(dgvDetalle.Rows(Fila).Cells("Val_Articulo").Value) & "','" & _
                              Str(Existencias) & "','" & _
                              Str(dgvDetalle.Rows(Fila).Cells("Val_Articulo").Value) & "','" & _
                              Replace(txtTercero.Text, "'", "''") & "','" & _
                               Replace(txtObservacion.Text, "'", "''") & "')", cn, g_Transaccion)
        ' The article's stock is overwritten with the computed balance, not changed by a relative
        ' update. Str writes the number with a period as decimal separator whatever the regional
        ' settings.
        SqlS.f_intSQL("UPDATE alm_articulo SET can_articulo='" & Str(Existencias) & "' WHERE cod_articulo = '" & TextoSql(dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "'", cn, g_Transaccion)
        ' Closes the table read at the start once the kardex row and stock update are written.
        pg.dtCerrar(Tabla.Tables(0))
    End Sub


    ''' <summary>
    ''' Writes the kardex input ("I") for the finished product in txtCodigoArticulo and sets its
    ''' stock, last value and average value. It works from the form fields, not from grid row Fila.
    ''' </summary>
    Private Sub Actualizar_Inventario1(ByVal Fila As Long, ByVal Num_Mov As String)
        Dim Tabla1 As DataSet
        Dim Existencias As Long

        ' The finished product's current stock is read inside the transaction, after the component
        ' outputs of this order.
        Tabla1 = SqlS.f_dsDataSet("SELECT val_promedio, can_articulo FROM alm_articulo WHERE cod_articulo='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'", "alm_articulo", cn, g_Transaccion)
        ' Existencias is a Long, so a fractional sum is rounded to a whole number when assigned.
        Existencias = Tabla1.Tables(0).Rows(0)("can_articulo") + pg.f_Val(txtcan_articulo.Text)
        ' The unit cost is the order total divided by the quantity made: a total of 350 for 10
        ' units gives 35 for val_unitario and val_promedio.
        SqlS.f_intSQL("INSERT INTO alm_kardex(" & _
                           "cod_articulo, " & _
                           "num_ingreso_egreso, " & _
                           "num_movimiento, " & _
                           "interno_externo, " & _
                           "fec_movimiento, " & _
                           "can_entrada, " & _
                           "can_salida, " & _
                           "val_unitario, " & _
                           "can_existencia, " & _
                           "val_promedio, " & _
                           "ent_centro_costo, " & _
                           "det_movimiento ) " & _
                           "VALUES ('" & Replace(txtCodigoArticulo.Text, "'", "''") & "','" & _
                           TextoSql(txtNumeroEgreso.Text) & "','" & _
                           TextoSql(Num_Mov) & "','" & _
                           "I" & "','" & _
                           Format(CDate(mskFechaEgreso.Text), "yyyyMMdd") & "','" & _
                           TextoSql(txtcan_articulo.Text) & "','" & _
                           "0" & "','" & _
                           Str(pg.f_Val(txtTotal.Text / txtcan_articulo.Text)) & "','" & _
                          Existencias & "','" & _
                          Str(pg.f_Val(txtTotal.Text / txtcan_articulo.Text)) & "','" & _
                          Replace(txtTercero.Text, "'", "''") & "','" & _
                           Replace(txtObservacion.Text, "'", "''") & "')", cn, g_Transaccion)
        ' Stock becomes the new balance, and both val_articulo and val_promedio are replaced by
        ' this order's unit cost rather than blended with earlier cost.
        SqlS.f_intSQL("UPDATE alm_articulo SET " & _
                       "can_articulo='" & Existencias & "', " & _
                        "val_articulo='" & Str(pg.f_Val(txtTotal.Text / txtcan_articulo.Text)) & "', " & _
                         "val_promedio='" & Str(pg.f_Val(txtTotal.Text / txtcan_articulo.Text)) & "' " & _
                        "WHERE cod_articulo = '" & Replace(txtCodigoArticulo.Text, "'", "''") & "'", _
                      cn, g_Transaccion)
        ' Closes the finished product's table after its kardex row and article update are written.
        pg.dtCerrar(Tabla1.Tables(0))
    End Sub

    ''' <summary>
    ''' Runs the three accounting steps in a fixed order: header first, then details, then
    ''' GuardarContabilidad.
    ''' </summary>
    Private Sub AfectarContabilidad()
        GuardarEncabezadoContabilidad()
        GuardarDetallesContabilidad()
        GuardarContabilidad()
    End Sub

    ''' <summary>
    ''' Converts any value to text and doubles each single quote so it can sit inside a quoted SQL
    ''' literal, e.g. a'b becomes a''b. Nothing and DBNull become an empty string.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

End Class
