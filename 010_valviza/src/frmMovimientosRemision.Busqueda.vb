' Loads a remission onto this form from a stored invoice or quotation, looks up article data for a
' single row, colours computed grid cells, builds a validity message for quotations, and prints
' the remission through a Crystal Reports document. BuscarFactura and BuscarCotizacion follow the
' same path: clear the grid and form, run one joined query, copy header fields from its first row,
' then add one grid row per detail line, locking lines already fully attended. Each row then goes
' through ColoreaCelda and Calculos, and CalcularTotal runs once at the end. All methods share
' dgvDatos, the status labels and the progress bar pgb. Option Strict Off lets DataRow values be
' assigned to Text properties and compared with numbers without explicit conversions.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmMovimientosRemision
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The remission is printed only if the user has select permission; without it the whole form
    ''' closes rather than just skipping the print.
    ''' </summary>
    Private Sub Imprimir()
        Dim Strsql As String
        Dim objReporte As ReportDocument

        ' f_ActBarra receives the permission result for this option together with tsmRegistro, and
        ' the returned object exposes PermisoSelect.
        With f_ActBarra(SqlS.f_Permiso("Seleccionar", eOpciones.Remisiones_Mantenimiento_Remisiones, g_strConexion), tsmRegistro)

            If Not .PermisoSelect Then Me.Close() : Exit Sub
        End With

        ' Any runtime error from here on jumps to control. Execution also falls through to that
        ' label after the dialog closes, so f_blnError runs on every path past the permission
        ' check.
        On Error GoTo control

        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Remisión"
            objReporte = .g_Reporte
            ' The report file is resolved relative to the executable's folder, so
            ' Reportes\Remision.rpt must ship alongside the application.
            objReporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Remision.rpt")

            ' Each formula value is wrapped in single quotes so Crystal treats the upper-cased
            ' text as a string literal rather than a formula expression.
            objReporte.DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
            objReporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
            objReporte.DataDefinition.FormulaFields("encabezado").Text = "'" & UCase("Remisión") & "'"

            ' Quotes in the typed remission number are doubled so the value stays inside the SQL
            ' string literal.
            Strsql = "SELECT * FROM view_alm_remision " &
                     "WHERE num_remision='" & Replace(Me.txtNumeroRemision.Text, "'", "''") & "'"

            objReporte.SetDataSource(SqlS.f_dtDataTable(Strsql, g_strConexion))
            ' Only the local reference is cleared; frmReporteNet.g_Reporte still holds the loaded
            ' document that the dialog displays.
            objReporte = Nothing
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With


