' Keeps a quotation's item grid and its totals in step. Rows are filled either from a single
' article lookup or from a stored quotation, and each filled row goes through the same chain of
' per-row amount calculations before the footer totals and the amount in words are refreshed. The
' grid dgvDatos and the row index m_intRow are shared state; the duplicate check reads m_intRow
' rather than the row passed in, so a caller of BuscarArticulo needs m_intRow to point at that
' same row. Loading a quotation clears the form, fills the header from the first result row, adds
' one grid row per detail line with totals deferred, then totals once.
Imports SySObjects

Partial Public Class frmMovimientosCotizacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reapplies the background tints of the three computed amount columns; it is called whenever a
    ''' row is reset or loaded.
    ''' </summary>
    Private Sub ColoreaCelda(ByVal intRow As Integer)
        With dgvDatos
            .Rows(intRow).Cells("subtotal").Style.BackColor = Color.AliceBlue
            .Rows(intRow).Cells("subtotaldescuento").Style.BackColor = Color.LavenderBlush
            .Rows(intRow).Cells("subtotaliva").Style.BackColor = Color.Honeydew
        End With
    End Sub

    Private Sub BuscarArticulo(ByVal intRow As Integer)
        Dim strSQL As String
        Dim intId As Integer = 0

        Dim dt As DataTable
        Dim strFechaInicial As String = ""

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        ' The row is reset before the lookup, so a duplicate or unknown code leaves it with zero
        ' amounts rather than the previous article's figures; por_descuento is not reset here and
        ' keeps whatever percentage the row already had.
        With dgvDatos.Rows(intRow) 'Limpiamos objeto
            .Cells("nom_articulo").Value = ""
            .Cells("descripcion").Value = ""

            .Cells("val_articulo").Value = "0"
            .Cells("val_cotizado").Value = "0"
            .Cells("can_articulo").Value = "0"
            .Cells("iva_articulo").Value = "0"
            .Cells("subtotaldescuento").Value = "0"
            .Cells("subtotaliva").Value = "0"
        End With

        ColoreaCelda(intRow)

        ' BuscarArticuloAsignado returns True only after it has warned the user and moved the
        ' current cell to the row that already holds the code, so this exit leaves the cleared row
        ' as it is.
        If BuscarArticuloAsignado() Then Exit Sub 'Valida que el artículo no haya sido asignado

        stbTotalRegistros.Text = "Realizando búsqueda..."

        With dgvDatos
            ' Apostrophes in the typed code are doubled so that the value stays inside the quoted
            ' SQL literal.
            strSQL = "SELECT nom_articulo, val_promedio, pre_articulo, iva_articulo " &
                    "FROM alm_articulo WHERE cod_articulo ='" & Convert.ToString(.Rows(intRow).Cells("cod_articulo").Value).Replace("'", "''") & "'"
        End With

        ' When nothing matches, the line amounts are recalculated from the cleared values before
        ' the method exits.
        dt = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dt.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Calculos(intRow)
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(dt.Rows.Count, 0)

        ' Only the first matching article is used. The unit cost goes to val_articulo and the list
        ' price to val_cotizado, which is the price the calculations multiply. Quantity stays at
        ' "0", so the subtotal is 0 until the user types a quantity.
        With dgvDatos.Rows(intRow)
            .Cells("nom_articulo").Value = dt.Rows(0)("nom_articulo")
            .Cells("val_articulo").Value = dt.Rows(0)("val_promedio")
            .Cells("val_cotizado").Value = dt.Rows(0)("pre_articulo")
            .Cells("iva_articulo").Value = dt.Rows(0)("iva_articulo")
        End With

        Calculos(intRow)
    End Sub

    Private Sub BuscarCotizacion(ByVal strCotizacion As String)
        Dim strSQL As String
        Dim intId As Integer = 0

        Dim dt As DataTable
        Dim strFechaInicial As String = ""

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Lets the status bar repaint its message before the blocking query runs.
        Application.DoEvents()

        ' Clearing comes first, so an empty number leaves a blank form with a blank status,
        ' because Limpiar_Objeto also empties the status text.
        Call Limpiar_Objeto()
        If strCotizacion.ToString.Trim = "" Then Exit Sub
        ' The number is concatenated into the WHERE clause without quotes, so only numeric text is
        ' allowed to reach the query.
        If Not IsNumeric(strCotizacion) Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        ' Header and detail are joined, so every result row repeats the header columns, and there
        ' is one row per detail line; a detail whose article or either party is missing from its
        ' table drops out of the inner joins.
        strSQL = "SELECT alm_cotizacion_encabezado.num_cotizacion, alm_cotizacion_encabezado.fec_cotizacion, alm_cotizacion_encabezado.vig_cotizacion, " &
            "alm_cotizacion_encabezado.cod_ter_cliente, alm_cotizacion_encabezado.cod_ter_vendedor, alm_cotizacion_encabezado.for_pago, " &
            "alm_cotizacion_encabezado.dia_credito, alm_cotizacion_encabezado.tie_entrega, alm_cotizacion_encabezado.det_cotizacion, alm_cotizacion_encabezado.obs_tiempo_entrega, " &
            "cliente.nit_ter, cliente.nom_ter, vendedor.nit_ter AS NitVendedor, vendedor.nom_ter AS NomVendedor, " &
            "alm_cotizacion_detalle.cod_articulo, alm_cotizacion_detalle.can_articulo, alm_cotizacion_detalle.val_articulo, alm_cotizacion_detalle.iva_articulo, " &
            "alm_cotizacion_detalle.des_articulo, alm_cotizacion_detalle.descripcion, alm_cotizacion_detalle.est_cotizacion, alm_articulo.nom_articulo,alm_articulo.pre_articulo " &
            "FROM tercero AS cliente INNER JOIN alm_cotizacion_encabezado ON cliente.cod_ter = alm_cotizacion_encabezado.cod_ter_cliente " &
            "INNER JOIN tercero AS vendedor ON alm_cotizacion_encabezado.cod_ter_vendedor = vendedor.cod_ter " &
            "INNER JOIN alm_cotizacion_detalle ON alm_cotizacion_encabezado.num_cotizacion = alm_cotizacion_detalle.num_cotizacion " &
            "INNER JOIN alm_articulo ON alm_cotizacion_detalle.cod_articulo = alm_articulo.cod_articulo " &
            "WHERE (alm_cotizacion_encabezado.num_cotizacion = " & strCotizacion & ")"

        dt = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dt.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(dt.Rows.Count, 0)

        pgb.Maximum = dt.Rows.Count

        ' The header values are taken from the first row only, since they are identical on every
        ' row of the join.
        With dt.Rows(0)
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
            ' A stored payment form of "R" selects credit; any other value falls back to cash.
            If .Item("for_pago") = "R" Then
                rbtFormaPagoCredito.Checked = True
            Else
                rbtFormaPagoContado.Checked = True
            End If
            txtDiaPago.Text = .Item("dia_credito")
            txtDiaEntrega.Text = .Item("tie_entrega")
            txtObservacionTiempoEntrega.Text = .Item("obs_tiempo_entrega")
        End With


        ' The grid holds only its new-entry row after Limpiar_Objeto, so Rows.Add inserts just
        ' above it. RowCount - 2 is therefore the row just added, and its index equals intId,
        ' which is why intId is passed to ColoreaCelda and Calculos.
        For intId = 0 To dt.Rows.Count - 1
            dgvDatos.Rows.Add()

            With dgvDatos.Rows(dgvDatos.RowCount - 2)
                .Cells("cod_articulo").Value = dt.Rows(intId)("cod_articulo")
                .Cells("btnSeleccionarArticulo").Value = "..."
                .Cells("nom_articulo").Value = dt.Rows(intId)("nom_articulo")
                .Cells("descripcion").Value = dt.Rows(intId)("descripcion")
                .Cells("val_articulo").Value = dt.Rows(intId)("val_articulo")
                .Cells("val_cotizado").Value = dt.Rows(intId)("pre_articulo")
                .Cells("can_articulo").Value = dt.Rows(intId)("can_articulo")
                .Cells("iva_articulo").Value = dt.Rows(intId)("iva_articulo")
                .Cells("por_descuento").Value = dt.Rows(intId)("des_articulo")
            End With

            ColoreaCelda(intId)
            ' Totals are skipped per row (False) and computed once after the loop, instead of
            ' re-summing the whole grid for every line.
            Calculos(intId, False)
            pgb.Value = intId
        Next

        pgb.Value = 0
        Call CalcularTotal()
    End Sub

    Private Sub Limpiar_Objeto()

        stbTotalRegistros.Text = ""
        txtNumeroCotizacion.Text = ""
        mskFecha.Text = "__/__/____"
        txtVigencia.Text = ""
        txtIdentificacionCliente.Text = ""
        txtCliente.Text = ""
        txtIdentificacionElabora.Text = ""
        txtIdentificacionCliente.Tag = ""
        txtIdentificacionElabora.Tag = ""
        txtElabora.Text = ""
        txtObservacion.Text = ""

        ' Leaving a single row keeps the grid's trailing entry row while discarding all loaded
        ' lines.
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
    ''' Writes subtotal = quantity × quoted unit price. For example, 3 units at 1000 give 3000. A
    ''' row without an article code gets quantity "0" and keeps its old subtotal.
    ''' </summary>
    Private Sub CalculaSubtotal(ByVal intRow As Integer)
        Dim intCantidad As Integer = 0
        Dim dblVal_unitario As Double = 0

        With dgvDatos
            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(intRow).Cells("can_articulo").Value = "0"
                Exit Sub
            ElseIf .Rows(intRow).Cells("cod_articulo").Value = "" Then
                .Rows(intRow).Cells("can_articulo").Value = "0"
                Exit Sub
            End If

            ' A blank quantity is stored back as "0" so that the later steps, which read the cell
            ' again, see a number.
            If .Rows(intRow).Cells("can_articulo").Value Is Nothing Then
                .Rows(intRow).Cells("can_articulo").Value = "0"
            ElseIf .Rows(intRow).Cells("can_articulo").Value.ToString = "" Then
                .Rows(intRow).Cells("can_articulo").Value = "0"
            End If

            ' The quantity is held in an Integer, so a fractional quantity does not survive into
            ' the product.
            intCantidad = f_Val(.Rows(intRow).Cells("can_articulo").Value)
            dblVal_unitario = f_Val(.Rows(intRow).Cells("val_cotizado").Value)

            .Rows(intRow).Cells("subtotal").Value = (dblVal_unitario * intCantidad)
        End With
    End Sub

    ''' <summary>
    ''' Needs subtotal and descuento already written by CalculaSubtotal and CalculaDescuentos. With
    ''' subtotal 3000 and a discount of 300, the result is 2700.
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

            If .Rows(intRow).Cells("descuento").Value Is Nothing Then
                .Rows(intRow).Cells("descuento").Value = "0"
            ElseIf .Rows(intRow).Cells("descuento").Value.ToString = "" Then
                .Rows(intRow).Cells("descuento").Value = "0"
            End If

            .Rows(intRow).Cells("subtotaldescuento").Value = f_Val(.Rows(intRow).Cells("subtotal").Value) - f_Val(.Rows(intRow).Cells("descuento").Value)
        End With
    End Sub

    ''' <summary>
    ''' Recomputes the taxable base from quantity and price rather than reading the subtotal cell.
    ''' With 3 × 1000 = 3000, 10% discount and 19% tax: 3000 − 300 = 2700, so iva = 2700 × 0.19 =
    ''' 513. Without an article code it zeroes the tax percentage, not the iva cell.
    ''' </summary>
    Private Sub CalculaIVA(ByVal intRow As Integer)
        Dim dblDescuento As Double = 0
        Dim intCantidad As Integer = 0
        Dim dblVal_unitario As Double = 0
        Dim dblsubtotal As Double = 0
        Dim dblPor_iva As Double = 0

        With dgvDatos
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

            dblPor_iva = f_Val(.Rows(intRow).Cells("iva_articulo").Value) / 100
            dblDescuento = f_Val(.Rows(intRow).Cells("por_descuento").Value) / 100
            intCantidad = f_Val(.Rows(intRow).Cells("can_articulo").Value)
            dblVal_unitario = f_Val(.Rows(intRow).Cells("val_cotizado").Value)

            dblsubtotal = intCantidad * dblVal_unitario

            ' A zero percentage skips the reduction, and the taxable base stays at the full
            ' quantity × price.
            If dblDescuento <> 0 Then
                dblsubtotal = dblsubtotal - (dblsubtotal * dblDescuento)
            End If

            .Rows(intRow).Cells("iva").Value = (dblsubtotal * dblPor_iva)
        End With
    End Sub

    ''' <summary>
    ''' Gross line amount after discount plus tax. Continuing the example, 3000 − 300 + 513 = 3213.
    ''' The descuento cell is used directly, without f_Val, so it relies on CalculaDescuentos having
    ''' stored a number there.
    ''' </summary>
    Private Sub CalculaSubtotalIVA(ByVal intRow As Integer)
        With dgvDatos
            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(m_intRow).Cells("subtotaliva").Value = "0"
                Exit Sub
            ElseIf .Rows(intRow).Cells("cod_articulo").Value = "" Then
                .Rows(m_intRow).Cells("subtotaliva").Value = "0"
                Exit Sub
            End If

            If .Rows(intRow).Cells("descuento").Value Is Nothing Then
                .Rows(m_intRow).Cells("descuento").Value = "0"
            ElseIf .Rows(intRow).Cells("descuento").Value.ToString = "" Then
                .Rows(m_intRow).Cells("descuento").Value = "0"
            End If

            If .Rows(intRow).Cells("iva").Value Is Nothing Then
                .Rows(m_intRow).Cells("iva").Value = "0"
            ElseIf .Rows(intRow).Cells("iva").Value.ToString = "" Then
                .Rows(m_intRow).Cells("iva").Value = "0"
            End If

            .Rows(intRow).Cells("subtotaliva").Value = f_Val(.Rows(intRow).Cells("subtotal").Value) - .Rows(intRow).Cells("descuento").Value + f_Val(.Rows(intRow).Cells("iva").Value)
        End With
    End Sub

    ''' <summary>
    ''' The discount amount is quantity × price × percentage / 100. For example, 3 × 1000 at 10%
    ''' gives 300. It is stored in descuento, which the subtotal steps subtract.
    ''' </summary>
    Private Sub CalculaDescuentos(ByVal intRow As Integer)
        Dim dblDescuento As Double = 0
        Dim intCantidad As Integer = 0
        Dim dblVal_unitario As Double = 0
        Dim dblsubtotal As Double = 0

        With dgvDatos
            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(m_intRow).Cells("por_descuento").Value = "0"
                Exit Sub
            ElseIf .Rows(intRow).Cells("cod_articulo").Value = "" Then
                .Rows(m_intRow).Cells("por_descuento").Value = "0"
                Exit Sub
            End If

            If .Rows(intRow).Cells("por_descuento").Value Is Nothing Then
                .Rows(intRow).Cells("por_descuento").Value = "0"
            ElseIf .Rows(intRow).Cells("por_descuento").Value.ToString = "" Then
                .Rows(intRow).Cells("por_descuento").Value = "0"
            End If

            dblDescuento = f_Val(.Rows(intRow).Cells("por_descuento").Value) / 100
            intCantidad = f_Val(.Rows(intRow).Cells("can_articulo").Value)
            dblVal_unitario = f_Val(.Rows(intRow).Cells("val_cotizado").Value)

            dblsubtotal = intCantidad * dblVal_unitario

            .Rows(intRow).Cells("descuento").Value = dblsubtotal * dblDescuento
        End With
    End Sub

    ''' <summary>
    ''' The three sums come from grid columns 8, 10 and 11 by position, across rows 0 to RowCount −
    ''' 1. Moving or inserting grid columns changes what is totalled here.
    ''' </summary>
    Private Sub CalcularTotal()
        Dim dblSubtotal As Double = 0
        Dim dblDescuento As Double = 0
        Dim dblTotalIva As Double = 0
        Dim dblTotal As Double = 0

        With dgvDatos
            dblTotalIva = f_dblCalcularTotal(dgvDatos, 0, 8, .RowCount - 1, 8)
            dblDescuento = f_dblCalcularTotal(dgvDatos, 0, 10, .RowCount - 1, 10)
            dblSubtotal = f_dblCalcularTotal(dgvDatos, 0, 11, .RowCount - 1, 11)

            ' The total is subtotal plus tax minus discount. For example, 3000 + 513 − 300 = 3213.
            dblTotal = dblSubtotal + dblTotalIva - dblDescuento
            txtSubTotal.Text = Format(dblSubtotal, "N2")
            txtTotalDescuento.Text = Format(dblDescuento, "N2")
            txtTotalIVA.Text = Format(dblTotalIva, "N2")
            txtTotal.Text = Format(dblTotal, "N2")
        End With

        ' A zero total clears the amount in words; otherwise it is written for the total rounded
        ' to two decimals, in upper case, using the currency names in monedapais and monedapais1.
        If dblTotal = 0 Then
            txtValorLetras.Text = ""
        Else
            txtValorLetras.Text = f_strNumeroPalabra(Math.Round(dblTotal, 2), " " & monedapais, monedapais1, 0).ToUpper()
        End If
    End Sub

    ''' <summary>
    ''' The order matters. Subtotal and discount must be written before the two subtotal columns
    ''' that read them, and the tax step must precede CalculaSubtotalIVA, which reads the iva cell.
    ''' The footer total is refreshed unless the caller passes False.
    ''' </summary>
    Private Sub Calculos(ByVal intRow As Integer, Optional ByVal blnCalculaTotal As Boolean = True)
        Call CalculaSubtotal(intRow)
        Call CalculaDescuentos(intRow)
        Call CalculaIVA(intRow)
        Call CalculaSubtotalDescuentos(intRow)
        Call CalculaSubtotalIVA(intRow)
        If blnCalculaTotal Then Call CalcularTotal()
    End Sub

    ''' <summary>
    ''' sender is late-bound, so it accepts any control that has Text and Tag. Both are cleared
    ''' first, so an empty code, no match or an exception leaves the control blank; on a match, Tag
    ''' receives the cod_ter key and Text the name.
    ''' </summary>
    Friend Sub BuscarTercero(ByVal strCodigo As String, ByVal sender As Object)
        Try
            sender.text = ""
            sender.tag = ""

            If strCodigo.Length = 0 Then Exit Sub

            Dim strSQL As String = "SELECT cod_ter, nit_ter, nom_ter " &
                         "FROM tercero " &
                         "WHERE nit_ter='" & strCodigo.Replace("'", "''") & "'"
            Dim dt As DataTable = SqlS.f_dtDataTable(strSQL, g_strConexion)

            With dt
                If .Rows.Count > 0 Then
                    sender.Tag = .Rows(0)("cod_ter")
                    sender.Text = .Rows(0)("nom_ter")
                End If
            End With
        Catch ex As Exception
            ' Any failure in the lookup is handed to f_blnError instead of reaching the caller.
            f_blnError("")
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether another row already holds the code in row m_intRow, compared without regard
    ''' to case. An empty grid or an empty code falls through Exit Function, which returns False.
    ''' </summary>
    Private Function BuscarArticuloAsignado() As Boolean
        Dim intId As Integer = 0

        If dgvDatos.RowCount = 0 Then Exit Function
        If dgvDatos.Rows(m_intRow).Cells("cod_articulo").Value Is Nothing Then Exit Function
        If dgvDatos.Rows(m_intRow).Cells("cod_articulo").Value.ToString = "" Then Exit Function

        With dgvDatos
            For intId = 0 To .RowCount - 1
                ' The row being edited is skipped so that it does not match itself, and rows whose
                ' code cell is Nothing are ignored.
                If intId <> m_intRow Then
                    If Not .Rows(intId).Cells("cod_articulo").Value Is Nothing Then
                        If .Rows(intId).Cells("cod_articulo").Value.ToString.ToLower = .Rows(m_intRow).Cells("cod_articulo").Value.ToString.ToLower Then
                            MessageBox.Show("El artículo ya fue asignado en la grilla de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            .Rows(intId).Cells("cod_articulo").Selected = True
                            .CurrentCell = .Rows(intId).Cells("cod_articulo")
                            Return True
                        End If
                    End If
                End If
            Next
        End With

        Return False
    End Function

    ''' <summary>
    ''' Switches menus, toolbar buttons and the editing panels between states, each menu item paired
    ''' with its toolbar button. "N" is new, "B" is browse after a search, "G" and "C" follow saving
    ''' or cancelling, and "M" is modify. Any other letter changes nothing.
    ''' </summary>
    Private Sub ActDesMenus(Optional ByVal strAccion As String = "N")
        Dim blnEstadoMenusNuevoBuscar As Boolean = False
        Select Case strAccion.ToUpper()
            Case "N", "B"
                blnEstadoMenusNuevoBuscar = False
                tsmNuevo.Enabled = blnEstadoMenusNuevoBuscar
                ts.Items("tsbnuevo").Enabled = blnEstadoMenusNuevoBuscar

                tsmGuardar.Enabled = Not blnEstadoMenusNuevoBuscar
                ts.Items("tsbguardar").Enabled = Not blnEstadoMenusNuevoBuscar

                tsmModificar.Enabled = blnEstadoMenusNuevoBuscar
                ts.Items("tsbmodificar").Enabled = blnEstadoMenusNuevoBuscar

                tsmBuscar.Enabled = blnEstadoMenusNuevoBuscar
                ts.Items("tsbbuscar").Enabled = blnEstadoMenusNuevoBuscar

                tsmBuscarCotizacion.Enabled = Not blnEstadoMenusNuevoBuscar
                ts.Items("tsbBuscarCotizacion").Enabled = Not blnEstadoMenusNuevoBuscar

                tsmImprimir.Enabled = blnEstadoMenusNuevoBuscar
                ts.Items("tsbimprimir").Enabled = blnEstadoMenusNuevoBuscar

                grpEncabezado.Enabled = Not blnEstadoMenusNuevoBuscar
                dgvDatos.Enabled = Not blnEstadoMenusNuevoBuscar
                pnlPie.Enabled = Not blnEstadoMenusNuevoBuscar

                ' Browse mode overrides the "N" settings: search stays on, the form is read-only,
                ' and modify and print are allowed only when the grid has more than its entry row.
                If strAccion.ToUpper = "B" Then
                    tsmBuscar.Enabled = True : ts.Items("tsbbuscar").Enabled = True
                    tsmBuscarCotizacion.Enabled = False : ts.Items("tsbBuscarCotizacion").Enabled = False
                    tsmGuardar.Enabled = False : ts.Items("tsbguardar").Enabled = False

                    grpEncabezado.Enabled = False
                    dgvDatos.Enabled = False

                    pnlPie.Enabled = False

                    tsmModificar.Enabled = dgvDatos.RowCount > 1
                    ts.Items("tsbmodificar").Enabled = dgvDatos.RowCount > 1

                    tsmImprimir.Enabled = dgvDatos.RowCount > 1
                    ts.Items("tsbimprimir").Enabled = dgvDatos.RowCount > 1
                End If
            ' After saving or cancelling, only new and search stay available, print depends on the
            ' grid having lines, and the editing areas are locked.
            Case "G", "C"
                blnEstadoMenusNuevoBuscar = True
                tsmNuevo.Enabled = blnEstadoMenusNuevoBuscar
                ts.Items("tsbnuevo").Enabled = blnEstadoMenusNuevoBuscar

                tsmGuardar.Enabled = Not blnEstadoMenusNuevoBuscar
                ts.Items("tsbguardar").Enabled = Not blnEstadoMenusNuevoBuscar

                tsmModificar.Enabled = Not blnEstadoMenusNuevoBuscar
                ts.Items("tsbmodificar").Enabled = Not blnEstadoMenusNuevoBuscar

                tsmBuscar.Enabled = blnEstadoMenusNuevoBuscar
                ts.Items("tsbbuscar").Enabled = blnEstadoMenusNuevoBuscar

                tsmBuscarCotizacion.Enabled = Not blnEstadoMenusNuevoBuscar
                ts.Items("tsbBuscarCotizacion").Enabled = Not blnEstadoMenusNuevoBuscar

                tsmImprimir.Enabled = dgvDatos.RowCount > 1
                ts.Items("tsbimprimir").Enabled = dgvDatos.RowCount > 1

                grpEncabezado.Enabled = Not blnEstadoMenusNuevoBuscar

                dgvDatos.Enabled = Not blnEstadoMenusNuevoBuscar

                pnlPie.Enabled = Not blnEstadoMenusNuevoBuscar
            ' Modify enables saving and editing and turns off search and modify itself; new, quote
            ' search and print keep whatever state they had before.
            Case "M"
                blnEstadoMenusNuevoBuscar = True

                tsmGuardar.Enabled = blnEstadoMenusNuevoBuscar
                ts.Items("tsbguardar").Enabled = blnEstadoMenusNuevoBuscar

                tsmBuscar.Enabled = Not blnEstadoMenusNuevoBuscar
                ts.Items("tsbbuscar").Enabled = Not blnEstadoMenusNuevoBuscar

                tsmModificar.Enabled = Not blnEstadoMenusNuevoBuscar
                ts.Items("tsbmodificar").Enabled = Not blnEstadoMenusNuevoBuscar

                grpEncabezado.Enabled = blnEstadoMenusNuevoBuscar
                dgvDatos.Enabled = blnEstadoMenusNuevoBuscar
                pnlPie.Enabled = blnEstadoMenusNuevoBuscar
        End Select
    End Sub

End Class
