' Validates and stores a remission (remisión) built from the article grid, which can be linked to
' a quote or to an invoice, and runs the toolbar actions around it. Saving calls
' f_blnDatosCorrectos, asks for confirmation, then GuardarRegistro writes the header, the checked
' detail lines and, when g_strDescargarInventario is "S", kardex entries and stock updates, all on
' cn inside the g_Tran transaction. Which of txtNumeroCotizacion and txtNumeroFactura is enabled
' picks the header column that the balance and attended-quantity queries filter on. The index of
' cboTipoRemision sets both how many grid rows are validated and the movement letter stored. The
' new, save, modify and search handlers first check permissions through f_Permiso and f_ActBarra,
' then switch menu state with ActDesMenus.
Partial Public Class frmMovimientosRemision
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after every header check and every per-row check passes. Each failure
    ''' shows a message and focuses the offending control or cell, so the first problem found stops
    ''' validation. It may also change the grid on the way: it unchecks lines that are already fully
    ''' delivered, writes refreshed stock into "existencias", or resets "can_atendida" to "0".
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Const intRemisionCotizacion As Integer = 2
        Const intRemisionFactura As Integer = 1
        Dim intRow As Integer
        Dim intCanArticuloCotizada As Double
        ' The subtraction offset for the row loops below. It is 2 for type index 0 and 1 for
        ' indexes 1 and 2.
        Dim intTotalArt As Integer = intRemisionCotizacion
        Dim intExistencias As Integer

        f_blnDatosCorrectos = False

        ' An empty delivery-days box is turned into "0" before any check, so it never blocks the
        ' save.
        If txtDiaEntrega.Text = "" Then txtDiaEntrega.Text = "0"

        'verificar que sea una fecha correcta
        If f_blnFechaCorrecta(mskFecha, True) = False Then
            Exit Function
        ElseIf txtCliente.Text = "" Then
            MessageBox.Show("Debe ingresar el cliente.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtIdentificacionCliente.Focus()
        ElseIf txtElabora.Text = "" Then
            MessageBox.Show("Debe ingresar el vendedor.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtIdentificacionElabora.Focus()
        ElseIf rbtFormaPagoCredito.Checked And txtDiaPago.Text = "" Then
            MessageBox.Show("Debe ingresar los días para el crédito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDiaPago.Focus()

        ElseIf dgvDatos.RowCount = 0 Then
            MessageBox.Show("Debe ingresar por lo menos un artículo a facturar.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            dgvDatos.Focus()
        ElseIf cboTipoRemision.SelectedIndex = -1 Then
            MessageBox.Show("Debe seleccionar el tipo de movimiento.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboTipoRemision.Focus()
        Else

            With dgvDatos
                ' Index 0 makes the loops stop at RowCount-2, which leaves the last grid row out.
                ' Indexes 1 and 2 scan through RowCount-1, which covers every row.
                Select Case cboTipoRemision.SelectedIndex
                    Case 0
                        intTotalArt = intRemisionCotizacion
                    Case 1, 2
                        intTotalArt = intRemisionFactura
                End Select

                Dim rta As Integer

                rta = 0
                ' Counts unchecked lines in the scanned range; the count is then compared with the
                ' number of rows scanned.
                For intRow = 0 To .RowCount - intTotalArt
                    If .Item("remisionar", intRow).Value = False Then
                        rta = rta + 1
                    End If
                Next

                ' Example: a grid with 5 rows and type index 0 scans rows 0 to 3. If all four are
                ' unchecked, rta is 4, which equals 5-2+1, so the "nothing selected" message is
                ' shown.
                If rta = .RowCount - intTotalArt + 1 Then
                    MessageBox.Show("No se ha seleccionado ningún artículo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Function
                Else
                    For intRow = 0 To .RowCount - intTotalArt
                        ' A zero attended quantity is rejected on every scanned row, whether or
                        ' not that row is checked for remission.
                        If f_Val(.Rows(intRow).Cells("can_atendida").Value) = 0 Then
                            MessageBox.Show("Debe ingresar la can_articulo del artículo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            dgvDatos.Focus()
                            .Rows(intRow).Cells("can_atendida").Selected = True
                            .CurrentCell = .Rows(intRow).Cells("can_atendida")
                            Exit Function
                        ElseIf f_Val(.Rows(intRow).Cells("can_articulo").Value) = f_Val(.Rows(intRow).Cells("can_atendida").Value) And f_Val(.Rows(intRow).Cells("saldo").Value) = 0 Then
                            ' The line is fully attended and has no balance. It is unchecked, so
                            ' the save skips it, when the stored attended total for the
                            ' source quote or invoice equals its ordered quantity.
                            If f_dblcan_articuloAtendida(If(txtNumeroCotizacion.Enabled, txtNumeroCotizacion.Text, txtNumeroFactura.Text), .Rows(intRow).Cells("cod_articulo").Value) = f_Val(.Rows(intRow).Cells("can_articulo").Value) Then
                                .Rows(intRow).Cells("remisionar").Value = False
                            End If
                        End If

                        ' The stock check runs only when g_strDescargarInventario is "N", and then
                        ' only for checked rows.
                        If g_strDescargarInventario.ToUpper = "N" Then
                            If Convert.ToBoolean(.Rows(intRow).Cells("remisionar").Value) = True Then
                                ' Reads the current stock from alm_articulo at save time, so
                                ' changes made since the grid was loaded are caught. CInt rounds
                                ' the stored quantity to a whole number.
                                intExistencias = CInt(f_Val(f_strCampo("alm_articulo", "can_articulo", "cod_articulo='" & f_strTextoSql(.Rows(intRow).Cells("cod_articulo").Value) & "'", g_strConexion)))

                                If intExistencias < f_Val(.Rows(intRow).Cells("can_atendida").Value) Then
                                    MessageBox.Show("Las existencias del artículo han cambiado y es menor a la can_articulo que va a facturar.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    dgvDatos.Focus()
                                    ' Writes the fresh stock into the row so the user sees why the
                                    ' quantity was rejected.
                                    .Rows(intRow).Cells("existencias").Value = intExistencias
                                    .Rows(intRow).Cells("can_atendida").Selected = True
                                    .CurrentCell = .Rows(intRow).Cells("can_atendida")
                                    Exit Function
                                ElseIf f_Val(.Rows(intRow).Cells("saldo").Value) < f_Val(.Rows(intRow).Cells("can_atendida").Value) And f_Val(.Rows(intRow).Cells("saldo").Value) > 0 Then
                                    MessageBox.Show("La can_articulo no debe ser mayor que el saldo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    .Rows(intRow).Cells("can_atendida").Value = "0"
                                    .Rows(intRow).Cells("can_atendida").Selected = True
                                    .CurrentCell = .Rows(intRow).Cells("can_atendida")
                                    Exit Function
                                End If
                            End If
                        End If
                    Next
                End If
            End With
            f_blnDatosCorrectos = True
        End If
    End Function

    ''' <summary>
    ''' Posts one outgoing kardex movement for grid row intRow and lowers that article's stock by
    ''' its attended quantity. It is called from GuardarRegistro for each saved line, and both
    ''' statements run on cn under g_Tran, so they commit or fail together with the rest of the
    ''' save.
    ''' </summary>
    Private Sub ActualizarInventario(intRow As Integer, strNum_Mov As String)
        Dim strSql As String
        Dim rst As DataTable
        Dim intExistencias As Integer
        Dim dblCantidad As Double = 0

        With dgvDatos.Rows(intRow)
            strSql = "SELECT val_promedio, can_articulo FROM alm_articulo WHERE cod_articulo='" & f_strTextoSql(.Cells("cod_articulo").Value) & "'"
        End With

        ' This read goes through g_strConexion, not through the open transaction. The first
        ' returned row supplies the average value and the stock.
        rst = f_dtDataTable(strSql, g_strConexion)

        With rst.Rows(0)
            ' Example: with 10 in stock and 3 attended, the new stock is 7. The kardex row then
            ' records an exit of 3 and an existence of 7.
            intExistencias = f_Val(.Item("can_articulo")) - f_Val(dgvDatos.Rows(intRow).Cells("Can_atendida").Value)

            'inserta los datos en la tabla de almacén
            strSql = "INSERT INTO alm_kardex(cod_articulo, num_ingreso_egreso, num_movimiento, interno_externo, fec_movimiento, can_entrada, can_salida, val_unitario, can_existencia, val_promedio, ent_centro_costo, det_movimiento " _
            & ") VALUES ('" & f_strTextoSql(dgvDatos.Rows(intRow).Cells("cod_articulo").Value) & "','" _
            & f_strTextoSql(txtNumeroRemision.Text) & "','" _
            & f_strTextoSql(strNum_Mov) & "','" _
            & "E','" _
            & f_dtmFecha(mskFecha, False) & "','" _
            & "0" & "','" _
            & f_strTextoSql(dgvDatos.Rows(intRow).Cells("can_atendida").Value) & "','" _
            & f_Str(.Item("val_promedio")) & "','" _
            & intExistencias & "','" _
            & f_Str(.Item("val_promedio")) & "','" _
            & txtCliente.Text.Replace("'", "''") & "','" _
            & txtObservacion.Text.Replace("'", "''") & "')"
            f_intSQL(strSql, cn, g_Tran)

            'actualiza la can_articulo de los artículos
            strSql = "UPDATE alm_articulo SET can_articulo ='" & intExistencias & "' WHERE cod_articulo = '" & f_strTextoSql(dgvDatos.Rows(intRow).Cells("cod_articulo").Value) & "'"
            f_intSQL(strSql, cn, g_Tran)
        End With
    End Sub

    ''' <summary>
    ''' Maps the remission type index to the letter stored in tip_remision: 0 gives "R", 1 gives
    ''' "C", 2 gives "F". With no selection it returns "".
    ''' </summary>
    Private Function f_strTipoMovimiento() As String

        f_strTipoMovimiento = ""

        Select Case cboTipoRemision.SelectedIndex
            Case 0 : f_strTipoMovimiento = "R"
            Case 1 : f_strTipoMovimiento = "C"
            Case 2 : f_strTipoMovimiento = "F"

        End Select
    End Function

    ''' <summary>
    ''' Turns any value into text and doubles each single quote, so it can sit inside the quoted SQL
    ''' literals these methods build. A Nothing value yields an empty string.
    ''' </summary>
    Private Shared Function f_strTextoSql(valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns the quantity still pending for one article across every remission linked to the
    ''' given document. It is computed as can_solicitada minus the sum of can_atendida, and 0 is
    ''' returned when no rows match.
    ''' </summary>
    Private Function f_dblSaldo(strCodigoRemisionCotizacionFactura As String, strCodArticulo As String) As Double
        Dim strsql As String = ""
        Dim res As DataTable
        Dim dblSaldo As Double = 0

        strCodigoRemisionCotizacionFactura = f_strTextoSql(strCodigoRemisionCotizacionFactura)
        strCodArticulo = f_strTextoSql(strCodArticulo)

        ' With neither box enabled, the code is treated as a remission number. With only the quote
        ' box enabled, it is a quote number. With only the invoice box enabled, it is an invoice
        ' number.
        If txtNumeroCotizacion.Enabled = False And txtNumeroFactura.Enabled = False Then
            ' Grouping by can_solicitada gives one balance per requested amount, and only the
            ' first group is read below. Example: 10 requested with 4 and 3 attended gives 3.
            strsql = "SELECT alm_remision_detalle.can_solicitada - SUM(alm_remision_detalle.can_atendida) AS saldo FROM alm_remision_detalle INNER JOIN alm_remision_encabezado ON alm_remision_detalle.num_remision = alm_remision_encabezado.num_remision " _
    & " WHERE (alm_remision_encabezado.num_remision='" & strCodigoRemisionCotizacionFactura & "') AND (alm_remision_detalle.cod_articulo ='" & strCodArticulo & "') GROUP BY alm_remision_detalle.can_solicitada"
        ElseIf txtNumeroCotizacion.Enabled = True And txtNumeroFactura.Enabled = False Then
            strsql = "SELECT alm_remision_detalle.can_solicitada - SUM(alm_remision_detalle.can_atendida) AS saldo FROM alm_remision_detalle INNER JOIN alm_remision_encabezado ON alm_remision_detalle.num_remision = alm_remision_encabezado.num_remision " _
    & " WHERE (alm_remision_encabezado.num_cotizacion ='" & strCodigoRemisionCotizacionFactura & "') AND (alm_remision_detalle.cod_articulo ='" & strCodArticulo & "') GROUP BY alm_remision_detalle.can_solicitada"
        ElseIf txtNumeroCotizacion.Enabled = False And txtNumeroFactura.Enabled = True Then
            strsql = "SELECT alm_remision_detalle.can_solicitada - SUM(alm_remision_detalle.can_atendida) AS saldo FROM alm_remision_detalle INNER JOIN alm_remision_encabezado ON alm_remision_detalle.num_remision = alm_remision_encabezado.num_remision " _
    & " WHERE (alm_remision_encabezado.num_factura ='" & strCodigoRemisionCotizacionFactura & "') AND (alm_remision_detalle.cod_articulo ='" & strCodArticulo & "') GROUP BY alm_remision_detalle.can_solicitada"
        End If

        res = f_dtDataTable(strsql, g_strConexion)

        With res
            If .Rows.Count > 0 Then
                With .Rows(0)
                    dblSaldo = f_dblNulo(.Item("saldo"))
                End With
            Else
                dblSaldo = 0
            End If
        End With

        Return dblSaldo

    End Function

    ''' <summary>
    ''' Returns the total attended quantity of one article over all remissions linked to the given
    ''' document. It uses the same enabled-box rule as f_dblSaldo. f_blnDatosCorrectos compares this
    ''' total with the ordered quantity to decide whether to uncheck a fully delivered line.
    ''' </summary>
    Private Function f_dblcan_articuloAtendida(strCodigoRemisionCotizacionFactura As String, strCodArticulo As String) As Double
        Dim strsql As String = ""
        Dim res As DataTable
        Dim dblSaldo As Double = 0

        strCodigoRemisionCotizacionFactura = f_strTextoSql(strCodigoRemisionCotizacionFactura)
        strCodArticulo = f_strTextoSql(strCodArticulo)


        If txtNumeroCotizacion.Enabled = False And txtNumeroFactura.Enabled = False Then
            ' SUM without GROUP BY yields a single row even when nothing matches, so the result is
            ' passed through f_dblNulo.
            strsql = "SELECT SUM(alm_remision_detalle.can_atendida) AS atendido FROM alm_remision_detalle INNER JOIN alm_remision_encabezado ON alm_remision_detalle.num_remision = alm_remision_encabezado.num_remision " _
    & " WHERE (alm_remision_encabezado.num_remision='" & strCodigoRemisionCotizacionFactura & "') AND (alm_remision_detalle.cod_articulo ='" & strCodArticulo & "') "
        ElseIf txtNumeroCotizacion.Enabled = True And txtNumeroFactura.Enabled = False Then
            strsql = "SELECT SUM(alm_remision_detalle.can_atendida) AS atendido FROM alm_remision_detalle INNER JOIN alm_remision_encabezado ON alm_remision_detalle.num_remision = alm_remision_encabezado.num_remision " _
    & " WHERE (alm_remision_encabezado.num_cotizacion ='" & strCodigoRemisionCotizacionFactura & "') AND (alm_remision_detalle.cod_articulo ='" & strCodArticulo & "') "
        ElseIf txtNumeroCotizacion.Enabled = False And txtNumeroFactura.Enabled = True Then
            strsql = "SELECT SUM(alm_remision_detalle.can_atendida) AS atendido FROM alm_remision_detalle INNER JOIN alm_remision_encabezado ON alm_remision_detalle.num_remision = alm_remision_encabezado.num_remision " _
    & " WHERE (alm_remision_encabezado.num_factura ='" & strCodigoRemisionCotizacionFactura & "') AND (alm_remision_detalle.cod_articulo ='" & strCodArticulo & "') "
        End If

        res = f_dtDataTable(strsql, g_strConexion)

        With res
            If .Rows.Count > 0 Then
                With .Rows(0)
                    dblSaldo = f_dblNulo(.Item("atendido"))
                End With
            Else
                dblSaldo = 0
            End If
        End With

        Return dblSaldo

    End Function

    ''' <summary>
    ''' Writes the whole remission inside one transaction that is committed only after the header,
    ''' the quote or invoice status changes and every detail line have been issued. The success
    ''' message and the menu reset to "C" come after the commit.
    ''' </summary>
    Private Sub GuardarRegistro()
        Dim blnError As Boolean = True
        Dim strSql As String = ""
        Dim r As Integer = 0

        g_Tran = cn.BeginTransaction()
        Select Case m_blnEditando
            Case False
                ' Both new numbers come from f_strMaximoMas1 on the open transaction.
                ' m_strNumeroMovimiento is then shared by every kardex row of this save.
                m_strNumeroMovimiento = f_strMaximoMas1("alm_kardex", "num_movimiento", cn, g_Tran)
                txtNumeroRemision.Text = f_strMaximoMas1("alm_configuracion", "num_remision", cn, g_Tran)
                'inserta los datos en la tabla alm_remision_encabezado
                strSql = "INSERT INTO alm_remision_encabezado (num_remision, fec_remision, num_factura, num_cotizacion, cod_ter_cliente, cod_ter_vendedor, det_remision, tip_remision, ide_usuario) VALUES('" & txtNumeroRemision.Text _
                & "','" & f_dtmFecha(mskFecha, False) _
                & "','" & f_strTextoSql(txtNumeroFactura.Text) _
                & "','" & f_strTextoSql(txtNumeroCotizacion.Text) _
                & "','" & f_strTextoSql(txtCliente.Tag) _
                & "','" & f_strTextoSql(txtElabora.Tag) _
                & "','" & txtObservacion.Text.Replace("'", "''") _
                & "','" & f_strTipoMovimiento() _
                & "','" & g_intIdeUsuario _
                & "')"
                f_intSQL(strSql, cn, g_Tran)

                strSql = "UPDATE alm_configuracion SET num_remision = num_remision + 1"
                f_intSQL(strSql, cn, g_Tran)

            Case True

        End Select

        With dgvDatos
            ' The progress bar is sized to the grid row count and set to the current row index on
            ' each pass.
            pgb.Maximum = .RowCount
            pgb.Value = 0

            'cotizado
            If txtNumeroCotizacion.Text <> "" And f_blnHayArticulosRemisionados() Then
                ' The quote is closed when any grid line is checked for delivery; the invoice
                ' below follows the same rule.
                strSql = "UPDATE alm_cotizacion_encabezado SET est_cotizacion='N' WHERE num_cotizacion='" & f_strTextoSql(txtNumeroCotizacion.Text) & "'"
                f_intSQL(strSql, cn, g_Tran)
            End If

            'factura
            If txtNumeroFactura.Text <> "" And f_blnHayArticulosRemisionados() Then
                strSql = "UPDATE alm_factura_encabezado SET est_factura='A' WHERE num_factura='" & f_strTextoSql(txtNumeroFactura.Text) & "'"
                f_intSQL(strSql, cn, g_Tran)
            End If

            For r = 0 To .RowCount - 1
                ' A row is saved only if it is not the placeholder new row, has a non-empty
                ' article name and has "remisionar" checked. This is the same test as
                ' f_blnHayArticulosRemisionados.
                If Not .Rows(r).IsNewRow AndAlso .Rows(r).Cells("nom_articulo").Value IsNot Nothing AndAlso (.Rows(r).Cells("nom_articulo").Value <> "" And Convert.ToBoolean(dgvDatos.Rows(r).Cells("remisionar").Value)) Then

                    'inserta los datos en la tabla de alm_remision_detalle
                    strSql = "INSERT INTO alm_remision_detalle(num_remision, cod_articulo, descripcion, can_solicitada, can_atendida, val_articulo, iva_articulo, des_articulo) VALUES('" & f_strTextoSql(txtNumeroRemision.Text) & "','" & f_strTextoSql(.Rows(r).Cells("cod_articulo").Value) _
                    & "','" & Convert.ToString(.Rows(r).Cells("descripcion").Value).Replace("'", "''") _
                    & "','" & f_strTextoSql(.Rows(r).Cells("can_articulo").Value) _
                    & "','" & f_strTextoSql(.Rows(r).Cells("can_atendida").Value) _
                    & "','" & f_Str(.Rows(r).Cells("Val_Cotizado").Value) _
                    & "','" & f_Str(.Rows(r).Cells("iva_articulo").Value) _
                    & "','" & f_Str(.Rows(r).Cells("por_descuento").Value) _
                    & "')"
                    f_intSQL(strSql, cn, g_Tran)

                    ' Stock is discharged only when the setting is "S". Each line then also gets a
                    ' kardex entry through ActualizarInventario.
                    If g_strDescargarInventario.ToUpper = "S" Then
                        ActualizarInventario(r, m_strNumeroMovimiento)
                    End If
                End If
                pgb.Value = r
            Next
            pgb.Value = 0
        End With
        g_Tran.Commit()

        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ActDesMenus("C")

    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        ' New requires insert permission. Without it nothing on the form changes.
        Dim udtPermiso As clsPermiso = f_Permiso("Insertar", mdlVariable.REMISION, g_strConexion)

        If f_ActBarra(udtPermiso, tsmRegistro).PermisoInsert = False Then
            Exit Sub
        End If

        m_blnEditando = False
        mskFecha.Text = Format(Now, "dd/MM/yyyy")
        mskFechaVencimiento.Text = Format(Now, "dd/MM/yyyy")

        ' A new remission starts with type index 0, so it reports as "R" and its validation leaves
        ' the last grid row out.
        cboTipoRemision.SelectedIndex = 0

        ' When AllowUserToAddRows is on, the grid keeps its placeholder new row, which is why
        ' RowCount cannot go below 1.
        If dgvDatos.AllowUserToAddRows Then
            dgvDatos.RowCount = 1
        Else
            dgvDatos.RowCount = 0
        End If


        ActDesMenus("N")

        tsmCerrar.Text = "Cancelar"
        ts.Items("tsbcerrar").Text = "Cancelar"
        ts.Items("tsbcerrar").Image = My.Forms.mdisysfacturacion.img.Images("prohibido")
        mskFecha.Focus()

        ' A second check for select permission runs after the form is prepared, and the form is
        ' disposed when it is missing.
        udtPermiso = f_Permiso("Seleccionar", mdlVariable.REMISION, g_strConexion)

        If f_ActBarra(udtPermiso, tsmRegistro).PermisoSelect = False Then
            Me.Dispose()
        End If
    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        ' A disabled New item is read as a record in progress, so the button cancels it and
        ' restores its "Cerrar" caption. Otherwise it closes the form.
        If tsmNuevo.Enabled = False Then
            ActDesMenus("C")
            tsmCerrar.Text = "Cerrar"
            ts.Items("tsbcerrar").Text = "Cerrar"
            ts.Items("tsbcerrar").Image = My.Forms.mdisysfacturacion.img.Images("cerrar")
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Order matters: validation, then a Yes/No confirmation, then GuardarRegistro. Answering No
    ''' leaves the grid as validation left it, including any lines it unchecked.
    ''' </summary>
    Private Sub tsmGuardar_Click(sender As Object, e As EventArgs) Handles tsmGuardar.Click
        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
            Exit Sub
        End If

        GuardarRegistro()
        ActDesMenus("G")

        tsmCerrar.Text = "Cerrar"
        ts.Items("tsbcerrar").Text = "Cerrar"
        ts.Items("tsbcerrar").Image = My.Forms.mdisysfacturacion.img.Images("cerrar")

        Dim udtPermiso As clsPermiso = f_Permiso("Seleccionar", mdlVariable.REMISION, g_strConexion)

        If f_ActBarra(udtPermiso, tsmRegistro).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        ' Modify requires update permission. It sets m_blnEditando, so a later save skips the
        ' header insert and the new numbering in GuardarRegistro.
        Dim udtPermiso As clsPermiso = f_Permiso("Actualizar", mdlVariable.REMISION, g_strConexion)

        If f_ActBarra(udtPermiso, tsmRegistro).PermisoUpdate = False Then
            Exit Sub
        End If

        m_blnEditando = True

        ActDesMenus("M")

        tsmCerrar.Text = "Cancelar"
        ts.Items("tsbcerrar").Text = "Cancelar"

        Dim strErroMsg As String = ""

        f_blnError(strErroMsg)
    End Sub

    Private Sub tsmBuscar_Click(sender As Object, e As EventArgs) Handles tsmBuscar.Click
        Dim udtPermiso As clsPermiso = f_Permiso("Seleccionar", mdlVariable.REMISION, g_strConexion)

        If f_ActBarra(udtPermiso, tsmRegistro).PermisoSelect = False Then
            Exit Sub
        End If

        Dim id As String

        ' The typed remission number is passed to BuscarRemision as entered.
        id = InputBox("Ingrese el número de la remisión.", "Remisión")

        BuscarRemision(id)

        ActDesMenus("B")

        udtPermiso = f_Permiso("Seleccionar", mdlVariable.REMISION, g_strConexion)

        If f_ActBarra(udtPermiso, tsmRegistro).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as one grid row would be saved by GuardarRegistro's detail loop.
    ''' GuardarRegistro uses it to decide whether the linked quote or invoice status changes.
    ''' </summary>
    Private Function f_blnHayArticulosRemisionados() As Boolean
        For intFila As Integer = 0 To dgvDatos.RowCount - 1
            With dgvDatos.Rows(intFila)
                If Not .IsNewRow AndAlso .Cells("nom_articulo").Value IsNot Nothing AndAlso (.Cells("nom_articulo").Value <> "" And Convert.ToBoolean(.Cells("remisionar").Value)) Then
                    Return True
                End If
            End With
        Next
        Return False
    End Function

    Private Sub tsmBuscarRemision_Click(sender As Object, e As EventArgs) Handles tsmBuscarRemision.Click

    End Sub


    ''' <summary>
    ''' Printing goes straight to Imprimir, with no permission check or validation first.
    ''' </summary>
    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click
        Imprimir()

    End Sub
End Class
