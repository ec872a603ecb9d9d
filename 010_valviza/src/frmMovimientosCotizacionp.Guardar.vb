' Handles the line arithmetic, validation, saving and toolbar state of a quotation form built on
' the dgvDatos grid. Calculos runs the per-row calculations in a fixed order and can then refresh
' the footer totals through CalcularTotal. The menu handlers move the form between the states that
' ActDesMenus knows (N, B, M and G/C). The shared m_blnEditando flag, set by Nuevo or Modificar,
' decides whether GuardarRegistro inserts a new header with a fresh number or updates an existing
' one and replaces its detail lines. Every write of one save goes through the single transaction
' g_Tran on cn.
Partial Public Class frmMovimientosCotizacionp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets a row's subtotaliva to subtotal minus descuento plus iva. A row without an article code
    ''' gets "0" and stops there. Blank descuento or iva cells are defaulted to "0" first so the sum
    ''' has numbers to work with. Example: subtotal 600, descuento 60 and iva 91.2 give 631.2.
    ''' </summary>
    Private Sub CalculaSubtotalIVA(intRow As Integer)
        With dgvDatos
            'ASIGNAR VALORES

            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing = True Then
                .Rows(m_intRow).Cells("subtotaliva").Value = "0"
                Exit Sub
            Else
                If .Rows(intRow).Cells("cod_articulo").Value = "" Then
                    .Rows(m_intRow).Cells("subtotaliva").Value = "0"
                    Exit Sub
                End If
            End If

            If .Rows(intRow).Cells("descuento").Value Is Nothing = True Then
                .Rows(m_intRow).Cells("descuento").Value = "0"
            Else
                If .Rows(intRow).Cells("descuento").Value.ToString = "" Then
                    .Rows(m_intRow).Cells("descuento").Value = "0"
                End If
            End If

            If .Rows(intRow).Cells("iva").Value Is Nothing = True Then
                .Rows(m_intRow).Cells("iva").Value = "0"
            Else
                If .Rows(intRow).Cells("iva").Value.ToString = "" Then
                    .Rows(m_intRow).Cells("iva").Value = "0"
                End If
            End If


            ' This depends on the call order in Calculos: descuento must already hold the result
            ' of CalculaDescuentos for this row.
            .Rows(intRow).Cells("subtotaliva").Value = (f_Val(.Rows(intRow).Cells("subtotal").Value) - .Rows(intRow).Cells("descuento").Value) + f_Val(.Rows(intRow).Cells("iva").Value)

        End With
    End Sub
    ''' <summary>
    ''' Derives a row's money discount from its percentage: quantity times quoted price times
    ''' por_descuento/100. Example: 3 units at 200 with 10 gives 600 × 0.10 = 60 in descuento. With
    ''' no article code the percentage is reset to "0" and descuento is left as it was.
    ''' </summary>
    Private Sub CalculaDescuentos(intRow As Integer)
        'INICIALIZAR VARIABLES
        Dim dblPorcentaje As Double = 0
        Dim intCantidad As Integer = 0
        Dim dblValor As Double = 0
        Dim dblSubtotal As Double = 0

        With dgvDatos
            'ASIGNAR VALORES A LAS VARIABLES
            If .Rows(intRow).Cells("cod_articulo").Value Is Nothing = True Then
                .Rows(m_intRow).Cells("por_descuento").Value = "0"
                Exit Sub
            Else
                If .Rows(intRow).Cells("cod_articulo").Value = "" Then
                    .Rows(m_intRow).Cells("por_descuento").Value = "0"
                    Exit Sub
                End If
            End If

            ' A blank percentage is written back as "0", so the cell shows a number and f_Val
            ' reads zero.
            If .Rows(intRow).Cells("por_descuento").Value Is Nothing = True Then
                .Rows(intRow).Cells("por_descuento").Value = "0"
            Else
                If .Rows(intRow).Cells("por_descuento").Value.ToString = "" Then
                    .Rows(intRow).Cells("por_descuento").Value = "0"
                End If
            End If

            dblPorcentaje = f_Val(.Rows(intRow).Cells("por_descuento").Value) / 100
            ' The quantity is held in an Integer, so a fractional quantity is rounded to a whole
            ' number before the multiplication.
            intCantidad = f_Val(.Rows(intRow).Cells("can_articulo").Value)
            dblValor = f_Val(.Rows(intRow).Cells("val_cotizado").Value)

            dblSubtotal = intCantidad * dblValor

            .Rows(intRow).Cells("descuento").Value = dblSubtotal * dblPorcentaje

        End With
    End Sub
    ''' <summary>
    ''' Sums the subtotal, descuento and iva columns over every grid row and writes the footer
    ''' boxes. The total is subtotal + IVA − discount, e.g. 1000 + 190 − 50 = 1140.
    ''' </summary>
    Private Sub CalcularTotal()
        'INICIALIZAR VARIABLES
        Dim intFila As Integer = 0
        Dim dblSubtotal As Double = 0
        Dim dblTotalDescuento As Double = 0
        Dim dblTotalIVA As Double = 0
        Dim dblTotal As Double = 0
        Dim dblSubtotalCosto As Double = 0

        With dgvDatos
            For intFila = 0 To .RowCount - 1
                dblSubtotal = f_Val(dblSubtotal) + f_Val(.Rows(intFila).Cells("subtotal").Value)
                dblTotalDescuento = f_Val(dblTotalDescuento) + f_Val(.Rows(intFila).Cells("descuento").Value)
                dblTotalIVA = f_Val(dblTotalIVA) + f_Val(.Rows(intFila).Cells("iva").Value)
                dblSubtotalCosto = f_Val(dblSubtotalCosto) + f_Val(.Rows(intFila).Cells("subtotalcosto").Value)
            Next

            ' The "n2" format shows two decimals with the current culture's group separator.
            txtSubTotal.Text = Format(dblSubtotal, "n2")
            txtTotalDescuento.Text = Format(dblTotalDescuento, "n2")
            txtTotalIVA.Text = Format(dblTotalIVA, "n2")
            txtTotal.Text = Format(dblSubtotal + dblTotalIVA - dblTotalDescuento, "n2")


        End With
    End Sub
    ''' <summary>
    ''' Runs the row steps in dependency order, so the discount and VAT exist before the combined
    ''' subtotals use them. Passing False skips the footer refresh and leaves the totals boxes as
    ''' they were.
    ''' </summary>
    Private Sub Calculos(ByVal intRow As Integer, Optional blnCalculaTotal As Boolean = True)

        CalculaSubtotal(intRow)
        CalculaDescuentos(intRow)
        CalculaIVA(intRow)
        CalculaSubtotalDescuentos(intRow)
        CalculaSubtotalIVA(intRow)

        If blnCalculaTotal = True Then CalcularTotal()
    End Sub
    ''' <summary>
    ''' Looks up a third party by nit_ter, putting nom_ter in sender.Text and cod_ter in sender.Tag.
    ''' sender is late-bound, so any control with Text and Tag works. Both are cleared first, so an
    ''' empty code or no match leaves the control blank. Exceptions go to f_blnError with an empty
    ''' message and are not rethrown.
    ''' </summary>
    Friend Sub BuscarTercero(ByVal strCodigo As String, ByVal sender As Object)
        Try
            sender.text = ""
            sender.tag = ""
            If strCodigo.Length = 0 Then Exit Sub
            ' The code is quote-doubled by EscaparTextoSQL before it is placed inside the literal.
            Dim strSQL As String = "SELECT cod_ter, nit_ter, nom_ter FROM tercero WHERE nit_ter='" & EscaparTextoSQL(strCodigo) & "'"
            With f_dtDataTable(strSQL, g_strConexion)
                If .Rows.Count > 0 Then
                    ' If several rows share the same nit_ter, only the first one returned is used.
                    sender.Tag = .Rows(0)("cod_ter")
                    sender.Text = .Rows(0)("nom_ter")
                End If
            End With
        Catch ex As Exception
            f_blnError("")
        End Try
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a '...' SQL literal. Convert.ToString
    ''' turns Nothing into an empty string.
    ''' </summary>
    Private Function EscaparTextoSQL(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Checks whether the article code in row m_intRow already appears in another row, comparing
    ''' without regard to case. On a match it tells the user, moves the current cell to that other
    ''' row and returns True. An empty grid or an empty code leaves through Exit Function with the
    ''' default False.
    ''' </summary>
    Private Function BuscarArticuloAsignado() As Boolean
        'INICIALIZAR VARIABLES
        Dim intFila As Integer = 0
        With dgvDatos
            If .RowCount = 0 Then Exit Function

            'BUSCAR ARTICULO EN LISTA
            If .Rows(m_intRow).Cells("cod_articulo").Value Is Nothing = True Then Exit Function
            If .Rows(m_intRow).Cells("cod_articulo").Value.ToString = "" Then Exit Function
            For intFila = 0 To .RowCount - 1
                If intFila <> m_intRow Then
                    If .Rows(intFila).Cells("cod_articulo").Value Is Nothing = False Then
                        If .Rows(intFila).Cells("cod_articulo").Value.ToString.ToLower = .Rows(m_intRow).Cells("cod_articulo").Value.ToString.ToLower Then
                            MessageBox.Show("El artículo ya fue asignado en la grilla de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            .Rows(intFila).Cells("cod_articulo").Selected = True
                            ' Setting CurrentCell is what moves the grid's editing cursor;
                            ' Selected alone only highlights the cell.
                            .CurrentCell = .Rows(intFila).Cells("cod_articulo") 'CLAVE PARA ACTIVAR DATAGRID
                            Return True
                        End If
                    End If
                End If
            Next
        End With
        Return False
    End Function
    ''' <summary>
    ''' Toggles each menu item together with its matching toolbar button in ts. N (new entry)
    ''' unlocks editing and Guardar. B (after a search) locks the form and allows Modificar and
    ''' Imprimir only when articles exist. G and C (saved or cancelled) lock editing and reopen
    ''' Nuevo and Buscar. M unlocks editing and Guardar. Any other code changes nothing.
    ''' </summary>
    Private Sub ActDesMenus(Optional ByVal strAccion As String = "N")
        Dim blnEstado As Boolean = False
        Select Case strAccion.ToUpper
            Case "N", "B"
                blnEstado = False
                tsmNuevo.Enabled = blnEstado
                ts.Items("tsbnuevo").Enabled = blnEstado
                tsmGuardar.Enabled = Not blnEstado
                ts.Items("tsbguardar").Enabled = Not blnEstado
                tsmModificar.Enabled = blnEstado
                ts.Items("tsbmodificar").Enabled = blnEstado
                tsmBuscar.Enabled = blnEstado
                ts.Items("tsbbuscar").Enabled = blnEstado
                tsmBuscarCotizacion.Enabled = Not (blnEstado)
                ts.Items("tsbBuscarCotizacion").Enabled = Not (blnEstado)
                tsmImprimir.Enabled = blnEstado
                ts.Items("tsbimprimir").Enabled = blnEstado
                grpEncabezado.Enabled = Not blnEstado
                dgvDatos.Enabled = Not blnEstado
                pnlPie.Enabled = Not blnEstado
                ' B starts from the N settings above and then overrides them, so a loaded
                ' quotation is shown read-only.
                If strAccion.ToUpper = "B" Then
                    tsmBuscar.Enabled = True
                    ts.Items("tsbbuscar").Enabled = True

                    tsmBuscarCotizacion.Enabled = False
                    ts.Items("tsbBuscarCotizacion").Enabled = False

                    tsmGuardar.Enabled = False
                    ts.Items("tsbguardar").Enabled = False

                    grpEncabezado.Enabled = False
                    dgvDatos.Enabled = False
                    pnlPie.Enabled = False
                    ' A RowCount above one means at least one article besides the blank entry row,
                    ' the same reading f_blnDatosCorrectos uses.
                    tsmModificar.Enabled = dgvDatos.RowCount > 1
                    ts.Items("tsbmodificar").Enabled = dgvDatos.RowCount > 1
                    tsmImprimir.Enabled = dgvDatos.RowCount > 1
                    ts.Items("tsbimprimir").Enabled = dgvDatos.RowCount > 1
                End If
            Case "G", "C"
                blnEstado = True
                tsmNuevo.Enabled = blnEstado
                ts.Items("tsbnuevo").Enabled = blnEstado
                tsmGuardar.Enabled = Not blnEstado
                ts.Items("tsbguardar").Enabled = Not blnEstado
                tsmModificar.Enabled = Not blnEstado
                ts.Items("tsbmodificar").Enabled = Not blnEstado
                tsmBuscar.Enabled = blnEstado
                ts.Items("tsbbuscar").Enabled = blnEstado
                tsmBuscarCotizacion.Enabled = Not (blnEstado)
                ts.Items("tsbBuscarCotizacion").Enabled = Not (blnEstado)
                tsmImprimir.Enabled = dgvDatos.RowCount > 1
                ts.Items("tsbimprimir").Enabled = dgvDatos.RowCount > 1
                grpEncabezado.Enabled = Not blnEstado
                dgvDatos.Enabled = Not blnEstado
                pnlPie.Enabled = Not blnEstado
            ' M leaves Nuevo, Imprimir and the quotation-search buttons as the previous state set
            ' them.
            Case "M"
                blnEstado = True
                tsmGuardar.Enabled = blnEstado
                ts.Items("tsbguardar").Enabled = blnEstado
                tsmBuscar.Enabled = Not blnEstado
                ts.Items("tsbbuscar").Enabled = Not blnEstado
                tsmModificar.Enabled = Not blnEstado
                ts.Items("tsbmodificar").Enabled = Not blnEstado
                grpEncabezado.Enabled = blnEstado
                dgvDatos.Enabled = blnEstado
                pnlPie.Enabled = blnEstado
        End Select

    End Sub
    ''' <summary>
    ''' Validates the header and the grid in a fixed order. It stops at the first problem, showing a
    ''' message and focusing the control to correct. Any early exit returns the default False; True
    ''' comes only after every check passes.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        'INICIALIZAR VARIABLES
        Dim blnDatos As Boolean = False
        Dim intFila As Integer = 0

        'VERIFICAR DATOS

        If rbtFormaPagoContado.Checked Then txtDiaPago.Text = "0"

        If f_blnFechaCorrecta(mskFecha, True) = False Then
            Exit Function
        End If

        If txtVigencia.Text = "" Then
            MessageBox.Show("Debe ingresar la vigencia.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtVigencia.Focus()
            Exit Function
        End If

        ' The client name box is filled by BuscarTercero, so an unresolved identification leaves
        ' it empty and fails here. Focus goes to the identification box where the code is typed.
        If txtCliente.Text = "" Then
            MessageBox.Show("Debe ingresar el cliente.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtIdentificacionCliente.Focus()
            Exit Function
        End If

        If txtElabora.Text = "" Then
            MessageBox.Show("Debe ingresar el vendedor.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtIdentificacionElabora.Focus()
            Exit Function
        End If

        If rbtFormaPagoCredito.Checked = True And txtDiaPago.Text = "" Then
            MessageBox.Show("Debe ingresar los días para el crédito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDiaPago.Focus()
            Exit Function
        End If

        ' A single row means only the blank entry row is present.
        If dgvDatos.RowCount = 1 Then
            MessageBox.Show("Debe ingresar por lo menos un artículo a cotizar.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            dgvDatos.Focus()
            dgvDatos.Rows((0)).Cells("cod_articulo").Selected = True
            dgvDatos.CurrentCell = dgvDatos.Rows((0)).Cells("cod_articulo")
            Exit Function
        End If

        'VALIDAR GRILLA DETALLE
        With dgvDatos
            ' The loop stops at RowCount − 2 to skip that trailing blank row. Any quantity that
            ' f_Val reads as 0 is rejected.
            For intFila = 0 To .RowCount - 2
                If f_Val(.Rows(intFila).Cells("can_articulo").Value) = 0 Then
                    MessageBox.Show("Debe ingresar la can_articulo del articulo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    dgvDatos.Focus()
                    .Rows(intFila).Cells("can_articulo").Selected = True
                    .CurrentCell = .Rows(intFila).Cells("can_articulo")
                    Exit Function
                End If

            Next intFila
        End With

        blnDatos = True
        Return blnDatos
    End Function
    ''' <summary>
    ''' Saves the quotation in one transaction on cn. A new quotation takes its number from
    ''' f_strMaximoMas1, inserts the header with state "S" and increments num_cotizacion in
    ''' alm_configuracion. An edit updates the header and deletes all existing detail lines. Either
    ''' way every filled grid row is then inserted as a detail line, so the stored detail mirrors
    ''' the grid. Any exception rolls back and is rethrown.
    ''' </summary>
    Private Sub GuardarRegistro()
        'INICIALIZAR VARIABLES
        Dim blnAfecta As Boolean = True
        Dim strInsertSQL As String = ""
        Dim intFila As Integer = 0
        ' The transaction starts before the Try, so if BeginTransaction itself fails, neither
        ' Rollback nor Dispose runs.
        g_Tran = cn.BeginTransaction
        Try

        Select Case m_blnEditando
            Case False 'INSERTAR

                ' Reading the number and incrementing the counter both use g_Tran, so they commit
                ' or roll back together.
                txtNumeroCotizacion.Text = f_strMaximoMas1("alm_configuracion", "num_cotizacion", cn, g_Tran)
                '   AFECTAR CONTABILIDAD
                If m_strTipoEgresoAfectaContabilidad = "S" Then
                    Call LlenarGrillaContabilidad()

                    Call AfectarContabilidad()
                End If

                strInsertSQL = "INSERT INTO alm_cotizacion_encabezado(" &
                    "num_cotizacion, " &
                    "fec_cotizacion, " &
                    "vig_cotizacion, " &
                    "cod_ter_cliente, " &
                    "cod_ter_vendedor, " &
                    "for_pago, " &
                    "dia_credito, " &
                    "tie_entrega, " &
                    "det_cotizacion, " &
                    "ide_usuario, " &
                    "obs_tiempo_entrega, " &
                    "est_cotizacion) " &
                    "VALUES('" & EscaparTextoSQL(txtNumeroCotizacion.Text) & "','" & f_dtmFecha(mskFecha, False) & "','" & EscaparTextoSQL(txtVigencia.Text) & "','" &
                    EscaparTextoSQL(txtCliente.Tag) & "','" &
                    EscaparTextoSQL(txtElabora.Tag) & "','" &
                    If(rbtFormaPagoContado.Checked = True, "C", "R") & "','" &
                    EscaparTextoSQL(txtDiaPago.Text) & "','" &
                    EscaparTextoSQL(txtDiaEntrega.Text) & "','" &
                    EscaparTextoSQL(txtObservacion.Text) & "','" &
                    g_intIdeUsuario & "','" &
                    EscaparTextoSQL(txtObservacionTiempoEntrega.Text) & "','" &
                    "S" & "')"

                f_intSQL(strInsertSQL, cn, g_Tran)
                ' No WHERE clause, so every row of alm_configuracion is incremented.
                strInsertSQL = "UPDATE alm_configuracion SET num_cotizacion = num_cotizacion + 1"
                f_intSQL(strInsertSQL, cn, g_Tran)
            Case True 'EDITAR
                strInsertSQL = "UPDATE alm_cotizacion_encabezado SET " &
                    "fec_cotizacion ='" & f_dtmFecha(mskFecha, False) & "'," &
                    "vig_cotizacion ='" & EscaparTextoSQL(txtVigencia.Text) & "'," &
                    "cod_ter_cliente ='" & EscaparTextoSQL(txtCliente.Tag) & "'," &
                    "cod_ter_vendedor='" & EscaparTextoSQL(txtElabora.Tag) & "'," &
                    "for_pago='" & If(rbtFormaPagoContado.Checked = True, "C", "R") & "'," &
                    "dia_credito='" & EscaparTextoSQL(txtDiaPago.Text) & "'," &
                    "tie_entrega='" & EscaparTextoSQL(txtDiaEntrega.Text) & "'," &
                    "det_cotizacion='" & EscaparTextoSQL(txtObservacion.Text) & "'," &
                    "obs_tiempo_entrega='" & EscaparTextoSQL(txtObservacionTiempoEntrega.Text) & "' " &
                    "WHERE num_cotizacion ='" & EscaparTextoSQL(txtNumeroCotizacion.Text) & "'"

                f_intSQL(strInsertSQL, cn, g_Tran)

                If m_blnEditando = True Then 'EDITAR
                    'ELIMINAR DETALLE ANTERIOR DE SALIDAS
                    strInsertSQL = "DELETE FROM alm_cotizacion_detalle WHERE num_cotizacion ='" & EscaparTextoSQL(txtNumeroCotizacion.Text) & "'"
                    f_intSQL(strInsertSQL, cn, g_Tran)
                End If
        End Select
        'GRABAR DETALLE DE LA COTIZACION
        With dgvDatos
            ' The bar's maximum is RowCount, its value steps through each row index, and it is
            ' reset to 0 afterwards.
            pgb.Maximum = .RowCount
            pgb.Value = 0
            For intFila = 0 To .RowCount - 1
                'AGREGAR DATOS DE SALIDA DETALLE
                If .Rows(intFila).IsNewRow = False Then
                    ' The blank entry row and rows without an article name are skipped.
                    ' val_cotizado, iva_articulo and por_descuento pass through f_Str, and every
                    ' value is written as quoted text.
                    If Not .Rows(intFila).Cells("nom_articulo").Value Is Nothing Then
                        If .Rows(intFila).Cells("nom_articulo").Value <> "" Then
                            strInsertSQL = "INSERT INTO alm_cotizacion_detalle(" &
                                    "num_cotizacion, " &
                                    "cod_Articulo, " &
                                    "can_articulo, " &
                                    "val_articulo, " &
                                    "iva_articulo, " &
                                    "des_articulo, " &
                                    "descripcion) " &
                                      "VALUES('" & EscaparTextoSQL(txtNumeroCotizacion.Text) & "','" &
                                      EscaparTextoSQL(.Rows(intFila).Cells("cod_articulo").Value) & "','" &
                                      EscaparTextoSQL(.Rows(intFila).Cells("can_articulo").Value) & "','" &
                                      EscaparTextoSQL(f_Str(.Rows(intFila).Cells("val_cotizado").Value)) & "','" &
                                      EscaparTextoSQL(f_Str(.Rows(intFila).Cells("iva_articulo").Value)) & "','" &
                                      EscaparTextoSQL(f_Str(.Rows(intFila).Cells("por_descuento").Value)) & "','" &
                                      EscaparTextoSQL(.Rows(intFila).Cells("descripcion").Value) &
                                      "')"
                            f_intSQL(strInsertSQL, cn, g_Tran)

                        End If
                    End If
                End If
                pgb.Value = intFila
            Next intFila
            pgb.Value = 0
        End With

        ' Commit runs only after every statement succeeds. Otherwise Catch rolls back and
        ' rethrows, and Finally disposes the transaction in both cases.
        g_Tran.Commit()
        Catch
            g_Tran.Rollback()
            Throw
        Finally
            g_Tran.Dispose()
        End Try
        ' Reached only after Commit, since any failure has already been rethrown.
        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ActDesMenus("C")
    End Sub
    ''' <summary>
    ''' Needs insert permission. Clears m_blnEditando so the next save inserts, sets today's date as
    ''' dd/MM/yyyy and enters the N state. It also turns Cerrar into Cancelar with the "prohibido"
    ''' image. If the user then lacks select permission, the form is disposed.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim clsPermiso As clsPermiso = f_ActBarra(f_Permiso("Insertar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro)
        If clsPermiso.PermisoInsert = True Then
            m_blnEditando = False
            mskFecha.Text = Format(Now, "dd/MM/yyyy")

            ActDesMenus("N")
            tsmCerrar.Text = "Cancelar"
            ts.Items("tsbcerrar").Text = "Cancelar"
            ts.Items("tsbcerrar").Image = mdisysfacturacion.img.Images("prohibido")

            mskFecha.Focus()

            'PERMISO AL SELECCIONAR
            clsPermiso = f_ActBarra(f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro)
            If clsPermiso.PermisoSelect = False Then Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Closes mdisysfacturacion, the same object whose image list supplies the toolbar icons,
    ''' rather than only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdisysfacturacion.Close()
    End Sub

    ''' <summary>
    ''' A disabled Nuevo means the form is in the N or B state, so the button acts as Cancelar: it
    ''' returns to C and restores the Cerrar caption and image. Otherwise it closes the form.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        If tsmNuevo.Enabled = False Then
            ActDesMenus("C")
            tsmCerrar.Text = "Cerrar"
            ts.Items("tsbcerrar").Text = "Cerrar"
            ts.Items("tsbcerrar").Image = mdisysfacturacion.img.Images("cerrar")
        Else
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Validates first, then asks for confirmation, then saves. An exception rethrown by
    ''' GuardarRegistro leaves this handler before the menus are reset. G repeats the setup that C
    ''' already applied at the end of GuardarRegistro, since both share one branch.
    ''' </summary>
    Private Sub tsmGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGuardar.Click
        If f_blnDatosCorrectos() = True Then
            If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                Exit Sub
            End If
            Call GuardarRegistro()
            ActDesMenus("G")
            tsmCerrar.Text = "Cerrar"
            ts.Items("tsbcerrar").Text = "Cerrar"
            ts.Items("tsbcerrar").Image = mdisysfacturacion.img.Images("cerrar")

            'PERMISO AL SELECCIONAR
            Dim clsPermiso As clsPermiso = f_ActBarra(f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro)
            If clsPermiso.PermisoSelect = False Then Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Needs update permission. Sets m_blnEditando so the next save updates the header and replaces
    ''' the detail lines. The caption becomes Cancelar while the toolbar image is left unchanged.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim clsPermiso As clsPermiso = f_ActBarra(f_Permiso("Actualizar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro)
        If clsPermiso.PermisoUpdate = True Then

            m_blnEditando = True
            ActDesMenus("M")
            tsmCerrar.Text = "Cancelar"
            ts.Items("tsbcerrar").Text = "Cancelar"
            Dim strError As String = ""
            f_blnError(strError)
        End If
    End Sub
    ''' <summary>
    ''' Asks for the number through InputBox, which returns an empty string on cancel, hands it to
    ''' BuscarCotizacion and then shows the read-only B state. Select permission is checked again
    ''' afterwards, and the form closes without it.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        Dim clsPermiso As clsPermiso = f_ActBarra(f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro)
        If clsPermiso.PermisoSelect = False Then Exit Sub

        Dim strNumero As String = ""

        strNumero = InputBox("Ingrese el número de la cotización.", "Cotización")
        Call BuscarCotizacion(strNumero)
        ActDesMenus("B")

        'PERMISO AL SELECCIONAR
        clsPermiso = f_ActBarra(f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro)
        If clsPermiso.PermisoSelect = False Then Me.Close()

    End Sub
End Class
