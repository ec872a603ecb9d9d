' Loads quotations and article data into the dgvDatos grid of the form and computes amounts for
' each row. BuscarCotizacion clears the form through Limpiar_Objeto and reads one joined row per
' quotation line. It fills the header controls from the first of those rows and adds one grid row
' per line, running Calculos on each row and CalcularTotal once at the end. BuscarArticulo
' refreshes a single row from the code in its cod_articulo cell, reading either plain article data
' or accounting-linked data depending on m_strTipoEgresoAfectaContabilidad. CalculaSubtotal,
' CalculaSubtotalDescuentos and CalculaIVA each work on one row's cells, reading values through
' f_Val.
Imports System.ComponentModel
Imports System.Data.SqlClient
Partial Public Class frmMovimientosCotizacionp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills row intRow from its cod_articulo cell. Every cell is reset first, so a failed lookup
    ''' leaves a blank row with facturar locked at False; on success facturar becomes True and
    ''' editable. It returns without touching the row when no billing type is chosen, and returns
    ''' right after the reset when BuscarArticuloAsignado returns True.
    ''' </summary>
    Private Sub BuscarArticulo(ByVal intRow As Integer)
        Dim strSQL As String
        Dim intRegistro As Integer = 0
        Dim dtArticulo As DataTable
        Dim dtArticuloEfecto As DataTable
        Dim strCuentaArticulo As String = ""

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        ' A tipo de egreso is required because the accounting branch below filters its view by the
        ' combo's ItemData.
        If cboTipoEgreso.Text = "" Then
            MessageBox.Show("Debe seleccionar el tipo de facturación.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboTipoEgreso.Focus()
            Exit Sub
        End If

        ' Defaults are amounts "0", quantity "1" and blank account codes and names, so nothing
        ' from the previous article survives.
        With dgvDatos.Rows(intRow)
            .Cells("facturar").Value = False
            .Cells("facturar").ReadOnly = True
            .Cells("nom_articulo").Value = ""
            .Cells("descripcion").Value = ""
            .Cells("val_articulo").Value = "0"
            .Cells("val_cotizado").Value = "0"
            .Cells("existencias").Value = "0"
            .Cells("can_articulo").Value = "1"
            .Cells("iva_articulo").Value = "0"
            .Cells("costo_articulo").Value = "0"
            .Cells("subtotaldescuento").Value = "0"
            .Cells("subtotaliva").Value = "0"
            .Cells("codigo_debito").Value = ""
            .Cells("cuenta_debito").Value = ""
            .Cells("codigo_credito").Value = ""
            .Cells("cuenta_credito").Value = ""
            .Cells("codigo_cuenta_iva").Value = ""
            .Cells("nombre_cuenta_iva").Value = ""
            .Cells("codigo_cuenta_desc").Value = ""
            .Cells("nombre_cuenta_desc").Value = ""
            .Cells("codigo_cuenta_costo").Value = ""
            .Cells("nombre_cuenta_costo").Value = ""
            .Cells("codigo_debito_niif").Value = ""
            .Cells("cuenta_debito_niif").Value = ""
            .Cells("codigo_credito_niif").Value = ""
            .Cells("cuenta_credito_niif").Value = ""
            .Cells("codigo_cuenta_iva_niif").Value = ""
            .Cells("nombre_cuenta_iva_niif").Value = ""
            .Cells("codigo_cuenta_costo_niif").Value = ""
            .Cells("nombre_cuenta_costo_niif").Value = ""
            .Cells("codigo_cuenta_desc_niif").Value = ""
            .Cells("nombre_cuenta_desc_niif").Value = ""

            .Cells("ingreso_codigo").Value = ""
            .Cells("ingreso_cuenta").Value = ""
            .Cells("ingreso_codigo_niif").Value = ""
            .Cells("ingreso_cuenta_niif").Value = ""
        End With

        ColoreaCelda(intRow)

        ' When BuscarArticuloAsignado returns True, the row stays in its reset state and Calculos
        ' is not run here.
        If BuscarArticuloAsignado() = True Then Exit Sub

        stbTotalRegistros.Text = "Realizando búsqueda..."

        ' With "N" only the base article table is read, so every accounting cell keeps the blank
        ' set above. Any other value takes the view path, which also supplies the debit, credit,
        ' IVA, discount and cost accounts.
        If m_strTipoEgresoAfectaContabilidad = "N" Then
            ' Single quotes in the code are doubled so the value stays inside the SQL literal, and
            ' & "" turns a Nothing cell into an empty string. Example: A'1 becomes 'A''1'.
            strSQL = "SELECT * FROM alm_articulo WHERE cod_articulo ='" & Replace(dgvDatos.Rows(intRow).Cells("cod_articulo").Value & "", "'", "''") & "'"

            dtArticulo = f_dtDataTable(strSQL, g_strConexion)
            If dtArticulo.Rows.Count = 0 Then
                stbTotalRegistros.Text = "No se encontraron coincidencias"
                ' Calculos still runs on the cleared row so its computed cells match the zeros.
                Calculos(intRow, True)
                Exit Sub
            Else
                stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtArticulo.Rows.Count, 0)
                ' This only warns. The row is still filled when the serial cell is empty.
                If dtArticulo.Rows(0).Item("maneja_serie") = "S" Then
                    If dgvDatos.Rows(intRow).Cells("serial").Value = "" Then

                        MsgBox("el articuolo maneja serie ingrese la serie.", MsgBoxStyle.Information, g_strApp)
                    End If
                End If


                With dgvDatos.Rows(intRow)
                    .Cells("facturar").Value = True
                    .Cells("facturar").ReadOnly = False
                    'solo se actualiza no el subtotal
                    .Cells("nom_articulo").Value = dtArticulo.Rows(0).Item("nom_articulo")
                    .Cells("can_articulo").Value = 1
                    ' Columns map across names: val_articulo gets val_promedio, val_cotizado gets
                    ' pre_articulo, existencias gets the stock in can_articulo, and costo_articulo
                    ' gets the table's val_articulo.
                    .Cells("val_articulo").Value = dtArticulo.Rows(0).Item("val_promedio")
                    .Cells("val_cotizado").Value = dtArticulo.Rows(0).Item("pre_articulo")
                    .Cells("iva_articulo").Value = dtArticulo.Rows(0).Item("iva_articulo")
                    .Cells("existencias").Value = dtArticulo.Rows(0).Item("can_articulo")
                    .Cells("costo_articulo").Value = dtArticulo.Rows(0).Item("val_articulo")

                    .Cells("con_devolutivo").Value = dtArticulo.Rows(0).Item("con_devolutivo")


                End With
            End If
        Else
            ' Only view rows linked to the selected egreso type match. With no match the row stays
            ' reset, and Calculos runs on it before returning.
            strSQL = "SELECT * FROM view_alm_articulo_orden_egreso_tipo_contabilidad WHERE cod_articulo ='" & Replace(dgvDatos.Rows(intRow).Cells("cod_articulo").Value & "", "'", "''") & "' and " & "cod_tipo_egreso='" & ItemData(cboTipoEgreso) & "'"
            dtArticulo = f_dtDataTable(strSQL, g_strConexion)
            If dtArticulo.Rows.Count = 0 Then
                MsgBox("El articluo no tiene enlace contable al tipo de egreso")
                Calculos(intRow, True)
                Exit Sub
            End If

            ' For an article whose con_devolutivo is not "S", strSQL is replaced by the ingreso
            ' view query, keeping rows with a non-empty debito_codigo. When it is "S", strSQL
            ' still holds the egreso query, so dtArticuloEfecto repeats the egreso result and the
            ' ingreso cells take its debit accounts.
            If dtArticulo.Rows(0).Item("con_devolutivo") <> "S" Then
                strSQL = "SELECT * FROM view_alm_articulo_orden_ingreso_tipo_contabilidad WHERE cod_articulo ='" & Replace(dgvDatos.Rows(intRow).Cells("cod_articulo").Value & "", "'", "''") & "' and " & "debito_codigo <>''"
            End If
            dtArticuloEfecto = f_dtDataTable(strSQL, g_strConexion)
            ' Unlike the earlier exit, this one skips Calculos, so the row keeps its reset values
            ' without recalculation.
            If dtArticuloEfecto.Rows.Count = 0 Then
                MsgBox("El articluo no tiene enlace contable al tipo de ingreso")
                Exit Sub
            End If


            If dtArticulo.Rows.Count = 0 Then
                stbTotalRegistros.Text = "No se encontraron coincidencias"
                Exit Sub
            Else
                stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtArticulo.Rows.Count, 0)
            End If


            ' The status bar ends up showing the count from dtArticuloEfecto, replacing the count
            ' written just above.
            If dtArticuloEfecto.Rows.Count = 0 Then
                stbTotalRegistros.Text = "No se encontraron coincidencias"
                Exit Sub
            Else
                stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtArticuloEfecto.Rows.Count, 0)
            End If

            With dgvDatos.Rows(intRow)
                .Cells("facturar").Value = True
                .Cells("facturar").ReadOnly = False
                'solo se actualiza no el subtotal
                .Cells("nom_articulo").Value = dtArticulo.Rows(0).Item("nom_articulo")
                .Cells("val_articulo").Value = dtArticulo.Rows(0).Item("val_promedio")
                .Cells("val_cotizado").Value = dtArticulo.Rows(0).Item("pre_articulo")
                .Cells("iva_articulo").Value = dtArticulo.Rows(0).Item("iva_articulo")
                .Cells("existencias").Value = dtArticulo.Rows(0).Item("can_articulo")
                .Cells("con_devolutivo").Value = dtArticulo.Rows(0).Item("con_devolutivo")
                .Cells("costo_articulo").Value = dtArticulo.Rows(0).Item("val_articulo")

                ' Debit, credit, IVA, discount and cost accounts, both local and NIIF, all come
                ' from the egreso row.
                .Cells("codigo_debito").Value = dtArticulo.Rows(0).Item("debito_codigo")
                .Cells("cuenta_debito").Value = dtArticulo.Rows(0).Item("debito_cuenta")
                .Cells("codigo_credito").Value = dtArticulo.Rows(0).Item("credito_codigo")
                .Cells("cuenta_credito").Value = dtArticulo.Rows(0).Item("credito_cuenta")
                .Cells("codigo_cuenta_iva").Value = dtArticulo.Rows(0).Item("codigo_cuenta_iva")
                .Cells("nombre_cuenta_iva").Value = dtArticulo.Rows(0).Item("nombre_cuenta_iva")

                .Cells("codigo_debito_niif").Value = dtArticulo.Rows(0).Item("debito_codigo_niif")
                .Cells("cuenta_debito_niif").Value = dtArticulo.Rows(0).Item("debito_cuenta_niif")
                .Cells("codigo_credito_niif").Value = dtArticulo.Rows(0).Item("credito_codigo_niif")
                .Cells("cuenta_credito_niif").Value = dtArticulo.Rows(0).Item("credito_cuenta_niif")
                .Cells("codigo_cuenta_iva_niif").Value = dtArticulo.Rows(0).Item("codigo_cuenta_iva_niif")
                .Cells("nombre_cuenta_iva_niif").Value = dtArticulo.Rows(0).Item("nombre_cuenta_iva_niif")

                .Cells("codigo_cuenta_desc").Value = dtArticulo.Rows(0).Item("codigo_cuenta_desc")
                .Cells("nombre_cuenta_desc").Value = dtArticulo.Rows(0).Item("nombre_cuenta_desc")

                .Cells("codigo_cuenta_costo").Value = dtArticulo.Rows(0).Item("codigo_cuenta_costo")
                .Cells("nombre_cuenta_costo").Value = dtArticulo.Rows(0).Item("nombre_cuenta_costo")

                .Cells("codigo_cuenta_costo_niif").Value = dtArticulo.Rows(0).Item("codigo_cuenta_costo_niif")
                .Cells("nombre_cuenta_costo_niif").Value = dtArticulo.Rows(0).Item("nombre_cuenta_costo_niif")

                ' The ingreso cells take the debit accounts of the second lookup, not of
                ' dtArticulo.
                .Cells("ingreso_codigo").Value = dtArticuloEfecto.Rows(0).Item("debito_codigo")
                .Cells("ingreso_cuenta").Value = dtArticuloEfecto.Rows(0).Item("debito_cuenta")
                .Cells("codigo_cuenta_desc_niif").Value = dtArticulo.Rows(0).Item("codigo_cuenta_desc_niif")
                .Cells("nombre_cuenta_desc_niif").Value = dtArticulo.Rows(0).Item("nombre_cuenta_desc_niif")
                .Cells("ingreso_codigo_niif").Value = dtArticuloEfecto.Rows(0).Item("debito_codigo_niif")
                .Cells("ingreso_cuenta_niif").Value = dtArticuloEfecto.Rows(0).Item("debito_cuenta_niif")
            End With
        End If


        'Calculos del Row
        If dtArticulo.Rows(0).Item("maneja_serie") = "S" Then
            If dgvDatos.Rows(intRow).Cells("serial").Value = "" Then

                MsgBox("el articuolo maneja serie ingrese la serie.", MsgBoxStyle.Information, g_strApp)
            End If
        End If


        ' BuscarArticulo passes True here and on its early exits, while BuscarCotizacion passes
        ' False.
        Calculos(intRow, True)
    End Sub
    ''' <summary>
    ''' Loads quotation strCotizacion into the form, replacing whatever was shown. The form is
    ''' cleared before the input is checked, so a blank or non-numeric number leaves an empty form
    ''' and an empty status bar.
    ''' </summary>
    Private Sub BuscarCotizacion(ByVal strCotizacion As String)
        Dim strSQL As String
        Dim intRegistro As Integer = 0
        Dim dtCotizacion As DataTable
        Dim strCuentaArticulo As String = ""

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' DoEvents lets the status bar repaint before the query blocks the UI thread.
        Application.DoEvents()

        Limpiar_Objeto()

        If strCotizacion.ToString.Trim = "" Then Exit Sub
        ' Because of this numeric check, the number can go into the WHERE clause below without
        ' quotes.
        If Not IsNumeric(strCotizacion) Then Exit Sub

        ' The inner joins return one row per detail line, repeating the header, client and seller
        ' columns. A quotation with no detail lines, or with no matching client, seller or
        ' article, returns no rows.
        strSQL = "SELECT " &
                 "alm_cotizacion_encabezado.num_cotizacion, " &
                 "alm_cotizacion_encabezado.fec_cotizacion, " &
                 "alm_cotizacion_encabezado.vig_cotizacion, " &
                 "alm_cotizacion_encabezado.cod_ter_cliente, " &
                 "alm_cotizacion_encabezado.cod_ter_vendedor, " &
                 "alm_cotizacion_encabezado.for_pago, " &
                 "alm_cotizacion_encabezado.dia_credito, " &
                 "alm_cotizacion_encabezado.tie_entrega, " &
                 "alm_cotizacion_encabezado.det_cotizacion, " &
                 "alm_cotizacion_encabezado.obs_tiempo_entrega, " &
                 "cliente.nit_ter, " &
                 "cliente.nom_ter, " &
                 "vendedor.nit_ter AS NitVendedor, " &
                 "vendedor.nom_ter AS NomVendedor, " &
                 "alm_cotizacion_detalle.cod_articulo, " &
                 "alm_cotizacion_detalle.can_articulo, " &
                 "alm_cotizacion_detalle.val_articulo, " &
                 "alm_cotizacion_detalle.iva_articulo, " &
                 "alm_cotizacion_detalle.des_articulo, " &
                 "alm_cotizacion_detalle.descripcion, " &
                 "alm_cotizacion_detalle.est_cotizacion, " &
                 "alm_articulo.nom_articulo," &
                 "alm_articulo.pre_articulo " &
                    "FROM tercero AS cliente " &
                        "INNER JOIN alm_cotizacion_encabezado " &
                    "ON cliente.cod_ter = alm_cotizacion_encabezado.cod_ter_cliente " &
                        "INNER JOIN tercero AS vendedor " &
                    "ON alm_cotizacion_encabezado.cod_ter_vendedor = vendedor.cod_ter " &
                        "INNER JOIN alm_cotizacion_detalle " &
                    "ON alm_cotizacion_encabezado.num_cotizacion = alm_cotizacion_detalle.num_cotizacion " &
                        "INNER JOIN alm_articulo " &
                    "ON alm_cotizacion_detalle.cod_articulo = alm_articulo.cod_articulo " &
                    "WHERE (alm_cotizacion_encabezado.num_cotizacion = " & strCotizacion & ")"

        dtCotizacion = f_dtDataTable(strSQL, g_strConexion)
        If dtCotizacion.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
        Else
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtCotizacion.Rows.Count, 0)
            pgb.Maximum = dtCotizacion.Rows.Count


            ' Header fields are read once from the first row, since every row repeats them.
            With dtCotizacion.Rows(0)
                txtNumeroCotizacion.Text = .Item("num_cotizacion")
                mskFecha.Text = Format(.Item("fec_cotizacion"), "dd/MM/yyyy")
                txtVigencia.Text = .Item("vig_cotizacion")
                txtIdentificacionCliente.Text = .Item("nit_ter")
                BuscarTercero(.Item("nit_ter"), txtCliente)
                txtIdentificacionCliente.Tag = .Item("cod_ter_cliente")
                txtIdentificacionElabora.Tag = .Item("cod_ter_vendedor")
                txtIdentificacionElabora.Text = .Item("nitvendedor")
                BuscarTercero(.Item("nitvendedor"), txtElabora)
                txtObservacion.Text = .Item("det_cotizacion")
                ' "R" selects credit. Any other value selects cash.
                If .Item("for_pago") = "R" Then
                    rbtFormaPagoCredito.Checked = True
                Else
                    rbtFormaPagoContado.Checked = True

                End If
                txtDiaPago.Text = .Item("dia_credito")
                txtDiaEntrega.Text = .Item("tie_entrega")
                txtObservacionTiempoEntrega.Text = .Item("obs_tiempo_entrega")


            End With

            ' Each detail row becomes one grid row, and intRegistro also serves as the grid index
            ' for ColoreaCelda and Calculos.
            For intRegistro = 0 To dtCotizacion.Rows.Count - 1
                dgvDatos.Rows.Add()
                ' The added row sits just before the grid's trailing new-row entry, hence RowCount
                ' - 2. Example: after clearing, RowCount is 1; the first Add makes it 2, and the
                ' row used is index 0, matching intRegistro.
                With dgvDatos.Rows(dgvDatos.RowCount - 2)
                    .Cells("cod_articulo").Value = dtCotizacion.Rows(intRegistro).Item("cod_articulo")
                    .Cells("btnSeleccionarArticulo").Value = "..."
                    .Cells("nom_articulo").Value = dtCotizacion.Rows(intRegistro).Item("nom_articulo")
                    .Cells("descripcion").Value = dtCotizacion.Rows(intRegistro).Item("descripcion")
                    .Cells("val_articulo").Value = dtCotizacion.Rows(intRegistro).Item("val_articulo")


                    ' val_cotizado takes the article's current pre_articulo. The price stored on
                    ' the quotation line goes to val_articulo instead.
                    .Cells("val_cotizado").Value = dtCotizacion.Rows(intRegistro).Item("pre_articulo")

                    .Cells("can_articulo").Value = dtCotizacion.Rows(intRegistro).Item("can_articulo")
                    .Cells("iva_articulo").Value = dtCotizacion.Rows(intRegistro).Item("iva_articulo")
                    .Cells("por_descuento").Value = dtCotizacion.Rows(intRegistro).Item("des_articulo")
                End With

                ColoreaCelda(intRegistro)

                ' Totals are not updated per row. CalcularTotal runs once after the loop.
                Calculos(intRegistro, False)

                ' Progress runs from 0 to Count - 1 against a Maximum of Count, then resets to 0
                ' after the loop.
                pgb.Value = intRegistro
            Next
            pgb.Value = 0

            CalcularTotal()

        End If

    End Sub
    ''' <summary>
    ''' Blanks the header controls, totals and status bar, and sets the grid to one row, which drops
    ''' every loaded line. Cash becomes the selected payment form.
    ''' </summary>
    Private Sub Limpiar_Objeto()

        stbTotalRegistros.Text = ""

        txtNumeroCotizacion.Text = ""
        ' An empty date is shown as the mask's placeholder text.
        mskFecha.Text = "__/__/____"
        txtVigencia.Text = ""
        txtIdentificacionCliente.Text = ""
        txtCliente.Text = ""
        txtIdentificacionElabora.Text = ""
        txtIdentificacionCliente.Tag = ""
        txtIdentificacionElabora.Tag = ""
        txtElabora.Text = ""
        txtObservacion.Text = ""
        dgvDatos.RowCount = 1
        rbtFormaPagoContado.Checked = True
        txtDiaPago.Text = ""
        txtDiaEntrega.Text = ""
        txtObservacionTiempoEntrega.Text = ""
        txtSubTotal.Text = ""
        txtTotalDescuento.Text = ""
        txtTotalIVA.Text = ""
        txtTotal.Text = ""
    End Sub
    ''' <summary>
    ''' Sets subtotal to val_cotizado times quantity and SubtotalCosto to costo_articulo times
    ''' quantity. Example: price 1500, cost 1000 and quantity 3 give 4500 and 3000. A row without a
    ''' code gets quantity "0" and keeps its old subtotal cells.
    ''' </summary>
    Private Sub CalculaSubtotal(ByVal intRow As Integer)
        Dim intCantidad As Integer = 0
        Dim dblValor As Double = 0
        Dim dblCosto As Double = 0

        With dgvDatos

            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(intRow).Cells("can_articulo").Value = "0"
                Exit Sub
            ElseIf .Rows(intRow).Cells("cod_articulo").Value = "" Then
                .Rows(intRow).Cells("can_articulo").Value = "0"
                Exit Sub
            End If

            ' A blank quantity is written back as "0" so the cell holds a number for later reads.
            If .Rows(intRow).Cells("can_articulo").Value Is Nothing Then
                .Rows(intRow).Cells("can_articulo").Value = "0"
            ElseIf .Rows(intRow).Cells("can_articulo").Value.ToString = "" Then
                .Rows(intRow).Cells("can_articulo").Value = "0"
            End If

            ' The quantity is held as an Integer, so both products use a whole number of units.
            intCantidad = f_Val(.Rows(intRow).Cells("can_articulo").Value)
            dblValor = f_Val(.Rows(intRow).Cells("val_cotizado").Value)
            dblCosto = f_Val(.Rows(intRow).Cells("costo_articulo").Value)

            .Rows(intRow).Cells("subtotal").Value = dblValor * intCantidad
            .Rows(intRow).Cells("SubtotalCosto").Value = dblCosto * intCantidad
        End With
    End Sub
    ''' <summary>
    ''' Sets subtotaldescuento to the subtotal cell minus the descuento amount. It reads subtotal
    ''' instead of recomputing it, so that cell must already be current. Example: 4500 - 450 = 4050.
    ''' A row without a code gets "0".
    ''' </summary>
    Private Sub CalculaSubtotalDescuentos(ByVal intRow As Integer)

        With dgvDatos

            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(intRow).Cells("subtotaldescuento").Value = "0"
                Exit Sub
            ElseIf .Rows(intRow).Cells("cod_articulo").Value = "" Then
                .Rows(intRow).Cells("subtotaldescuento").Value = "0"
                Exit Sub
            End If

            ' A blank descuento is written back as "0" before it is subtracted.
            If .Rows(intRow).Cells("descuento").Value Is Nothing Then
                .Rows(intRow).Cells("descuento").Value = "0"
            ElseIf .Rows(intRow).Cells("descuento").Value.ToString = "" Then
                .Rows(intRow).Cells("descuento").Value = "0"
            End If

            .Rows(intRow).Cells("subtotaldescuento").Value = f_Val(.Rows(intRow).Cells("subtotal").Value) - f_Val(.Rows(intRow).Cells("descuento").Value)
        End With
    End Sub
    ''' <summary>
    ''' Computes the iva cell from quantity, val_cotizado, the por_descuento percentage and the
    ''' iva_articulo rate. It rebuilds the base itself instead of reading subtotal or descuento.
    ''' Example: 3 × 1500 = 4500, 10% off gives 4050, and at 19% the result is 769.5.
    ''' </summary>
    Private Sub CalculaIVA(ByVal intRow As Integer)
        Dim dblPorcentajeDescuento As Double = 0
        Dim intCantidad As Integer = 0
        Dim dblValor As Double = 0
        Dim dblSubtotal As Double = 0
        Dim PorcentajeIva As Double = 0

        With dgvDatos

            ' Without a code, the rate cell itself is zeroed and the iva cell is left as it was.
            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(intRow).Cells("iva_articulo").Value = "0"
                Exit Sub
            ElseIf .Rows(intRow).Cells("cod_articulo").Value = "" Then
                .Rows(intRow).Cells("iva_articulo").Value = "0"
                Exit Sub
            End If

            If .Rows(intRow).Cells("iva_articulo").Value Is Nothing Then
                .Rows(intRow).Cells("iva_articulo").Value = "0"
            ElseIf .Rows(intRow).Cells("iva_articulo").Value.ToString = "" Then
                .Rows(intRow).Cells("iva_articulo").Value = "0"
            End If

            ' iva_articulo holds a percentage, so 19 becomes 0.19.
            PorcentajeIva = f_Val(.Rows(intRow).Cells("iva_articulo").Value) / 100

            dblPorcentajeDescuento = f_Val(.Rows(intRow).Cells("por_descuento").Value) / 100
            intCantidad = f_Val(.Rows(intRow).Cells("can_articulo").Value)
            dblValor = f_Val(.Rows(intRow).Cells("val_cotizado").Value)
            dblSubtotal = intCantidad * dblValor

            ' por_descuento is applied as a percentage here. The descuento amount cell used by
            ' CalculaSubtotalDescuentos is not read.
            If dblPorcentajeDescuento <> 0 Then
                dblSubtotal -= dblSubtotal * dblPorcentajeDescuento
            End If

            .Rows(intRow).Cells("iva").Value = dblSubtotal * PorcentajeIva
        End With
    End Sub

End Class
