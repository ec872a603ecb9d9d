' Loads a stored remission into the form and keeps its line amounts and totals consistent.
' BuscarRemision reads header and detail rows in one joined query, fills the header from the first
' row, adds one grid row per detail line, and runs Calculos on each row with the total deferred,
' then calls CalcularTotal once at the end. Calculos chains the per-row steps so each step reads
' cells that an earlier step wrote, and CalcularTotal sums grid columns into the footer boxes.
' Several methods read the grid's AllowUserToAddRows setting to tell whether the last row is the
' empty new-row placeholder. ActDesMenus switches menus, toolbar and editing areas between the
' form's modes.
Partial Public Class frmMovimientosRemision
    Inherits System.Windows.Forms.Form

    Private Sub BuscarRemision(strRemision As String)

        Dim intFila As Integer = 0
        Dim strSQL As String
        Dim dttRemision As Data.DataTable
        Dim mstrCodArticulo As String = ""
        ' Offset from the end of the grid to the row just added by Rows.Add: 2 when the grid keeps
        ' a placeholder row last, 1 when it does not.
        Dim intColumnas As Integer = 2

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Lets the status bar repaint with the searching message before the query blocks the UI
        ' thread.
        Application.DoEvents()

        'Limpiar la grilla
        Limpiar_Objeto()

        ' Blank input stops after the form has been cleared, so the form stays empty with no
        ' message.
        If strRemision.ToString.Trim = "" Then
            Exit Sub
        End If

        ' Only numeric input reaches the query, because the number is placed into the SQL text
        ' without quotes.
        If Not IsNumeric(strRemision) Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        ' The inner joins return only detail lines whose article, client and seller all exist, so
        ' a line missing any of these is not shown and is not counted in the total.
        strSQL = "SELECT alm_remision_encabezado.num_remision, alm_remision_encabezado.fec_remision, " +
                                "alm_remision_encabezado.num_factura, alm_remision_encabezado.num_cotizacion, " +
                                "alm_remision_encabezado.cod_ter_cliente, alm_remision_encabezado.cod_ter_vendedor, " +
                                "alm_remision_encabezado.det_remision, alm_remision_encabezado.tip_remision, " +
                                "alm_remision_encabezado.ide_usuario, " +
                                "alm_remision_detalle.cod_articulo, alm_remision_detalle.descripcion, " +
                                "alm_remision_detalle.can_solicitada, alm_remision_detalle.can_atendida, " +
                                "alm_remision_detalle.val_articulo, alm_remision_detalle.iva_articulo, " +
                                "alm_remision_detalle.des_articulo, " +
                                "vendedor.nit_ter AS nitvendedor, vendedor.nom_ter AS nomvendedor, " +
                                "tercero.nit_ter as nitcliente, tercero.nom_ter as nombrecliente, " +
                                "alm_articulo.nom_articulo, alm_articulo.val_promedio, alm_articulo.pre_articulo, " +
                                "alm_articulo.can_articulo as existencias " +
                           "FROM alm_remision_encabezado " +
                           "INNER JOIN alm_remision_detalle " +
                           "ON alm_remision_encabezado.num_remision = alm_remision_detalle.num_remision " +
                           "INNER JOIN tercero AS vendedor " +
                           "ON alm_remision_encabezado.cod_ter_vendedor = vendedor.cod_ter " +
                           "INNER JOIN tercero " +
                           "ON alm_remision_encabezado.cod_ter_cliente = tercero.cod_ter " +
                           "INNER JOIN alm_articulo " +
                           "ON alm_remision_detalle.cod_articulo = alm_articulo.cod_articulo " +
                           "WHERE (alm_remision_encabezado.num_remision = " & strRemision & ")"

        dttRemision = f_dtDataTable(strSQL, g_strConexion)

        ' With no rows, the header fields stay as Limpiar_Objeto left them.
        If dttRemision.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(dttRemision.Rows.Count, 0)

        ' The loop sets pgb.Value from 0 to Count - 1, so the bar never quite reaches Maximum
        ' before it is reset to 0.
        pgb.Maximum = dttRemision.Rows.Count

        ' Every joined row repeats the header columns, so the first row is enough to fill the
        ' header.
        With dttRemision.Rows(0)

            'Datos de la remisión 
            txtNumeroRemision.Text = .Item("num_remision")
            mskFecha.Text = (Format(.Item("fec_remision"), "dd/MM/yyyy"))

            'Tipo de remisión
            Select Case .Item("tip_remision").ToString.ToUpper
                Case "R" 'Remisión
                    cboTipoRemision.SelectedIndex = 0

                    ' Rows are cleared before the placeholder row is switched on, so after
                    ' RowCount = 1 the grid holds only the empty new row.
                    If dgvDatos.AllowUserToAddRows = False Then
                        dgvDatos.RowCount = 0
                    End If

                    ' A remission keeps an editable grid: the article picker button shows and the
                    ' code and description can be typed.
                    dgvDatos.AllowUserToAddRows = True
                    dgvDatos.RowCount = 1


                    dgvDatos.Columns("btnSeleccionarArticulo").Visible = True

                    dgvDatos.Columns("cod_articulo").ReadOnly = False
                    dgvDatos.Columns("btnSeleccionarArticulo").ReadOnly = False
                    dgvDatos.Columns("descripcion").ReadOnly = False
                    intColumnas = 2

                Case "C" 'Compra
                    cboTipoRemision.SelectedIndex = 1
                    ' Purchase and invoice types start from an empty grid and use offset 1, which
                    ' matches a grid with no placeholder row.
                    dgvDatos.RowCount = 0
                    intColumnas = 1

                Case "F" 'Factura
                    cboTipoRemision.SelectedIndex = 2
                    dgvDatos.RowCount = 0
                    intColumnas = 1

                Case Else

                    ' Unknown types are treated like a remission for the combo and the offset, but
                    ' the grid's AllowUserToAddRows setting is left as it is.
                    cboTipoRemision.SelectedIndex = 0
                    dgvDatos.RowCount = 1
                    intColumnas = 2

            End Select

            txtNumeroCotizacion.Text = pg.f_strNulo(.Item("num_cotizacion"))
            txtNumeroFactura.Text = pg.f_strNulo(.Item("num_factura"))
            txtIdentificacionCliente.Text = .Item("nitcliente")
            txtIdentificacionCliente.Tag = .Item("cod_ter_Cliente")
            ' BuscarTercero fills txtCliente with the client's name and its Tag with the client
            ' code found by NIT.
            BuscarTercero(.Item("nitcliente"), txtCliente)

            txtIdentificacionElabora.Tag = .Item("cod_ter_vendedor")
            txtIdentificacionElabora.Text = .Item("nitvendedor")
            BuscarTercero(.Item("nitvendedor"), txtElabora)

            txtObservacion.Text = .Item("det_remision").ToString()
        End With

        For intFila = 0 To dttRemision.Rows.Count - 1
            'Datos del articulo

            dgvDatos.Rows.Add()
            ' Example with a placeholder row: before the first Add, RowCount is 1; after it,
            ' RowCount is 2, and 2 - 2 = 0 selects the new row. Without a placeholder, 1 - 1 = 0
            ' gives the same row.
            With dgvDatos.Rows.Item(dgvDatos.RowCount - intColumnas)

                .Cells("remisionar").Value = True

                .Cells("cod_articulo").Value = dttRemision.Rows(intFila).Item("cod_articulo")

                .Cells("btnSeleccionarArticulo").Value = "..."

                .Cells("nom_articulo").Value = dttRemision.Rows(intFila).Item("nom_articulo")
                .Cells("descripcion").Value = dttRemision.Rows(intFila).Item("descripcion")

                ' Zero stock is shown in red. The value is still written on the next line.
                If dttRemision.Rows(intFila).Item("existencias") = 0 Then
                    .Cells("existencias").Style.ForeColor = Color.Red
                End If
                .Cells("existencias").Value = dttRemision.Rows(intFila).Item("existencias")
                .Cells("val_articulo").Value = dttRemision.Rows(intFila).Item("val_articulo")

                'Código para la remisión desde factura
                .Cells("val_cotizado").Value = dttRemision.Rows(intFila).Item("val_articulo")

                ' Cantidades y valor 
                .Cells("can_articulo").Value = dttRemision.Rows(intFila).Item("can_solicitada")
                .Cells("can_atendida").Value = dttRemision.Rows(intFila).Item("can_atendida")

                .Cells("iva_articulo").Value = dttRemision.Rows(intFila).Item("iva_articulo")
                .Cells("por_descuento").Value = dttRemision.Rows(intFila).Item("des_articulo")

                ' The remission number comes from row 0 because it is the same on every joined
                ' row.
                .Cells("saldo").Value = f_dblSaldo(dttRemision.Rows(0).Item("num_remision"),
                                                   dttRemision.Rows(intFila).Item("cod_articulo"))
            End With

            ColoreaCelda(intFila)
            ' The grid row index equals intFila only because the grid started with no detail rows.
            ' Passing False skips the per-row total; it is computed once after the loop.
            Calculos(intFila, False)
            pgb.Value = intFila
        Next intFila

        pgb.Value = 0
        CalcularTotal()
    End Sub
    ''' <summary>
    ''' Resets every header, footer and status field. The grid is emptied, but it keeps its
    ''' placeholder row when AllowUserToAddRows is on.
    ''' </summary>
    Private Sub Limpiar_Objeto()

        stbTotalRegistros.Text = ""
        txtNumeroRemision.Text = ""
        txtNumeroCotizacion.Text = ""
        mskFecha.Text = "__/__/____"
        mskFechaVencimiento.Text = "__/__/____"
        txtIdentificacionCliente.Text = ""
        txtIdentificacionCliente.Tag = ""
        txtIdentificacionElabora.Tag = ""
        txtCliente.Text = ""
        txtIdentificacionElabora.Text = ""
        txtElabora.Text = ""
        txtObservacion.Text = ""
        txtObservacionTiempoEntrega.Text = ""
        If dgvDatos.AllowUserToAddRows = False Then
            dgvDatos.RowCount = 0
        Else
            dgvDatos.RowCount = 1
        End If
        rbtFormaPagoContado.Checked = True
        txtDiaPago.Text = ""
        txtDiaEntrega.Text = ""
        txtSubTotal.Text = "0.00"
        txtTotalDescuento.Text = "0.00"
        txtTotalIVA.Text = "0.00"
        txtTotal.Text = "0.00"
        stbX.Text = ""
    End Sub
    ''' <summary>
    ''' Line subtotal = attended quantity × quoted price; for example, 3 units at 1000 give 3000.
    ''' Rows with no article code get no subtotal.
    ''' </summary>
    Private Sub CalculaSubtotal(intRow As Integer)
        Dim intCantidad As Integer = 0
        Dim dblPrecioCosto As Double = 0

        With dgvDatos
            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(m_intRow).Cells("can_atendida").Value = "0"
                Exit Sub
            End If

            If .Rows(intRow).Cells("cod_articulo").Value = "" Then
                .Rows(m_intRow).Cells("can_atendida").Value = "0"
                Exit Sub
            End If

            ' An empty attended quantity is written back as "0", so later steps and the totals
            ' read a number.
            If .Rows(intRow).Cells("can_atendida").Value Is Nothing Then
                .Rows(intRow).Cells("can_atendida").Value = "0"
            ElseIf .Rows(intRow).Cells("can_atendida").Value.ToString = "" Then
                .Rows(intRow).Cells("can_atendida").Value = "0"
            End If

            intCantidad = pg.f_Val(.Rows(intRow).Cells("can_atendida").Value)
            dblPrecioCosto = pg.f_Val(.Rows(intRow).Cells("val_cotizado").Value)

            .Rows(intRow).Cells("subtotal").Value = dblPrecioCosto * intCantidad

        End With
    End Sub
    ''' <summary>
    ''' Subtotal minus discount amount. It needs CalculaSubtotal and CalculaDescuentos to have run
    ''' first; for example, 3000 − 300 = 2700.
    ''' </summary>
    Private Sub CalculaSubtotalDescuentos(intRow As Integer)
        With dgvDatos
            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(m_intRow).Cells("subtotaldescuento").Value = "0"
                Exit Sub
            End If

            If .Rows(intRow).Cells("cod_articulo").Value = "" Then
                .Rows(m_intRow).Cells("subtotaldescuento").Value = "0"
                Exit Sub
            End If

            If .Rows(intRow).Cells("descuento").Value Is Nothing Then
                .Rows(m_intRow).Cells("descuento").Value = "0"
            ElseIf .Rows(intRow).Cells("descuento").Value.ToString = "" Then
                .Rows(m_intRow).Cells("descuento").Value = "0"
            End If

            .Rows(intRow).Cells("subtotaldescuento").Value =
                pg.f_Val(.Rows(intRow).Cells("subtotal").Value) - pg.f_Val(.Rows(intRow).Cells("descuento").Value)

        End With
    End Sub
    ''' <summary>
    ''' IVA is charged on the discounted amount. It recomputes quantity × price and applies the
    ''' discount percentage itself, so it does not depend on the descuento cell. Example: 3000 with
    ''' 10% off is 2700, and at 19% the IVA is 513.
    ''' </summary>
    Private Sub CalculaIVA(intRow As Integer)
        Dim dblDescuento As Double = 0
        Dim intCantidad As Integer = 0
        Dim dblPrecioCosto As Double = 0
        Dim dblSubtotal As Double = 0
        Dim dblIVA As Double = 0
        With dgvDatos
            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(intRow).Cells("iva_articulo").Value = "0"
                Exit Sub
            End If

            If .Rows(intRow).Cells("cod_articulo").Value = "" Then
                .Rows(intRow).Cells("iva_articulo").Value = "0"
                Exit Sub
            End If

            ' The IVA percentage is normalised to "0" when empty, so a line without a rate gets
            ' zero tax rather than an error.
            If .Rows(intRow).Cells("iva_articulo").Value Is Nothing Then
                .Rows(intRow).Cells("iva_articulo").Value = "0"
            ElseIf .Rows(intRow).Cells("iva_articulo").Value.ToString = "" Then
                .Rows(intRow).Cells("iva_articulo").Value = "0"
            End If

            ' Both rates are stored as percentages and divided by 100 here, so 19 means 19%.
            dblIVA = pg.f_Val(.Rows(intRow).Cells("iva_articulo").Value) / 100
            dblDescuento = pg.f_Val(.Rows(intRow).Cells("por_descuento").Value) / 100
            intCantidad = pg.f_Val(.Rows(intRow).Cells("can_atendida").Value)
            dblPrecioCosto = pg.f_Val(.Rows(intRow).Cells("val_cotizado").Value)
            dblSubtotal = intCantidad * dblPrecioCosto

            ' A zero discount leaves the subtotal unchanged.
            If dblDescuento <> 0 Then
                dblSubtotal = dblSubtotal - (dblSubtotal * dblDescuento)
            End If

            ' The result goes to the "iva" cell; the "iva_articulo" cell keeps the rate.
            .Rows(intRow).Cells("iva").Value = dblSubtotal * dblIVA

        End With
    End Sub
    ''' <summary>
    ''' Line total with tax = subtotal − discount + IVA. It reads cells written by the earlier
    ''' steps; with the numbers above, 3000 − 300 + 513 = 3213.
    ''' </summary>
    Private Sub CalculaSubtotalIVA(intRow As Integer)
        With dgvDatos
            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(m_intRow).Cells("subtotaliva").Value = "0"
                Exit Sub
            End If

            If .Rows(intRow).Cells("cod_articulo").Value = "" Then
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

            .Rows(intRow).Cells("subtotaliva").Value = pg.f_Val(.Rows(intRow).Cells("subtotal").Value) - .Rows(intRow).Cells("descuento").Value + pg.f_Val(.Rows(intRow).Cells("iva").Value)
        End With
    End Sub
    ''' <summary>
    ''' Discount amount = quantity × quoted price × percentage / 100; for example, 3000 × 10% = 300.
    ''' It is computed from the quantity and price cells, not from the subtotal cell.
    ''' </summary>
    Private Sub CalculaDescuentos(intRow As Integer)
        Dim dblDescuento As Double = 0
        Dim intCantidad As Integer = 0
        Dim dblPrecioCosto As Double = 0
        Dim dblSubtotal As Double = 0
        With dgvDatos
            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing Then
                .Rows(m_intRow).Cells("por_descuento").Value = "0"
                Exit Sub
            End If

            If .Rows(intRow).Cells("cod_articulo").Value = "" Then
                .Rows(m_intRow).Cells("por_descuento").Value = "0"
                Exit Sub
            End If

            ' An empty percentage becomes "0", so the discount is zero and CalculaIVA later reads
            ' a number.
            If .Rows(intRow).Cells("por_descuento").Value Is Nothing Then
                .Rows(intRow).Cells("por_descuento").Value = "0"
            ElseIf .Rows(intRow).Cells("por_descuento").Value.ToString = "" Then
                .Rows(intRow).Cells("por_descuento").Value = "0"
            End If

            dblDescuento = pg.f_Val(.Rows(intRow).Cells("por_descuento").Value) / 100
            intCantidad = pg.f_Val(.Rows(intRow).Cells("can_atendida").Value)
            dblPrecioCosto = pg.f_Val(.Rows(intRow).Cells("val_cotizado").Value)
            dblSubtotal = intCantidad * dblPrecioCosto

            .Rows(intRow).Cells("descuento").Value = dblSubtotal * dblDescuento

        End With
    End Sub
    ''' <summary>
    ''' Sums three grid columns, chosen by fixed position, over every row including any placeholder
    ''' row, and writes the footer totals. Reordering the grid's columns would change what is
    ''' summed.
    ''' </summary>
    Private Sub CalcularTotal()
        Dim dblSubTotal As Double = 0
        Dim dblTotalDescuento As Double = 0
        Dim dblIVA As Double = 0
        Dim dblTotal As Double = 0

        With dgvDatos
            dblIVA = pg.f_dblCalcularTotal(dgvDatos, 0, 13, .RowCount - 1, 13)

            dblTotalDescuento = pg.f_dblCalcularTotal(dgvDatos, 0, 15, .RowCount - 1, 15)

            dblSubTotal = pg.f_dblCalcularTotal(dgvDatos, 0, 16, .RowCount - 1, 16)

            ' Example: dblSubTotal 3000, dblIVA 513 and dblTotalDescuento 300 give 3213.
            dblTotal = (dblSubTotal + dblIVA) - dblTotalDescuento

            txtSubTotal.Text = Format(dblSubTotal, "N2")
            txtTotalDescuento.Text = Format(dblTotalDescuento, "N2")
            txtTotalIVA.Text = Format(dblIVA, "N2")
            txtTotal.Text = Format(dblTotal, "N2")

            ' The amount in words is shown only for a non-zero total. It is rounded to two
            ' decimals and uses the currency names held in monedapais and monedapais1.
            If dblTotal = 0 Then
                txtValorLetras.Text = ""
            Else
                txtValorLetras.Text = pg.f_strNumeroPalabra(Math.Round(dblTotal, 2), " " & monedapais,
                                                        " " & monedapais1, 0).ToUpper
            End If

        End With
    End Sub
    ''' <summary>
    ''' The order matters: subtotal and discount must exist before the combined subtotal cells are
    ''' built from them, and IVA must exist before the subtotal with tax. Callers that process many
    ''' rows pass False and call CalcularTotal once at the end.
    ''' </summary>
    Private Sub Calculos(intRow As Integer, Optional blnCalculaTotal As Boolean = True)
        CalculaSubtotal(intRow)
        CalculaDescuentos(intRow)
        CalculaIVA(intRow)
        CalculaSubtotalDescuentos(intRow)
        CalculaSubtotalIVA(intRow)

        If blnCalculaTotal Then CalcularTotal()
    End Sub
    ''' <summary>
    ''' The sender is late-bound, so any control with Text and Tag properties can receive the
    ''' result.
    ''' </summary>
    Friend Sub BuscarTercero(strCodigo As String, ByVal sender As Object)
        Dim dttTercero As Data.DataTable
        Dim strSQL As String

        Try
            ' Clearing the control first means that a NIT which is not found, or an error, leaves
            ' it empty rather than showing a previous third party.
            sender.text = ""
            sender.tag = ""

            If strCodigo.Length = 0 Then Exit Sub

            ' Single quotes in the NIT are doubled, so the value stays inside the SQL string
            ' literal.
            strSQL = "SELECT cod_ter, nit_ter, nom_ter" +
                     " FROM tercero" +
                     " WHERE nit_ter = '" & strCodigo.Replace("'", "''") & "'"
            dttTercero = f_dtDataTable(strSQL, g_strConexion)

            With dttTercero
                ' Only the first matching third party is used when several share a NIT.
                If .Rows.Count > 0 Then
                    sender.Tag = .Rows(0).Item("cod_ter")
                    sender.Text = .Rows(0).Item("nom_ter")
                End If
            End With

        Catch ex As Exception
            ' Any exception, including one from a Nothing code, is passed to pg.f_blnError instead
            ' of being raised to the caller.
            pg.f_blnError("")
        End Try

    End Sub
    ''' <summary>
    ''' Returns True when the article code in the current row (m_intRow) already appears in another
    ''' row. It then tells the user and moves the selection to the earlier row. It returns False for
    ''' an empty grid or a current row with no code.
    ''' </summary>
    Private Function BuscarArticuloAsignado() As Boolean

        Dim intFila As Integer = 0

        If dgvDatos.RowCount = 0 Then
            Return False
        End If

        If dgvDatos.Rows(m_intRow).Cells("cod_articulo").Value Is Nothing Then
            Return False
        End If

        With dgvDatos
            For intFila = 0 To .RowCount - 1
                If intFila <> m_intRow Then
                    ' Rows with no code, such as the placeholder row, are skipped, so the ToString
                    ' calls below always have a value.
                    If .Rows(intFila).Cells("cod_articulo").Value Is Nothing Then Continue For

                    ' The comparison ignores case, so codes that differ only in case count as
                    ' duplicates.
                    If .Rows(intFila).Cells("cod_articulo").Value.ToString.ToLower =
                            .Rows(m_intRow).Cells("cod_articulo").Value.ToString.ToLower Then

                        MessageBox.Show("El artículo ya fue asignado en la grilla de datos.", g_strApp, MessageBoxButtons.OK,
                                        MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                        .Rows(intFila).Cells("cod_articulo").Selected = True
                        .CurrentCell = .Rows(intFila).Cells("cod_articulo")

                        Return True
                    End If
                End If

            Next intFila
        End With

        Return False

    End Function
    ''' <summary>
    ''' Sets menus, toolbar buttons and editing areas for one mode: "N" new, "B" found or browsing,
    ''' "G" and "C" after saving or cancelling, "M" modifying. Any other value changes nothing, and
    ''' the default is "N".
    ''' </summary>
    Private Sub ActDesMenus(Optional strAccion As String = "N")
        Dim blnHabilitar As Boolean = False

        Select Case strAccion.ToUpper
            ' "N" enables only saving and the editing areas. "B" starts from the same settings and
            ' then overrides them below.
            Case "N", "B"

                blnHabilitar = False

                tsmNuevo.Enabled = blnHabilitar
                ts.Items("tsbnuevo").Enabled = blnHabilitar

                tsmGuardar.Enabled = Not blnHabilitar
                ts.Items("tsbguardar").Enabled = Not blnHabilitar

                tsmModificar.Enabled = blnHabilitar
                tsmBuscar.Enabled = blnHabilitar
                ts.Items("tsbbuscar").Enabled = blnHabilitar

                tsmImprimir.Enabled = blnHabilitar
                ts.Items("tsbimprimir").Enabled = blnHabilitar

                grpEncabezado.Enabled = Not blnHabilitar
                dgvDatos.Enabled = Not blnHabilitar
                pnlPie.Enabled = Not blnHabilitar

                If strAccion.ToUpper = "B" Then
                    tsmBuscar.Enabled = True
                    ts.Items("tsbbuscar").Enabled = True
                    tsmGuardar.Enabled = False
                    ts.Items("tsbguardar").Enabled = False

                    grpEncabezado.Enabled = False
                    dgvDatos.Enabled = False
                    ' After a search the grid is read-only, but the balance column is shown.
                    dgvDatos.Columns("saldo").Visible = True
                    pnlPie.Enabled = False
                    ' Modify and print are enabled only when the grid has a real row. With a
                    ' placeholder row, RowCount 1 means the grid is empty, so the result is False.
                    tsmModificar.Enabled = dgvDatos.RowCount > If(dgvDatos.AllowUserToAddRows, 1, 0)
                    tsmImprimir.Enabled = dgvDatos.RowCount > If(dgvDatos.AllowUserToAddRows, 1, 0)

                    If dgvDatos.AllowUserToAddRows = False Then
                        ts.Items("tsbimprimir").Enabled = dgvDatos.RowCount > 0
                    Else
                        ts.Items("tsbimprimir").Enabled = dgvDatos.RowCount > 1
                    End If

                End If

            ' Saving or cancelling locks editing, leaves only new and search available, and hides
            ' the balance column again.
            Case "G", "C"
                blnHabilitar = True

                tsmNuevo.Enabled = blnHabilitar
                ts.Items("tsbnuevo").Enabled = blnHabilitar

                tsmGuardar.Enabled = Not blnHabilitar
                ts.Items("tsbguardar").Enabled = Not blnHabilitar

                tsmModificar.Enabled = Not blnHabilitar

                tsmBuscar.Enabled = blnHabilitar
                ts.Items("tsbbuscar").Enabled = blnHabilitar

                tsmBuscarRemision.Enabled = Not blnHabilitar

                tsmImprimir.Enabled = Not blnHabilitar
                ts.Items("tsbimprimir").Enabled = Not blnHabilitar

                grpEncabezado.Enabled = Not blnHabilitar
                dgvDatos.Enabled = Not blnHabilitar

                pnlPie.Enabled = Not blnHabilitar

                dgvDatos.Columns("saldo").Visible = False

            ' Modify mode opens the editing areas and saving, and closes search. New, print and
            ' the remission search keep their previous state.
            Case "M"
                blnHabilitar = True
                tsmGuardar.Enabled = blnHabilitar
                ts.Items("tsbguardar").Enabled = blnHabilitar

                tsmBuscar.Enabled = Not blnHabilitar
                ts.Items("tsbbuscar").Enabled = Not blnHabilitar

                tsmModificar.Enabled = Not blnHabilitar
                grpEncabezado.Enabled = blnHabilitar
                dgvDatos.Enabled = blnHabilitar
                pnlPie.Enabled = blnHabilitar

        End Select
    End Sub
End Class
