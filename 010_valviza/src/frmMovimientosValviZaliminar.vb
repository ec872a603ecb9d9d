' Annuls a sales invoice: the user picks an invoice number, the form shows its header fields and
' its lines in dgvDatos, and saving marks it annulled and returns the line quantities to stock.
' BuscarFactura loads the form in two passes, first the joined lines and then a header query that
' skips invoices already in state 'E'. btnGuardar_Click checks permission, the closed period and
' the inputs before calling GuardarRegistro. GuardarRegistro runs the header update, the
' accounting voucher deletes and ActualizarInventario in one transaction held in the shared g_Tran
' on cn. ActualizarInventario reads the grid, so BuscarFactura must fill it before a save.
Imports System.Data.sqlclient
Imports System.Windows.Forms
Imports Newtonsoft.Json
Imports System.Data.DataRowExtensions
Imports System.Web

Public Class frmMovimientosValviZaliminar
    Private lngRow As Long
    ''' <summary>
    ''' Next alm_kardex movement number, assigned inside ActualizarInventario from
    ''' SqlS.f_strMaximoMas1 within the open transaction.
    ''' </summary>
    Private m_strNumeroMovimiento As String

    ''' <summary>
    ''' On Error Resume Next lets loading go on past any failure while setting the button images or
    ''' checking permission. Without update permission on the VALVIZA module the form closes
    ''' straight away.
    ''' </summary>
    Private Sub Frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        With mdisysfacturacion
            btnGuardar.Image = .img.Images("guardar")
            btnCancelar.Image = .img.Images("cerrar")
        End With

        If SqlS.f_Permiso("Actualizar", mdlVariable.VALVIZA, g_strConexion).PermisoUpdate = False Then
            Me.Close()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Disposing on close means this instance cannot be shown again, so callers must create a new
    ''' form each time.
    ''' </summary>
    Private Sub Frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the header fields and the annulment inputs, and puts the masked dates back to their
    ''' blank pattern. It does not touch txtNumeroFactura or dgvDatos, so a cleared form can still
    ''' show the last invoice number and its lines.
    ''' </summary>
    Private Sub Limpiar_Objeto()

        stbTotalRegistros.Text = ""


        Me.txtNumeroCotizacion.Text = ""
        Me.mskFecha.Text = "__/__/____"
        Me.mskFechaVencimiento.Text = "__/__/____"
        Me.txtCliente.Text = ""
        Me.txtElabora.Text = ""
        Me.txtObservacion.Text = ""
        Me.txtObservacionTiempoEntrega.Text = ""
        Me.rbtFormaPagoContado.Checked = True
        Me.txtDiaPago.Text = ""
        Me.txtDiaEntrega.Text = ""
        mskFechaAnula.Text = "__/__/____"
        txtDetalleAnula.Text = ""

    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; each failing check shows its own message and
    ''' returns False. txtCliente and txtElabora are filled only by the second query in
    ''' BuscarFactura, which skips invoices in state 'E'. Requiring them therefore blocks saving an
    ''' invoice that was not found or is already annulled.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        f_blnDatosCorrectos = False

        If Me.txtCliente.Text = "" Or Me.txtElabora.Text = "" Or Not IsNumeric(Me.txtNumeroFactura.Text) Then
            MessageBox.Show("Debe ingresar una factura válida para ser eliminada.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        If f_blnFechaCorrecta(Me.mskFechaAnula, True) = False Then Exit Function

        ' The annulment reason is required because GuardarRegistro stores it in
        ' obs_anulacion_factura.
        If Me.txtDetalleAnula.Text = "" Then
            MessageBox.Show("Debe ingresar el detalle por el cual anula la factura.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtDetalleAnula.Focus()
            Exit Function
        End If
        f_blnDatosCorrectos = True
    End Function

    ''' <summary>
    ''' Loads an invoice in two passes. The first query joins header, detail, client, seller and
    ''' article to fill one grid row per invoice line. The header fields are then cleared again, and
    ''' a header-only query that excludes state 'E' fills the client, seller and dates. For an
    ''' annulled invoice the grid still lists its lines, but the client and seller stay empty.
    ''' </summary>
    Private Sub BuscarFactura(strFactura As String)
        Dim strSQL As String
        Dim i As Integer = 0
        Dim dtb As DataTable
        Dim strSQL2 As String = ""

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""
        stbTotalRegistros.Text = "Realizando búsqueda..."
        Application.DoEvents()


        Me.Limpiar_Objeto()
        ' The grid is cleared here and nowhere else in this form, so it always reflects the most
        ' recent lookup.
        dgvDatos.Rows.Clear()

        ' A blank or non-numeric number leaves the cleared form as it is. The number goes into the
        ' WHERE clause unquoted, so only values that pass IsNumeric reach the query.
        If strFactura.ToString.Trim = "" Then Exit Sub
        If Not IsNumeric(strFactura.Trim) Then Exit Sub

        ' chkotra selects the table set whose names end in 1; the column list and joins are
        ' otherwise identical. Because every join is INNER, an invoice with no detail lines, or
        ' with a missing client, seller or article row, returns no rows.
        If chkotra.Checked = True Then
            strSQL = "SELECT alm_factura_encabezado1.num_factura, alm_factura_encabezado1.fec_factura, alm_factura_encabezado1.fec_vencimiento, alm_factura_encabezado1.cod_ter_cliente, alm_factura_encabezado1.cod_ter_vendedor, alm_factura_encabezado1.for_pago, alm_factura_encabezado1.dia_credito, alm_factura_encabezado1.tie_entrega, alm_factura_encabezado1.det_factura, alm_factura_encabezado1.resolucion_facturacion, alm_factura_encabezado1.num_cotizacion, alm_factura_encabezado1.est_factura, alm_factura_encabezado1.obs_anulacion_factura, alm_factura_encabezado1.fec_anulacion_factura, alm_factura_encabezado1.ide_usuario_anulacion, alm_factura_encabezado1.ide_usuario, alm_factura_encabezado1.valor_letras, alm_factura_detalle1.cod_articulo, alm_factura_detalle1.can_articulo, alm_factura_detalle1.val_articulo, alm_factura_detalle1.iva_articulo, alm_factura_detalle1.des_articulo, alm_factura_detalle1.descripcion, alm_factura_detalle1.costo_articulo, tercero.nit_ter AS nitcliente, tercero.nom_ter AS nombrecliente, vendedor.nit_ter AS nitvendedor, vendedor.nom_ter AS nombrevendedor, alm_articulo.nom_articulo, alm_articulo.val_promedio, alm_articulo.pre_articulo, alm_articulo.can_articulo AS existencias " + _
                 "FROM tercero INNER JOIN " + _
                 "alm_factura_encabezado1 INNER JOIN " + _
                 "alm_factura_detalle1 ON alm_factura_encabezado1.num_factura = alm_factura_detalle1.num_factura ON tercero.cod_ter = alm_factura_encabezado1.cod_ter_cliente INNER JOIN " + _
                 "tercero AS vendedor ON alm_factura_encabezado1.cod_ter_vendedor = vendedor.cod_ter INNER JOIN " + _
                 "alm_articulo ON alm_factura_detalle1.cod_articulo = alm_articulo.cod_articulo " + _
                 "WHERE (alm_factura_encabezado1.num_factura= " & strFactura & ")"
        Else
            strSQL = "SELECT alm_factura_encabezado.num_factura, alm_factura_encabezado.fec_factura, alm_factura_encabezado.fec_vencimiento, alm_factura_encabezado.cod_ter_cliente, alm_factura_encabezado.cod_ter_vendedor, alm_factura_encabezado.for_pago, alm_factura_encabezado.dia_credito, alm_factura_encabezado.tie_entrega, alm_factura_encabezado.det_factura, alm_factura_encabezado.resolucion_facturacion, alm_factura_encabezado.num_cotizacion, alm_factura_encabezado.est_factura, alm_factura_encabezado.obs_anulacion_factura, alm_factura_encabezado.fec_anulacion_factura, alm_factura_encabezado.ide_usuario_anulacion, alm_factura_encabezado.ide_usuario, alm_factura_encabezado.valor_letras, alm_factura_detalle.cod_articulo, alm_factura_detalle.can_articulo, alm_factura_detalle.val_articulo, alm_factura_detalle.iva_articulo, alm_factura_detalle.des_articulo, alm_factura_detalle.descripcion, alm_factura_detalle.costo_articulo, tercero.nit_ter AS nitcliente, tercero.nom_ter AS nombrecliente, vendedor.nit_ter AS nitvendedor, vendedor.nom_ter AS nombrevendedor, alm_articulo.nom_articulo, alm_articulo.val_promedio, alm_articulo.pre_articulo, alm_articulo.can_articulo AS existencias " + _
                 "FROM tercero INNER JOIN " + _
                 "alm_factura_encabezado INNER JOIN " + _
                 "alm_factura_detalle ON alm_factura_encabezado.num_factura = alm_factura_detalle.num_factura ON tercero.cod_ter = alm_factura_encabezado.cod_ter_cliente INNER JOIN " + _
                 "tercero AS vendedor ON alm_factura_encabezado.cod_ter_vendedor = vendedor.cod_ter INNER JOIN " + _
                 "alm_articulo ON alm_factura_detalle.cod_articulo = alm_articulo.cod_articulo " + _
                 "WHERE (alm_factura_encabezado.num_factura= " & strFactura & ")"
        End If


        dtb = SqlS.f_dtDataTable(strSQL, g_strConexion)
        ' With no rows only the status text changes; the header fields stay cleared from the call
        ' above.
        If dtb.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
        Else
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtb.Rows.Count, 0)
            pgb.Maximum = dtb.Rows.Count


            ' Each joined row repeats the header columns, so the header is read from the first
            ' row. The client and seller are not read here. The payment radio buttons set in this
            ' block are reset by the later Limpiar_Objeto and set again from the second query.
            With dtb.Rows(0)
                txtNumeroFactura.Text = .Item("num_factura")

                ''--- mskFechaVencimiento        
                mskFechaVencimiento.Text = Format(.Item("fec_vencimiento"), "dd/MM/yyyy")

                ''--- txtNumeroCotizacion     
                txtNumeroCotizacion.Text = .Item("num_cotizacion")

                '--- txtObservacion     
                txtObservacion.Text = .Item("det_factura")
                ''--- For Pago      
                If .Item("for_pago") = "R" Then
                    rbtFormaPagoCredito.Checked = True
                Else
                    rbtFormaPagoContado.Checked = True
                End If


                ''--- txtDiaPago     
                txtDiaPago.Text = .Item("dia_credito")
                ''--- txtDiaEntrega     
                txtDiaEntrega.Text = .Item("tie_entrega")

            End With

            For i = 0 To dtb.Rows.Count - 1

                ''Cargar a las grillas...
                dgvDatos.Rows.Add()

                ' With the grid's trailing new-row placeholder at the end, the row just added sits
                ' at RowCount - 2. For example, after the first Add RowCount is 2, so index 0 is
                ' filled.
                With dgvDatos.Rows(dgvDatos.RowCount - 2)

                    ' Every loaded line starts with facturar checked, and the article button cell
                    ' shows "...".
                    .Cells("facturar").Value = True
                    .Cells("cod_articulo").Value = dtb.Rows(i).Item("cod_articulo")


                    .Cells("btnSeleccionarArticulo").Value = "..."
                    .Cells("nom_articulo").Value = dtb.Rows(i).Item("nom_articulo")
                    .Cells("descripcion").Value = dtb.Rows(i).Item("descripcion")

                    ' Articles with zero stock show their stock figure in red; only the cell style
                    ' changes.
                    If dtb.Rows(i).Item("existencias") = 0 Then
                        .Cells("existencias").Style.ForeColor = Color.Red
                    End If
                    .Cells("existencias").Value = dtb.Rows(i).Item("existencias")
                    ' The val_articulo cell receives the article's current price (pre_articulo),
                    ' while the invoiced unit price (the detail's val_articulo) goes into
                    ' val_cotizado.
                    .Cells("val_articulo").Value = dtb.Rows(i).Item("pre_articulo")
                    .Cells("val_cotizado").Value = dtb.Rows(i).Item("val_articulo")
                    .Cells("can_articulo").Value = dtb.Rows(i).Item("can_articulo")
                    .Cells("costo_articulo").Value = dtb.Rows(i).Item("costo_articulo")
                    .Cells("iva_articulo").Value = dtb.Rows(i).Item("iva_articulo")
                    ' The detail's des_articulo goes into the por_descuento cell.
                    .Cells("por_descuento").Value = dtb.Rows(i).Item("des_articulo")

                End With

            Next

            ' After the grid is filled, the header fields are cleared again. The grid rows stay,
            ' because Limpiar_Objeto leaves dgvDatos alone.
            pgb.Value = 0

            stbTotalRegistros.Text = ""
            stbRegistroXdeY.Text = ""
            stbTotalRegistros.Text = "Realizando búsqueda..."
            Application.DoEvents()


            Me.Limpiar_Objeto()

            If strFactura.ToString.Trim = "" Then Exit Sub

            ' This header-only query joins tercero twice, once as the client and once aliased as
            ' vendedor. The est_factura <> 'E' filter hides invoices that GuardarRegistro has
            ' already annulled.
            If chkotra.Checked = True Then
                strSQL = "SELECT alm_factura_encabezado1.num_factura, alm_factura_encabezado1.fec_factura, alm_factura_encabezado1.fec_vencimiento, alm_factura_encabezado1.cod_ter_cliente, alm_factura_encabezado1.cod_ter_vendedor, alm_factura_encabezado1.for_pago, alm_factura_encabezado1.dia_credito, alm_factura_encabezado1.tie_entrega, alm_factura_encabezado1.det_factura, alm_factura_encabezado1.resolucion_facturacion, alm_factura_encabezado1.num_cotizacion, alm_factura_encabezado1.est_factura, alm_factura_encabezado1.obs_anulacion_factura, alm_factura_encabezado1.fec_anulacion_factura, alm_factura_encabezado1.ide_usuario_anulacion, alm_factura_encabezado1.ide_usuario, alm_factura_encabezado1.valor_letras, tercero.nit_ter AS nitcliente, tercero.nom_ter AS nombrecliente, vendedor.nit_ter AS nitvendedor, vendedor.nom_ter AS nombrevendedor " + _
                     "FROM tercero INNER JOIN " + _
                     "alm_factura_encabezado1 ON tercero.cod_ter = alm_factura_encabezado1.cod_ter_cliente INNER JOIN " + _
                     "tercero AS vendedor ON alm_factura_encabezado1.cod_ter_vendedor = vendedor.cod_ter " + _
                     "WHERE (alm_factura_encabezado1.num_factura= " & strFactura & ") AND (alm_factura_encabezado1.est_factura<>'E')"
            Else
                strSQL = "SELECT alm_factura_encabezado.num_factura, alm_factura_encabezado.fec_factura, alm_factura_encabezado.fec_vencimiento, alm_factura_encabezado.cod_ter_cliente, alm_factura_encabezado.cod_ter_vendedor, alm_factura_encabezado.for_pago, alm_factura_encabezado.dia_credito, alm_factura_encabezado.tie_entrega, alm_factura_encabezado.det_factura, alm_factura_encabezado.resolucion_facturacion, alm_factura_encabezado.num_cotizacion, alm_factura_encabezado.est_factura, alm_factura_encabezado.obs_anulacion_factura, alm_factura_encabezado.fec_anulacion_factura, alm_factura_encabezado.ide_usuario_anulacion, alm_factura_encabezado.ide_usuario, alm_factura_encabezado.valor_letras, tercero.nit_ter AS nitcliente, tercero.nom_ter AS nombrecliente, vendedor.nit_ter AS nitvendedor, vendedor.nom_ter AS nombrevendedor " + _
                     "FROM tercero INNER JOIN " + _
                     "alm_factura_encabezado ON tercero.cod_ter = alm_factura_encabezado.cod_ter_cliente INNER JOIN " + _
                     "tercero AS vendedor ON alm_factura_encabezado.cod_ter_vendedor = vendedor.cod_ter " + _
                     "WHERE (alm_factura_encabezado.num_factura= " & strFactura & ") AND (alm_factura_encabezado.est_factura<>'E')"


            End If
            dtb = SqlS.f_dtDataTable(strSQL, g_strConexion)
            ' No rows here while the grid is filled means the invoice is annulled or lacks a
            ' client or seller. The status says no matches, and f_blnDatosCorrectos will refuse to
            ' save.
            If dtb.Rows.Count = 0 Then
                stbTotalRegistros.Text = "No se encontraron coincidencias"
            Else
                stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtb.Rows.Count, 0)


                With dtb.Rows(0)
                    txtNumeroFactura.Text = .Item("num_factura")


                    ''--- mskFecha        
                    mskFecha.Text = Format(.Item("fec_factura"), "dd/MM/yyyy")

                    ''--- mskFechaVencimiento        
                    mskFechaVencimiento.Text = Format(.Item("fec_vencimiento"), "dd/MM/yyyy")

                    ''--- txtCliente        
                    txtCliente.Text = .Item("nombrecliente")

                    ''--- txtElabora        
                    txtElabora.Text = .Item("nombrevendedor")

                    ''--- txtObservacion     
                    txtObservacion.Text = .Item("det_factura")

                    ''--- For Pago      
                    If .Item("for_pago") = "CR" Then
                        rbtFormaPagoCredito.Checked = True
                    Else
                        rbtFormaPagoContado.Checked = True
                    End If


                    ''--- txtDiaPago     
                    txtDiaPago.Text = .Item("dia_credito")
                    ''--- txtDiaEntrega     
                    txtDiaEntrega.Text = .Item("tie_entrega")

                End With

            End If
        End If
    End Sub


    ''' <summary>
    ''' Annuls the loaded invoice. Every write goes through cn and g_Tran, and the commit happens
    ''' only after the header update, any voucher deletes and the inventory update all succeed. Any
    ''' exception rolls the whole set back and is rethrown, so the success message and the clearing
    ''' are skipped.
    ''' </summary>
    Private Sub GuardarRegistro()
        Dim strsql As String = ""
        Dim dtbFactura As DataTable
        Dim mintintentos As Int32
        Dim i As Integer = 0

        Dim strResultado As String = ""

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""
        stbTotalRegistros.Text = "Realizando búsqueda..."

        Application.DoEvents()


        If g_strdian = "S" Then
        End If

        ' g_Tran is shared state; every SqlS.f_intSQL call below passes it along with cn, so it
        ' must be started before them.
        g_Tran = cn.BeginTransaction
        Try


        ' Setting est_factura to 'E' is what makes the invoice disappear from BuscarFactura's
        ' header query afterwards. Apostrophes in the reason are doubled so the SQL string literal
        ' stays intact.
        If chkotra.Checked = True Then
            strsql = "UPDATE alm_factura_encabezado1 SET " & _
                    "est_factura = 'E'," & _
                    "obs_anulacion_factura = '" & txtDetalleAnula.Text.Replace("'", "''") & "'," & _
                     "fec_anulacion_factura = '" & pg.f_dtmFecha(Me.mskFechaAnula, False) & "'," & _
                     "ide_usuario_anulacion  = '" & CStr(g_intIdeUsuario) & "' " & _
                "WHERE num_factura ='" & txtNumeroFactura.Text & "'"
        Else
            strsql = "UPDATE alm_factura_encabezado SET " & _
                       "est_factura = 'E'," & _
                       "obs_anulacion_factura = '" & txtDetalleAnula.Text.Replace("'", "''") & "'," & _
                        "fec_anulacion_factura = '" & pg.f_dtmFecha(Me.mskFechaAnula, False) & "'," & _
                        "ide_usuario_anulacion  = '" & CStr(g_intIdeUsuario) & "' " & _
                   "WHERE num_factura ='" & txtNumeroFactura.Text & "'"

        End If
        Dim dtbCompContable As DataTable
        SqlS.f_intSQL(strsql, cn, g_Tran)


        ' Vouchers are removed automatically only when the annulment falls in the same month and
        ' year as the invoice date. For example, an invoice in month 3 annulled in month 4 takes
        ' the Else branch and only shows the manual-annulment message.
        If Month(CDate(mskFecha.Text)) = Month(CDate(mskFechaAnula.Text)) AndAlso Year(CDate(mskFecha.Text)) = Year(CDate(mskFechaAnula.Text)) Then




            ' Only the main table set has its vouchers deleted. With chkotra checked in the same
            ' month, no voucher is touched and no message about vouchers is shown.
            If chkotra.Checked = False Then
                '----------------------------------------- Anulando comprobantes contables factura de venta y costo de venta --------------------------------------------------
                dtbCompContable = SqlS.f_dtDataTable("SELECT id_enc" & " FROM CON_DETALLE_MOVIMIENTO" & " WHERE num_factura =" & txtNumeroFactura.Text & " AND " & "cod_cue LIKE '%'", g_strConexion)

                ' Voucher types CCD and FVE are removed in turn, detail rows before header rows.
                ' The header table holds the invoice number in num_orden_egreso, while the detail
                ' table holds it in num_factura.
                strsql = "DELETE FROM CON_DETALLE_MOVIMIENTO WHERE num_factura ='" & txtNumeroFactura.Text & "' AND cod_tmc = 'CCD' "
                SqlS.f_intSQL(strsql, cn, g_Tran)

                strsql = "DELETE FROM CON_ENCABEZADO_MOVIMIENTO WHERE num_orden_egreso ='" & txtNumeroFactura.Text & "' AND cod_tmc = 'CCD' "
                SqlS.f_intSQL(strsql, cn, g_Tran)

                strsql = "DELETE FROM CON_DETALLE_MOVIMIENTO WHERE num_factura ='" & txtNumeroFactura.Text & "' AND cod_tmc = 'FVE' "
                SqlS.f_intSQL(strsql, cn, g_Tran)

                strsql = "DELETE FROM CON_ENCABEZADO_MOVIMIENTO WHERE num_orden_egreso ='" & txtNumeroFactura.Text & "' AND cod_tmc = 'FVE' "
                SqlS.f_intSQL(strsql, cn, g_Tran)

                MessageBox.Show("Los comprobantes contables de factura de venta y costo de venta se eliminaron con exito", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

            End If
        Else
            ' This message is shown whenever the months or years differ, whichever table set is
            ' selected.
            MessageBox.Show("los comprobantes contables de factura de venta y costo de venta  no se eliminaron debe realizar la anulacion manual por el modulo de contabilidad", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        End If

        ' The inventory changes join the same transaction, so a failure there also undoes the
        ' header update and the voucher deletes. ActualizarInventario overwrites the row argument
        ' 0 with its own loop.
        Call ActualizarInventario(0, m_strNumeroMovimiento)
        g_Tran.Commit()
        Catch
            ' The bare Throw rethrows the original exception after the rollback, leaving the
            ' handling to the caller.
            g_Tran.Rollback()
            Throw
        End Try
        ' Runs only after a successful commit. Limpiar_Objeto then empties the header fields but
        ' keeps the invoice number and the grid.
        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Me.Limpiar_Objeto()

    End Sub

    ''' <summary>
    ''' Every time focus leaves the number box, the invoice is reloaded and the annulment date is
    ''' reset to today, discarding any date typed before.
    ''' </summary>
    Private Sub txtNumeroFactura_Leave(sender As Object, e As System.EventArgs) Handles txtNumeroFactura.Leave

        BuscarFactura(Me.txtNumeroFactura.Text)
        mskFechaAnula.Text = Format(Now, "dd/MM/yyyy")


    End Sub

    Private Sub btnSeleccionarFactura_Click(sender As Object, e As System.EventArgs) Handles btnSeleccionarFactura.Click
        Dim strFactura As String = ""

        ' The lookup then uses whatever txtNumeroFactura holds after the selection call, and
        ' resets the annulment date to today.
        Call Procedimientos.SeleccionarFactura(Me.txtNumeroFactura.Text)

        BuscarFactura(Me.txtNumeroFactura.Text)
        mskFechaAnula.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: permission, closed period, input validation, then
    ''' confirmation. Only after all of them does GuardarRegistro write anything.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As System.EventArgs) Handles btnGuardar.Click

        If SqlS.f_Permiso("Actualizar", mdlVariable.VALVIZA, g_strConexion).PermisoUpdate = False Then
            Me.Close()
        End If

        ''Validacion de periodos cerrado 
        If f_dblPeriodoCerrado(mskFecha.Text, 0) = False Then Exit Sub


        If f_blnDatosCorrectos() = False Then Exit Sub

        ' Answering No leaves the database untouched.
        If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

        Call GuardarRegistro()

    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As System.EventArgs) Handles GroupBox1.Enter

    End Sub


    ''' <summary>
    ''' Returns stock for each grid line. The article is read through g_strConexion; lines whose
    ''' article is missing or has con_devolutivo 'S' are skipped. Other lines have their quantity
    ''' added back to stock and recorded as can_articulo_anulado on the invoice detail. All writes
    ''' use cn and g_Tran, so they commit or roll back with GuardarRegistro.
    ''' </summary>
    Private Sub ActualizarInventario(intRow As Integer, strNum_Mov As String)
        Dim strSQL As String
        Dim dtb As DataTable
        Dim intCantidad As Integer

        ' Fetched inside the transaction so the maximum is read on the same connection as the
        ' pending writes.
        m_strNumeroMovimiento = SqlS.f_strMaximoMas1("alm_kardex", "num_movimiento", cn, g_Tran)

        With dgvDatos

            For intRow = 0 To .RowCount - 1
                ' Rows without an article code, such as a blank trailing row, are skipped.
                If .Rows(intRow).Cells("cod_articulo").Value <> "" Then

                    strSQL = "SELECT val_promedio, can_articulo, con_devolutivo FROM alm_articulo WHERE cod_articulo ='" & .Rows(intRow).Cells("cod_articulo").Value & "'"
                    dtb = SqlS.f_dtDataTable(strSQL, g_strConexion)
                    If dtb.Rows.Count = 0 Then
                        Continue For
                    ElseIf dtb.Rows(0).Item("con_devolutivo") = "S" Then
                        Continue For
                    Else
                        ''Actualizar cantidad de articulo....  Actualización de existencias del Articulo
                        With dtb.Rows(0)
                            ' The new stock is the current stock plus the line quantity, both
                            ' passed through f_Val. For example, stock 5 and an annulled quantity
                            ' of 3 writes 8.
                            intCantidad = f_Val(.Item("can_articulo")) + f_Val(dgvDatos.Rows(intRow).Cells("Can_Articulo").Value)
                            strSQL = "UPDATE alm_articulo SET can_articulo ='" & intCantidad & "' " & _
                                     "WHERE cod_articulo = '" & dgvDatos.Rows(intRow).Cells("cod_articulo").Value & "'"

                            SqlS.f_intSQL(strSQL, cn, g_Tran)

                            ' This resets the stock of every con_devolutivo article to 0 across
                            ' the whole table, not only the current line's article. It runs again
                            ' for each processed line, with the same result each time.
                            strSQL = "UPDATE alm_articulo SET can_articulo ='0' " & _
                            "WHERE con_devolutivo = 'S'"

                            SqlS.f_intSQL(strSQL, cn, g_Tran)


                            'Actualiza cantidad de articulos en el  detalle de la Orden de venta o factura    
                            strSQL = "UPDATE " & If(chkotra.Checked, "alm_factura_detalle1", "alm_factura_detalle") & " SET " & _
                                     "can_articulo_anulado ='" & dgvDatos.Rows(intRow).Cells("can_articulo").Value & "'" & _
                                     "WHERE num_factura = '" & txtNumeroFactura.Text & " ' AND " & _
                                     "cod_articulo = '" & Me.dgvDatos.Rows(intRow).Cells("cod_articulo").Value & "'"

                            SqlS.f_intSQL(strSQL, cn, g_Tran)
                        End With
                    End If
                End If
            Next

        End With

    End Sub


    ''' <summary>
    ''' Sums the subtotal, descuento and iva cells over every grid row into local totals. Each total
    ''' is then rounded to a whole number with Math.Round, which rounds halves to even by default:
    ''' 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private Sub CalcularTotal()
        Dim i As Integer
        Dim dblSubtotal As Double = 0
        Dim dblDescuento As Double = 0
        Dim dblIva As Double = 0
        Dim dblCostoArticulo As Double = 0

        With dgvDatos
            For i = 0 To .RowCount - 1
                dblSubtotal = f_Val(dblSubtotal) + f_Val(.Rows(i).Cells("subtotal").Value)
                dblDescuento = f_Val(dblDescuento) + f_Val(.Rows(i).Cells("descuento").Value)
                dblIva = f_Val(dblIva) + f_Val(.Rows(i).Cells("iva").Value)
            Next
            dblSubtotal = Math.Round(dblSubtotal)
            dblDescuento = Math.Round(dblDescuento)
            dblIva = Math.Round(dblIva)

        End With

    End Sub

    Private Sub GroupBox3_Enter(sender As Object, e As EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged

    End Sub

    Private Sub txtNumeroFactura_TextChanged(sender As Object, e As EventArgs) Handles txtNumeroFactura.TextChanged

    End Sub

    Private Sub txtNumeroCotizacion_TextChanged(sender As Object, e As EventArgs) Handles txtNumeroCotizacion.TextChanged

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub SySCheckBox1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

End Class
