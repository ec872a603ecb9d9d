' Runs the toolbar and edit cycle of the inbound-order form. The enabled state of mskFechaIngreso
' acts as the edit-mode flag. ActDesObjeto sets it, and f_ActivarBarra then reads it to decide
' which menu items and toolbar buttons are usable. New, Modify, Close and Save all fetch a
' permission object with f_Permiso and pass it through f_ActivarBarra, exiting when the matching
' permission is false. Save validates through f_blnDatosCorrectos, fills the accounting grid, asks
' for confirmation, and then stores the order, rolling back the shared transaction on a reported
' failure.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the same permission object it received, so callers can chain .PermisoInsert,
    ''' .PermisoUpdate or .PermisoSelect to decide whether to continue. On Error Resume Next means a
    ''' toolbar item that is not on the strip raises an error that is skipped, and the remaining
    ''' lines still run.
    ''' </summary>
    Function f_ActivarBarra(ByVal PermisoUsuario As clsPermiso) As clsPermiso
        On Error Resume Next
        With PermisoUsuario
            ' Insert clears the form and unlocks the editors, while Update only unlocks them,
            ' keeping the loaded record. ActDesObjeto must run before the menu lines below because
            ' they read mskFechaIngreso.Enabled.
            If .Accion = "Insertar" And .PermisoInsert = True Then
                ActDesObjeto(True)
                LimpiarObjetos()
            ElseIf .Accion = "Actualizar" And .PermisoUpdate = True Then
                ActDesObjeto(True)
            End If
        End With

        ' Everything is switched off first, so an item not re-enabled by a later rule stays
        ' disabled. For example, Modificar stays off unless Accion is "Seleccionar".
        tsmBuscar.Enabled = False
        tsmNuevo.Enabled = False
        tsmGuardar.Enabled = False
        tsmImprimir.Enabled = False
        tsmModificar.Enabled = False
        ' While editing (date field enabled), Search and New are blocked and only Save is offered;
        ' outside editing the reverse holds, subject to permissions.
        tsmBuscar.Enabled = PermisoUsuario.PermisoSelect And Not mskFechaIngreso.Enabled
        tsmNuevo.Enabled = PermisoUsuario.PermisoInsert And Not mskFechaIngreso.Enabled
        tsmGuardar.Enabled = mskFechaIngreso.Enabled
        With PermisoUsuario
            If .Accion = "Seleccionar" Then
                tsmModificar.Enabled = True
            End If
        End With
        ' Printing needs select permission, a loaded third party and no edit in progress. For
        ' example, after a search that fills txtIdentificacionTercero, printing is on, and during
        ' a new entry it is off.
        tsmImprimir.Enabled = PermisoUsuario.PermisoSelect And txtIdentificacionTercero.Text <> "" And Not mskFechaIngreso.Enabled

        ' Mirrors the menu rules on the toolbar buttons that VisibleMenu created, looked up by the
        ' names it assigned. Row deletion and Eliminar are left disabled in every case.
        With ts
            .Items("tsbEliminarFila").Enabled = False
            .Items("tsbBuscar").Enabled = False
            .Items("tsbNuevo").Enabled = False
            .Items("tsbGuardar").Enabled = False
            .Items("tsbImprimir").Enabled = False
            .Items("tsbModificar").Enabled = False
            .Items("tsbEliminar").Enabled = False
            .Items("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect And Not mskFechaIngreso.Enabled
            .Items("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert And Not mskFechaIngreso.Enabled
            .Items("tsbGuardar").Enabled = mskFechaIngreso.Enabled
            With PermisoUsuario
                If .Accion = "Seleccionar" Then
                    ts.Items("tsbModificar").Enabled = True
                End If
            End With
            .Items("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And txtIdentificacionTercero.Text <> "" And Not mskFechaIngreso.Enabled
        End With
        f_ActivarBarra = PermisoUsuario
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Toggles the header and detail editors together, and the date field among them doubles as the
    ''' edit-mode flag read by f_ActivarBarra and tsmCerrar_Click. txtNumeroOrdenCompra receives
    ''' False in both directions, so this routine never enables it.
    ''' </summary>
    Private Sub ActDesObjeto(ByVal Activar As Boolean)
        ActDes(cboTipoIngreso, Activar, Nothing, -2, -2)
        ActDes(txtNumeroOrdenCompra, False, Nothing, "Vacio", "Vacio")
        btnSeleccionarArticulo.Enabled = Activar
        ActDes(mskFechaIngreso, Activar, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigoArticulo, Activar, Nothing, "Vacio", "Vacio")
        ActDes(txtcan_articulo, Activar, Nothing, "Vacio", "Vacio")
        ActDes(txtValor, Activar, Nothing, "Vacio", "Vacio")
        ActDes(txtIva, Activar, Nothing, "Vacio", "Vacio")
        ActDes(txtIca, Activar, Nothing, "Vacio", "Vacio")
        ActDes(txtUtilidad, Activar, Nothing, "Vacio", "Vacio")
        ActDes(txtNumeroFactura, Activar, Nothing, "Vacio", "Vacio")
        ActDes(mskFechaFactura, Activar, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacionTercero, Activar, Nothing, "Vacio", "Vacio")
        btnSeleccionar.Enabled = Activar
        ActDes(txtObservacion, Activar, Nothing, "Vacio", "Vacio")

    End Sub

    ''' <summary>
    ''' Resets the header, the cached third-party codes and the totals. The grid is not emptied but
    ''' reduced to one row with blank cells, which is why tsmNuevo_Click sets RowCount to zero
    ''' afterwards.
    ''' </summary>
    Private Sub LimpiarObjetos()
        txtNumeroIngreso.Text = ""
        txtNumeroFactura.Text = ""
        ' The mask placeholders are written back instead of an empty string, so the masked boxes
        ' show their empty pattern.
        mskFechaFactura.Text = "__/__/____"
        mskFechaIngreso.Text = "__/__/____"
        txtIdentificacionTercero.Text = ""
        txtTercero.Text = ""
        txtObservacion.Text = ""
        m_strCodigoTercero = ""
        m_strCodigoTerceroContabilidad = ""
        txtDisponibilidad.Text = ""
        cboTipoIngreso.SelectedIndex = -1
        txtNumeroOrdenCompra.Text = ""
        lblValorLetras.Text = ""

        ' Byte limits the loop to grids of at most 256 columns; a wider grid would overflow the
        ' counter.
        Dim intCol As Byte
        With dgvDetalle
            'Mover todas las celdas al Vacío
            .RowCount = 1
            For intCol = 0 To .ColumnCount - 1
                .Item(intCol, 0).Value = ""
            Next
        End With
        txtSubTotal.Text = "0"
        txtTotalIVA.Text = "0"
        txtTotal.Text = "0"
    End Sub

    ''' <summary>
    ''' With True, builds the toolbar buttons and wires each one to the handler of its matching menu
    ''' item, so both controls share one code path. The names given here are the keys f_ActivarBarra
    ''' and the False branch look up.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                ' tsb and tsbSep are reused for every item; the strip keeps each created object,
                ' so reassigning the variable does not remove the earlier button.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images.Item("nuevo")
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images.Item("nuevo")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbGuardar"
                tsb.Text = "Guardar"
                tsb.Image = frmImg.img.Images.Item("guardar")
                AddHandler tsb.Click, AddressOf Me.tsmGuardar_Click
                .Items.Add(tsb)
                tsmGuardar.Image = frmImg.img.Images.Item("guardar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images.Item("modificar")
                AddHandler tsb.Click, AddressOf Me.tsmmodificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images.Item("modificar")


                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images.Item("buscar")
                AddHandler tsb.Click, AddressOf Me.tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images.Item("buscar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                ' Print is a split button: clicking its main part calls tsmImprimir_Click, and its
                ' drop-down holds the two report choices added below, which get no handler here.
                tsbImprimir = New ToolStripSplitButton
                tsbImprimir.Name = "tsbImprimir"
                tsbImprimir.Text = "Imprimir"
                tsbImprimir.Image = frmImg.img.Images.Item("imprimir")
                AddHandler tsbImprimir.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsbImprimir)
                tsmImprimir.Image = frmImg.img.Images.Item("imprimir")

                tsmOrdenIngreso = New ToolStripMenuItem
                tsmOrdenIngreso.Name = "tsmOrdenIngreso"
                tsmOrdenIngreso.Text = "Orden de ingreso..."
                tsbImprimir.DropDownItems.Add(tsmOrdenIngreso)


                tsmMovimientoContable = New ToolStripMenuItem
                tsmMovimientoContable.Name = "tsmMovimientoContable"
                tsmMovimientoContable.Text = "Movimiento contable..."
                tsbImprimir.DropDownItems.Add(tsmMovimientoContable)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminarFila"
                tsb.Text = "Eliminar Fila"
                tsb.Image = frmImg.img.Images.Item("eliminar_fila")
                AddHandler tsb.Click, AddressOf Me.tsmEliminarFila_Click
                .Items.Add(tsb)
                tsmEliminarFila.Image = frmImg.img.Images.Item("eliminar_fila")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep6"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images.Item("cerrar")
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images.Item("cerrar")
            Else
                ' Removes the buttons by name. Any name not found yields Nothing, and the
                ' resulting error is skipped under On Error Resume Next.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbGuardar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminarFila").Dispose()
                .Items("tsbSep6").Dispose()
                .Items("tsbCerrar").Dispose()
            End If
            ' Runs in both branches, so the exit menu item gets its icon whether the toolbar is
            ' built or removed.
            tsmSalir.Image = frmImg.img.Images.Item("salir")
        End With
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        ' An enabled date field means an entry is in progress, so Close first cancels it and
        ' reverts to browse mode. The form closes only when the user also lacks select permission
        ' or no entry is open.
        If mskFechaIngreso.Enabled Then
            ActDesObjeto(False)
            LimpiarObjetos()
            If Not f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion)).PermisoSelect Then Me.Close()
        Else
            Me.Close()
        End If
    End Sub


    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        ' Passing "Insertar" makes f_ActivarBarra clear and unlock the form when insert is
        ' allowed; without the permission nothing changes and the handler stops.
        If Not f_ActivarBarra(f_Permiso("Insertar", mdlVariable.ORDEN_INGRESO, g_strConexion)).PermisoInsert Then Exit Sub
        ' Clears any "0" left by an earlier save attempt, since tsmGuardar_Click treats "0" as a
        ' failed store.
        ejecuta = " "
        ' Marks the entry as new rather than an edit of a loaded record.
        m_blnEditando = False

        tabIngreso.SelectedIndex = 0

        mskFechaIngreso.Text = Format(Now(), "dd/MM/yyyy")
        mskFechaIngreso.Focus()
        ' Removes the blank row left by LimpiarObjetos so the detail grid starts empty.
        dgvDetalle.RowCount = 0
    End Sub

    Private Sub tsmmodificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        ' The notice appears before the permission check, so it is shown even when update turns
        ' out to be denied.
        MsgBox("Recuerde que solo puede editar datos del Encabezado como tercerero fecha.", MsgBoxStyle.Information, "Importante")
        If Not f_ActivarBarra(f_Permiso("Actualizar", mdlVariable.ORDEN_INGRESO, g_strConexion)).PermisoUpdate Then Exit Sub
        ActDesObjeto(True)
        m_blnEditando = True
    End Sub

    ''' <summary>
    ''' Order of steps: validate, reopen the connection, build the accounting lines, confirm, then
    ''' store. Answering No leaves the connection open and nothing stored.
    ''' </summary>
    Private Sub tsmGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGuardar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' Closing an already open connection before Open avoids the error that opening an open
        ' connection raises.
        If cn.State = ConnectionState.Open Then cn.Close()
        cn.Open()
        LlenarGrillaContabilidad()
        If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub
        ' The error trap starts only after confirmation, so failures in validation or in
        ' LlenarGrillaContabilidad are not routed to L0.
        On Error GoTo L0
        GuardarOrdenIngreso()
        ActDesObjeto(False)
        If Not f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion)).PermisoSelect Then Me.Close()
        ' A "0" in ejecuta after the store means the order was not kept, so the shared transaction
        ' is rolled back and the user is pointed to the voucher sequence.
        If ejecuta = "0" Then DeshacerTransaccion(g_Transaccion)
        If ejecuta = "0" Then MsgBox("la Orden de ingreso no se guardo. verifique el consecutivo del comprobante contable en el modulo de contabilidad")