control:
        f_blnError()
    End Sub

    ''' <summary>
    ''' The first guard exits when the grid has a single row. The second exits when intRow is the
    ''' grid's last row; for example, with RowCount 5, intRow 4 is left alone and intRow 3 is
    ''' checked. On Error Resume Next silently ignores a bad index or column name.
    ''' </summary>
    Private Sub EliminaFilavacia(intRow As Integer, strNomColumna As String, Optional blnEvaluaVacio As Boolean = False)
        '*************************************************************************************
        'Descripción:    Elimina la ultima fila del listado
        'Entradas;       intRow=Total filas del listado 
        '                strNomColumna=Encabezado de la columna 
        '                blnEvaluaVacio=Si se evalua vacio, elimina la fila actual
        '************************************************************************************
        On Error Resume Next

        With dgvDatos

            If .RowCount = 1 Then Exit Sub
            If .RowCount = intRow + 1 Then Exit Sub

            ' A cell that was never assigned always causes removal. An empty or blank string
            ' causes removal only when blnEvaluaVacio is True.
            If .Rows(intRow).Cells(strNomColumna).Value Is Nothing Then
                .Rows.RemoveAt(intRow)
            Else


                If blnEvaluaVacio Then
                    If .Rows(intRow).Cells(strNomColumna).Value.ToString.Trim() = "" Then
                        .Rows.RemoveAt(intRow)
                    End If
                End If

            End If
        End With
    End Sub

    Private Sub ColoreaCelda(intRow As Integer)
        '*************************************************************************************
        'Descripción:    Dar color a las celdas
        'Entradas;       intRow del listado  
        '************************************************************************************

        With dgvDatos
            ' There is no error handling here, so every one of these four column names must exist
            ' in dgvDatos and intRow must be a valid row index.
            .Rows(intRow).Cells("saldo").Style.BackColor = Color.Ivory
            .Rows(intRow).Cells("subtotal").Style.BackColor = Color.AliceBlue
            .Rows(intRow).Cells("subtotaldescuento").Style.BackColor = Color.LavenderBlush
            .Rows(intRow).Cells("subtotaliva").Style.BackColor = Color.Honeydew

        End With

    End Sub

    ''' <summary>
    ''' The row is reset to blanks and zeros before the lookup, so a failed or skipped search never
    ''' leaves the previous article's values behind. Saldo, can_atendida and por_descuento are not
    ''' reset.
    ''' </summary>
    Private Sub BuscarArticulo(intRow As Integer)
        '*************************************************************************************
        'Descripción:    Busca información del Articulo
        '************************************************************************************
        Dim strSelect As String
        Dim intTotalI As Integer = 0
        Dim dttDatos As DataTable
        Dim strFiltroTercero As String = ""

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        ' DETALLE DE LA REMISIÓN
        With dgvDatos.Rows(intRow)
            ' Remisionar stays unchecked and locked until an article is actually found.
            .Cells("remisionar").Value = False
            .Cells("remisionar").ReadOnly = True
            .Cells("nom_articulo").Value = ""
            .Cells("descripcion").Value = ""
            .Cells("val_articulo").Value = "0"
            .Cells("val_cotizado").Value = "0"
            .Cells("existencias").Value = "0"
            .Cells("can_articulo").Value = "0"
            .Cells("iva_articulo").Value = "0"
            .Cells("costo_articulo").Value = "0"
            .Cells("subtotaldescuento").Value = "0"
            .Cells("subtotaliva").Value = "0"
        End With

        ColoreaCelda(intRow)

        ' When BuscarArticuloAsignado returns True, the row stays in its reset state and the
        ' status bar stays empty.
        If BuscarArticuloAsignado() Then Exit Sub

        stbTotalRegistros.Text = "Realizando búsqueda..."

        ' BUSCAR ARTICULO
        With dgvDatos
            ' Appending "" turns a Nothing cell value into an empty string before CStr, and quotes
            ' are doubled for the SQL literal.
            strSelect = "SELECT nom_articulo, pre_articulo, iva_articulo, can_articulo, val_promedio " &
                        "FROM alm_articulo WHERE cod_articulo ='" & Replace(CStr(.Rows(intRow).Cells("cod_articulo").Value & ""), "'", "''") & "'"
        End With

        dttDatos = SqlS.f_dtDataTable(strSelect, g_strConexion)

        ' Only the first matching row is used, even if the code matches more than one article.
        If dttDatos.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
        Else

            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dttDatos.Rows.Count, 0)

            With dgvDatos.Rows(intRow)
                .Cells("remisionar").Value = True
                .Cells("remisionar").ReadOnly = False


                .Cells("nom_articulo").Value = dttDatos.Rows(0)("nom_articulo")
                ' Both the list price and the quoted price start at the catalogue price
                ' pre_articulo. Existencias comes from the article's can_articulo and the cost
                ' comes from val_promedio.
                .Cells("val_articulo").Value = dttDatos.Rows(0)("pre_articulo")
                .Cells("val_cotizado").Value = dttDatos.Rows(0)("pre_articulo")
                .Cells("iva_articulo").Value = dttDatos.Rows(0)("iva_articulo")
                .Cells("existencias").Value = dttDatos.Rows(0)("can_articulo")
                .Cells("costo_articulo").Value = dttDatos.Rows(0)("val_promedio")

            End With

            ' Calculos receives True as its second argument here, while the bulk loaders call it
            ' with the row index only.
            Calculos(intRow, True)

        End If
    End Sub

    Private Sub BuscarFactura(strFactura As String)
        '*************************************************************************************
        'Descripción:    Busca los detalles de la factura
        '************************************************************************************
        Dim strSelect As String
        Dim I As Integer = 0
        Dim dttDatos As DataTable
        Dim strFiltroTercero As String = ""

        ' The grid is emptied first so that the grid indexes used by ColoreaCelda(I) and
        ' Calculos(I) in the loop match the data-table index I.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' DoEvents lets the "Realizando búsqueda..." text repaint before the blocking query runs.
        Application.DoEvents()

        ' The form is cleared before the empty-number check, so an empty invoice number still
        ' wipes the previous data.
        Limpiar_Objeto()

        If strFactura.ToString.Trim = "" Then Exit Sub

        ' ENCABEZADO DE LA REMISIÓN
        strSelect = "SELECT alm_factura_encabezado.num_factura, alm_factura_encabezado.fec_factura, " &
                    "alm_factura_encabezado.fec_vencimiento, " &
                    "alm_factura_encabezado.cod_ter_cliente, alm_factura_encabezado.cod_ter_vendedor, " &
                    "alm_factura_encabezado.for_pago, " &
                    "alm_factura_encabezado.dia_credito, alm_factura_encabezado.tie_entrega, " &
                    "alm_factura_encabezado.det_factura, alm_factura_encabezado.resolucion_facturacion, " &
                    "alm_factura_encabezado.num_cotizacion, alm_factura_encabezado.est_factura, " &
                    "alm_factura_encabezado.obs_anulacion_factura, " &
                    "alm_factura_encabezado.fec_anulacion_factura, alm_factura_encabezado.ide_usuario_anulacion, " &
                    "alm_factura_encabezado.ide_usuario, alm_factura_encabezado.valor_letras, " &
                    "alm_factura_detalle.cod_articulo, " &
                    "alm_factura_detalle.can_articulo, alm_factura_detalle.val_articulo, " &
                    "alm_factura_detalle.iva_articulo, " &
                    "alm_factura_detalle.des_articulo, " &
                    "alm_factura_detalle.descripcion, alm_factura_detalle.costo_articulo, " &
                    "tercero.nit_ter AS nitcliente, " &
                    "tercero.nom_ter AS nombrecliente, vendedor.nit_ter AS nitvendedor, " &
                    "vendedor.nom_ter AS nombrevendedor, " &
                    "alm_articulo.nom_articulo, alm_articulo.val_promedio, " &
                    "alm_articulo.pre_articulo, alm_articulo.can_articulo AS existencias " &
                    "FROM tercero INNER JOIN alm_factura_encabezado INNER JOIN alm_factura_detalle ON " &
                    "alm_factura_encabezado.num_factura = alm_factura_detalle.num_factura ON " &
                    "tercero.cod_ter = alm_factura_encabezado.cod_ter_cliente INNER JOIN " &
                    "tercero AS vendedor ON alm_factura_encabezado.cod_ter_vendedor = vendedor.cod_ter " &
                    "INNER JOIN alm_articulo ON alm_factura_detalle.cod_articulo = alm_articulo.cod_articulo " &
                    "WHERE (alm_factura_encabezado.num_factura= '" & Replace(strFactura, "'", "''") & "') " &
                    "AND (alm_factura_encabezado.est_factura<>'E')"

        dttDatos = SqlS.f_dtDataTable(strSelect, g_strConexion)


        ' With no match the grid stays empty and CalcularTotal is not called.
        If dttDatos.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(dttDatos.Rows.Count, 0)
        ' The progress bar runs from 0 to Count-1 in the loop and is reset to 0 afterwards.
        pgb.Maximum = dttDatos.Rows.Count

        ' Header fields are read from the first row only, because every joined row carries the
        ' same header values.
        With dttDatos.Rows(0)
            txtNumeroFactura.Text = .Item("num_factura")
            mskFecha.Text = Format(.Item("fec_factura"), "dd/MM/yyyy")
            mskFechaVencimiento.Text = Format(.Item("fec_vencimiento"), "dd/MM/yyyy")
            txtNumeroCotizacion.Text = .Item("num_cotizacion")
            txtIdentificacionCliente.Text = .Item("nitcliente")

            ' The client's internal code goes into Tag while the visible Text holds the NIT; the
            ' seller fields follow the same pattern. The lookup of "cod_ter_Cliente" still finds
            ' cod_ter_cliente because DataRow column lookup falls back to a case-insensitive
            ' match.
            txtIdentificacionCliente.Tag = .Item("cod_ter_Cliente")
            BuscarTercero(.Item("nitcliente"), txtCliente)

            txtIdentificacionElabora.Tag = .Item("cod_ter_vendedor")
            txtIdentificacionElabora.Text = .Item("nitvendedor")
            BuscarTercero(.Item("nitvendedor"), txtElabora)

            txtObservacion.Text = .Item("det_factura")
            ' Only an exact uppercase "R" selects credit; any other value, lowercase "r" included,
            ' selects cash. Only the checked button is set here, unlike in BuscarCotizacion.
            If .Item("for_pago") = "R" Then
                rbtFormaPagoCredito.Checked = True
            Else
                rbtFormaPagoContado.Checked = True

            End If
            txtDiaPago.Text = .Item("dia_credito")

            txtDiaEntrega.Text = .Item("tie_entrega")
        End With


        For I = 0 To dttDatos.Rows.Count - 1
            dgvDatos.Rows.Add()

            ' Rows.Add appends at the end, so the new row is always at index RowCount-1.
            With dgvDatos.Rows(dgvDatos.RowCount - 1)
                .Cells("remisionar").Value = True
                .Cells("remisionar").ReadOnly = False
                .Cells("can_atendida").ReadOnly = False
                .Cells("cod_articulo").Value = dttDatos.Rows(I)("cod_articulo")
                .Cells("btnSeleccionarArticulo").Value = "..."
                .Cells("nom_articulo").Value = dttDatos.Rows(I)("nom_articulo")
                .Cells("descripcion").Value = dttDatos.Rows(I)("descripcion")

                ' Zero stock is flagged in red, but the line stays selectable.
                If dttDatos.Rows(I)("existencias") = 0 Then
                    .Cells("existencias").Style.ForeColor = Color.Red
                End If

                .Cells("existencias").Value = dttDatos.Rows(I)("existencias")

                ' val_articulo shows the current catalogue price, while val_cotizado keeps the
                ' price actually recorded on the invoice line.
                .Cells("val_articulo").Value = dttDatos.Rows(I)("pre_articulo")
                .Cells("val_cotizado").Value = dttDatos.Rows(I)("val_articulo")
                .Cells("can_articulo").Value = dttDatos.Rows(I)("can_articulo")
                .Cells("costo_articulo").Value = dttDatos.Rows(I)("costo_articulo")
                .Cells("iva_articulo").Value = dttDatos.Rows(I)("iva_articulo")
                .Cells("por_descuento").Value = dttDatos.Rows(I)("des_articulo")
                ' Attended quantity and balance are looked up by the invoice number and the
                ' article code.
                .Cells("can_atendida").Value = f_dblcan_articuloAtendida(txtNumeroFactura.Text, dttDatos.Rows(I)("cod_articulo"))
                .Cells("saldo").Value = f_dblSaldo(txtNumeroFactura.Text, dttDatos.Rows(I)("cod_articulo"))

                ' A line is locked when the full quantity has been attended and the balance is
                ' zero. For example, can 10 / atendida 10 / saldo 0 is locked, while can 10 /
                ' atendida 6 stays editable.
                If pg.f_Val(.Cells("can_articulo").Value) = pg.f_Val(.Cells("can_atendida").Value) And
                    pg.f_Val(.Cells("saldo").Value) = 0.0# Then
                    .Cells("remisionar").Value = False
                    .Cells("remisionar").ReadOnly = True
                    .Cells("can_atendida").ReadOnly = True
                End If

            End With
            ColoreaCelda(I)
            Calculos(I)
            pgb.Value = I
        Next

        pgb.Value = 0

        CalcularTotal()

    End Sub

    ''' <summary>
    ''' The expiry date is mskFecha plus vigcotizacion days, at midnight. It is held in a String and
    ''' converted back with CDate, so both conversions depend on the current culture's date format.
    ''' The day count is DateDiff by whole days against the current time.
    ''' </summary>
    Private Function f_strVigencia(vigcotizacion As Integer) As String
        Dim fecha As String
        fecha = CDate(mskFecha.Text()).AddDays(vigcotizacion)
        ' Worked example: a quotation valid for 10 days from day D expires at midnight starting
        ' day D+10. During that day it is already past, the difference is 0, and the message says
        ' it expires today. During day D+9 it is still ahead, the difference is 0, and the message
        ' says tomorrow.
        If CDate(fecha) < Now Then
            Dim lngDias As Integer
            lngDias = DateDiff(DateInterval.Day, CDate(fecha), Now())
            f_strVigencia = ""

            If lngDias = 0 Then
                f_strVigencia = "La cotización vence hoy (" & Format(CDate(fecha), "dd/MM/yyyy") & ")."
            Else
                If lngDias = 1 Then
                    f_strVigencia = "La cotización venció ayer (" & Format(CDate(fecha), "dd/MM/yyyy") & ")."
                Else
                    f_strVigencia = "La cotización venció hace " & lngDias & " día" & If(lngDias > 1, "s", "") & " (" & Format(CDate(fecha), "dd/MM/yyyy") & ")."
                End If
            End If
        Else
            ' In this branch the expiry is now or later, so DateDiff counts whole days from now
            ' until the expiry.
            fecha = CDate(mskFecha.Text()).AddDays(vigcotizacion)
            Dim lngDias As Integer = DateDiff(DateInterval.Day, Now(), CDate(fecha))
            If lngDias = 0 Then
                f_strVigencia = "La cotización vence mañana (" & Format(CDate(fecha), "dd/MM/yyyy") & ")."
            Else
                f_strVigencia = "La cotización tiene una vigencia de " & lngDias & " día" & If(lngDias > 1, "s", "") & " más, vence el (" & Format(CDate(fecha), "dd/MM/yyyy") & ")."
            End If
        End If
    End Function

    ''' <summary>
    ''' Follows the same flow as BuscarFactura, but against the quotation tables. There is no state
    ''' filter on the header, the validity message goes to stbX, and no cost column is loaded.
    ''' </summary>
    Private Sub BuscarCotizacion(strCotizacion As String)
        '*************************************************************************************
        'Descripción:    Busca los detalles de la cotización
        '************************************************************************************
        Dim strSelect As String
        Dim I As Integer = 0
        Dim dttDatos As DataTable
        Dim strFiltroTercero As String = ""
        Dim intFormaPago As Integer = 0

        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        Application.DoEvents()

        Limpiar_Objeto()

        If strCotizacion.ToString.Trim = "" Then Exit Sub

        ' ENCABEZADO DE LA REMISIÓN
        strSelect = "SELECT alm_cotizacion_encabezado.num_cotizacion, alm_cotizacion_encabezado.fec_cotizacion, " &
                    "alm_cotizacion_encabezado.vig_cotizacion, alm_cotizacion_encabezado.cod_ter_cliente, " &
                    "alm_cotizacion_encabezado.cod_ter_vendedor, alm_cotizacion_encabezado.for_pago, " &
                    "alm_cotizacion_encabezado.dia_credito, alm_cotizacion_encabezado.tie_entrega, " &
                    "alm_cotizacion_encabezado.det_cotizacion, alm_cotizacion_encabezado.obs_tiempo_entrega, " &
                    "cliente.nit_ter, cliente.nom_ter, vendedor.nit_ter AS NitVendedor, " &
                    "vendedor.nom_ter AS NomVendedor, alm_cotizacion_detalle.cod_articulo, " &
                    "alm_cotizacion_detalle.can_articulo, alm_cotizacion_detalle.val_articulo, " &
                    "alm_cotizacion_detalle.iva_articulo, alm_cotizacion_detalle.des_articulo, " &
                    "alm_cotizacion_detalle.descripcion, alm_cotizacion_detalle.est_cotizacion, " &
                    "alm_articulo.nom_articulo, alm_articulo.pre_articulo, alm_articulo.can_articulo AS existencias " &
                    "FROM tercero AS cliente INNER JOIN alm_cotizacion_encabezado ON " &
                    "cliente.cod_ter = alm_cotizacion_encabezado.cod_ter_cliente INNER JOIN " &
                    "tercero AS vendedor ON alm_cotizacion_encabezado.cod_ter_vendedor = vendedor.cod_ter " &
                    "INNER JOIN alm_cotizacion_detalle ON alm_cotizacion_encabezado.num_cotizacion = " &
                    "alm_cotizacion_detalle.num_cotizacion INNER JOIN alm_articulo ON " &
                    "alm_cotizacion_detalle.cod_articulo = alm_articulo.cod_articulo " &
                    "WHERE (alm_cotizacion_encabezado.num_cotizacion = '" & Replace(strCotizacion, "'", "''") & "')"

        ' One row per quotation detail line, joined with the client, the seller and the current
        ' article data.
        dttDatos = SqlS.f_dtDataTable(strSelect, g_strConexion)


        If dttDatos.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(dttDatos.Rows.Count, 0)
        pgb.Maximum = dttDatos.Rows.Count

        With dttDatos.Rows(0)
            txtNumeroCotizacion.Text = .Item("num_cotizacion")
            mskFecha.Text = Format(.Item("fec_cotizacion"), "dd/MM/yyyy")
            ' The validity message uses mskFecha, which must already hold the quotation date
            ' written just above.
            stbX.Text = f_strVigencia(.Item("vig_cotizacion"))
            txtIdentificacionCliente.Text = .Item("nit_ter")
            BuscarTercero(.Item("nit_ter"), txtCliente)
            txtIdentificacionCliente.Tag = .Item("cod_ter_cliente")
            txtIdentificacionElabora.Tag = .Item("cod_ter_vendedor")
            ' The lower-case key finds the NitVendedor alias through DataRow's case-insensitive
            ' column lookup.
            txtIdentificacionElabora.Text = .Item("nitvendedor")
            BuscarTercero(.Item("nitvendedor"), txtElabora)
            txtObservacion.Text = .Item("det_cotizacion")

            ' Here the payment form is upper-cased before comparing, and both radio buttons are
            ' set explicitly.
            If .Item("for_pago").ToString.ToUpper = "R" Then
                rbtFormaPagoCredito.Checked = True
                rbtFormaPagoContado.Checked = False
            Else
                rbtFormaPagoContado.Checked = True
                rbtFormaPagoCredito.Checked = False

            End If

            txtDiaPago.Text = .Item("dia_credito")
            txtDiaEntrega.Text = .Item("tie_entrega")
            txtObservacionTiempoEntrega.Text = .Item("obs_tiempo_entrega")
        End With


        For I = 0 To dttDatos.Rows.Count - 1
            dgvDatos.Rows.Add()

            With dgvDatos.Rows(dgvDatos.RowCount - 1)
                .Cells("remisionar").Value = True
                .Cells("remisionar").ReadOnly = False
                .Cells("can_atendida").ReadOnly = False
                .Cells("cod_articulo").Value = dttDatos.Rows(I)("cod_articulo")
                .Cells("btnSeleccionarArticulo").Value = "..."
                .Cells("nom_articulo").Value = dttDatos.Rows(I)("nom_articulo")
                .Cells("descripcion").Value = dttDatos.Rows(I)("descripcion")

                If dttDatos.Rows(I)("existencias") = 0 Then
                    .Cells("existencias").Style.ForeColor = Color.Red
                End If

                .Cells("existencias").Value = dttDatos.Rows(I)("existencias")

                .Cells("val_articulo").Value = dttDatos.Rows(I)("pre_articulo")
                ' As with invoices, val_articulo takes the catalogue price and val_cotizado takes
                ' the price stored on the quotation line.
                .Cells("val_cotizado").Value = dttDatos.Rows(I)("val_articulo")
                .Cells("can_articulo").Value = dttDatos.Rows(I)("can_articulo")
                .Cells("iva_articulo").Value = dttDatos.Rows(I)("iva_articulo")
                .Cells("por_descuento").Value = dttDatos.Rows(I)("des_articulo")
                ' Attended quantity and balance are keyed by the quotation number instead of an
                ' invoice number.
                .Cells("can_atendida").Value = f_dblcan_articuloAtendida(txtNumeroCotizacion.Text, dttDatos.Rows(I)("cod_articulo"))
                .Cells("saldo").Value = f_dblSaldo(txtNumeroCotizacion.Text, dttDatos.Rows(I)("cod_articulo"))

                ' Fully attended lines with zero balance are locked, using the same rule as for
                ' invoices.
                If pg.f_Val(.Cells("can_articulo").Value) = pg.f_Val(.Cells("can_atendida").Value) And
                    pg.f_Val(.Cells("saldo").Value) = 0.0# Then
                    .Cells("remisionar").Value = False
                    .Cells("remisionar").ReadOnly = True
                    .Cells("can_atendida").ReadOnly = True
                End If

            End With
            ColoreaCelda(I)
            Calculos(I)
            pgb.Value = I
        Next

        pgb.Value = 0

        ' Totals are computed once, after every row has been filled and passed through Calculos.
        CalcularTotal()

    End Sub

End Class