' Reached both by an error jump and by normal fall-through after a save, so f_blnError is
' consulted on every confirmed save path; a True result rolls back g_Transaccion.
L0:
        If f_blnError("") Then
            DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    ''' <summary>
    ''' Checks run as one ElseIf chain, so only the first failing rule is reported and focused. The
    ''' function stays False, its default, unless every rule passes and the last line sets it to
    ''' True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Not IsDate(mskFechaIngreso.Text) Then
            MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'", MsgBoxStyle.Information, g_strApp)
            mskFechaIngreso.Focus()
        ElseIf CDate(mskFechaIngreso.Text) > Today() Then
            MsgBox("La fecha del ingreso no debe ser mayor de la fecha actual: " & Today, MsgBoxStyle.Information, g_strApp)
            mskFechaIngreso.Focus()
        ElseIf g_intAñoProcesar <> Year(CDate(Format(CDate(mskFechaIngreso.Text), "dd/MM/yyyy"))) Then
            MsgBox("La fecha de la orden de ingreso no corresponde al año en proceso", MsgBoxStyle.Information, g_strApp)
        ElseIf cboTipoIngreso.Text = "" Then
            MsgBox("Debe seleccionar el tipo de movimiento.", MsgBoxStyle.Information, g_strApp)
            tabIngreso.SelectedIndex = 0
            cboTipoIngreso.Focus()
        ElseIf txtObservacion.Text = "" Then
            MsgBox("Debe ingresar el detalle.", MsgBoxStyle.Information, g_strApp)
            tabIngreso.SelectedIndex = 1
            txtObservacion.Focus()
        Else
            ' "I" treats the third party as a cost center; any other value treats it as a
            ' supplier. In both cases an empty txtTercero means the code entered did not resolve
            ' to a registered name.
            If m_strInternoExterno = "I" Then
                If txtIdentificacionTercero.Text = "" Then
                    MsgBox("Debe ingresar el código del centro de costo.", MsgBoxStyle.Information, g_strApp)
                    txtIdentificacionTercero.Focus()
                    Exit Function
                ElseIf txtTercero.Text = "" Then
                    MsgBox("Debe ingresar el código de un centro de costo que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                    txtIdentificacionTercero.Focus()
                    Exit Function
                End If
            Else
                ' Whether the order-number box is enabled only selects which field gets focus and
                ' which message is shown for a missing supplier.
                If txtIdentificacionTercero.Text = "" And txtNumeroOrdenCompra.Enabled = True Then
                    MsgBox("Debe ingresar un número de orden de compra que se encuentre registrada.", MsgBoxStyle.Information, g_strApp)
                    tabIngreso.SelectedIndex = 0
                    txtNumeroOrdenCompra.Focus()
                    Exit Function
                ElseIf txtIdentificacionTercero.Text = "" And txtNumeroOrdenCompra.Enabled = False Then
                    MsgBox("Debe ingresar la identificación de un proveedor que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                    tabIngreso.SelectedIndex = 0
                    txtIdentificacionTercero.Focus()
                    Exit Function
                ElseIf txtTercero.Text = "" Then
                    MsgBox("Debe ingresar la identificación de un proveedor que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                    txtIdentificacionTercero.Focus()
                    Exit Function
                End If
            End If
            With dgvDetalle
                Dim li_fila As Long
                ' Rows with no article code are dropped first. The loop runs backwards so removing
                ' a row does not shift the indices still to be visited. Under late-bound
                ' comparison a cell value of Nothing also equals "".
                For li_fila = .RowCount - 1 To 0 Step -1
                    If .Rows(li_fila).Cells("cod_articulo").Value = "" Then
                        .Rows.RemoveAt(li_fila)
                    End If
                Next
                ' An empty grid gets one blank row so the next loop reports the missing code. For
                ' example, two blank rows are both removed, one blank row is added, and the user
                ' sees the article-code message.
                If .RowCount = 0 Then
                    .Rows.Add("")
                End If
                For li_fila = 0 To .RowCount - 1
                    If .Rows(li_fila).Cells("cod_articulo").Value = "" Then
                        MsgBox("Debe ingresar el código del elemento.", MsgBoxStyle.Information, g_strApp)
                        tabIngreso.SelectedIndex = 2
                        txtCodigoArticulo.Focus()
                        Exit Function
                    End If
                Next
                For li_fila = 0 To .RowCount - 1
                    ' A code without a name means the article lookup found no record for it.
                    If .Rows(li_fila).Cells("nom_articulo").Value = "" Then
                        MsgBox("Debe ingresar el código de un elemento que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                        dgvDetalle.Focus()
                        Exit Function
                    End If
                Next
                For li_fila = 0 To .RowCount - 1
                    ' Only an exact zero is rejected, so negative quantities pass this check. For
                    ' example, 0 stops the save and 2.5 passes.
                    If CDbl(Str(.Rows(li_fila).Cells("can_articulo").Value)) = 0 Then
                        MsgBox("Debe ingresar la can_articulo del elemento.", MsgBoxStyle.Information, g_strApp)
                        dgvDetalle.Focus()
                        Exit Function
                    End If
                Next

                For li_fila = 0 To .RowCount - 1
                    If CDbl(Str(.Rows(li_fila).Cells("val_articulo").Value)) = 0 Then
                        MsgBox("Debe ingresar el valor unitario del elemento.", MsgBoxStyle.Information, g_strApp)
                        dgvDetalle.Focus()
                        Exit Function
                    End If
                Next
                ' Account columns are required only when both the global switch and the selected
                ' movement type affect accounting. Each of the four columns is checked in its own
                ' pass.
                If g_strAfectarContabilidad = "S" And m_strTipoIngresoAfectaContabilidad = "S" Then
                    For li_fila = 0 To .RowCount - 1
                        If .Rows(li_fila).Cells("codigo_inventario").Value = "" Then
                            MsgBox("El artículo no tiene registrado las cuentas contables para el movimiento.", MsgBoxStyle.Information, g_strApp)
                            .Focus()
                            Exit Function
                        End If
                    Next
                    For li_fila = 0 To .RowCount - 1
                        If .Rows(li_fila).Cells("cuenta_inventario").Value = "" Then
                            MsgBox("El artículo no tiene registrado las cuentas contables para el movimiento.", MsgBoxStyle.Information, g_strApp)
                            .Focus()
                            Exit Function
                        End If
                    Next
                    For li_fila = 0 To .RowCount - 1
                        If .Rows(li_fila).Cells("codigo_causacion").Value = "" Then
                            MsgBox("El artículo tiene registrado las cuentas contables para el movimiento.", MsgBoxStyle.Information, g_strApp)
                            .Focus()
                            Exit Function
                        End If
                    Next
                    For li_fila = 0 To .RowCount - 1
                        If .Rows(li_fila).Cells("cuenta_causacion").Value = "" Then
                            MsgBox("El artículo tiene registrado las cuentas contables para el movimiento.", MsgBoxStyle.Information, g_strApp)
                            .Focus()
                            Exit Function
                        End If
                    Next
                End If
            End With
            ' Emptying the accounting grid lets LlenarGrillaContabilidad, which runs right after
            ' validation in tsmGuardar_Click, rebuild it from scratch.
            dgvContabilidad.RowCount = 0
            f_blnDatosCorrectos = True
        End If
    End Function

End Class
