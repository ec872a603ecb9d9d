' Builds or removes the form's toolbar and carries out the close, new, modify and save actions of
' the exit-order form, together with its validation and its accounting grid. Each toolbar button
' is wired to the same handler as its menu item, so both routes run the same code. Saving calls
' f_blnDatosCorrectos, asks for confirmation, calls GuardarOrdenEgreso, and rolls back
' g_Transaccion when ejecuta is "0" or an error is caught. LlenarGrillaContabilidad turns each
' dgvDetalle total into a debit line and a credit line in dgvContabilidad. The handlers share
' m_blnEditando, ejecuta and the "S"/"I" flags m_strTipoEgresoAfectaContabilidad and
' m_strInternoExterno.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports System.Data.OleDb
Partial Public Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With True, adds the buttons tsbNuevo through tsbCerrar and the separators tsbSep1 to
    ''' tsbSep6. With False, disposes the items with those same names, so a name changed in one
    ''' branch must also be changed in the other. A call with True does not check for existing
    ''' items, so a second call adds a second set of buttons.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        ' Any error, such as a missing image key or an item that is not on the strip when
        ' removing, is skipped and the next statement runs.
        On Error Resume Next

        With ts
            If Visible = True Then
                'nuevo
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                ' The button shares its handler with the tsmNuevo menu item, and the next lines
                ' give the menu item the same image.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images("nuevo")
                'separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'guardar
                tsb = New ToolStripButton
                tsb.Name = "tsbGuardar"
                tsb.Text = "Guardar"
                tsb.Image = frmImg.img.Images("guardar")
                AddHandler tsb.Click, AddressOf tsmGuardar_Click
                .Items.Add(tsb)
                tsmGuardar.Image = frmImg.img.Images("guardar")
                'separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                'modificar
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmmodificar_Click
                .Items.Add(tsb)
                'separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                'buscar
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images("buscar")
                'separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                'imprimir
                tsbImprimir = New ToolStripSplitButton
                tsbImprimir.Name = "tsbImprimir"
                tsbImprimir.Text = "Imprimir"
                tsbImprimir.Image = frmImg.img.Images("imprimir")
                AddHandler tsbImprimir.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsbImprimir)
                tsmImprimir.Image = frmImg.img.Images("imprimir")
                'imprimir...
                tsmOrdenEgreso = New ToolStripMenuItem
                tsmOrdenEgreso.Name = "tsmOrdenEgreso"
                tsmOrdenEgreso.Text = "Orden de egreso..."
                tsbImprimir.DropDownItems.Add(tsmOrdenEgreso)
                tsmMovimientoContable = New ToolStripMenuItem
                tsmMovimientoContable.Name = "tsmMovimientoContable"
                tsmMovimientoContable.Text = "Movimiento contable..."
                tsbImprimir.DropDownItems.Add(tsmMovimientoContable)
                'separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)
                'eliminar fila
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminarFila"
                tsb.Text = "Eliminar Fila"
                tsb.Image = frmImg.img.Images("eliminar_fila")
                AddHandler tsb.Click, AddressOf tsmEliminarFila_Click
                .Items.Add(tsb)
                tsmEliminarFila.Image = frmImg.img.Images("eliminar_fila")
                'separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep6"
                .Items.Add(tsbSep)
                'cerrar
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images("cerrar")
            Else
                ' Disposing each item by name takes it off the strip. These names must match the
                ' ones set when the items were added.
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
                .Items("tsbEliminarFila").Dispose()
                .Items("tsbSep6").Dispose()
                .Items("tsbCerrar").Dispose()
            End If
            ' The salir image is set in both branches, so it is present whether the buttons are
            ' shown or not.
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub

    ''' <summary>
    ''' While the date field is enabled, the first click only leaves entry mode. It disables and
    ''' clears the controls, then closes the form only if the select permission for code 1403 is
    ''' missing. A second click, with the field now disabled, closes the form.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        If Me.mskFechaEgreso.Enabled = True Then
            Call ActDesObjeto(False)
            Call LimpiarObjetos()
            Dim l_nuevo As clsPermiso
            l_nuevo = f_ActivarBarra(SqlS.f_Permiso("Seleccionar", CType("1403", Integer), g_strConexion))
            If (l_nuevo.PermisoSelect = False) Then
                Close() : Exit Sub
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order: egreso type, article code, article name, quantity, stock,
    ''' accounts, and duplicates in the grid. The first failure shows a message, moves the focus and
    ''' leaves the function without setting a return value, so it returns False. True is returned
    ''' only when every check passes.
    ''' </summary>
    Private Function f_blnDatosCorrectosArticulo() As Boolean
        Dim l_intFila As Long
        With dgvDetalle
            If cboTipoEgreso.Text = "" Then
                MsgBox("Debe seleccionar el tipo de egreso.", 64, g_strApp)
                tabEgreso.SelectedIndex = 0
                cboTipoEgreso.Focus()
                Exit Function
            End If
            If txtCodigoArticulo.Text = "" Then
                MsgBox("Debe ingresar un código de artículo que se encuentre registrado.", 64, g_strApp)
                txtCodigoArticulo.Focus()
                Exit Function
            End If
            If txtArticulo.Text = "" Then
                MsgBox("Debe ingresar un código de artículo que se encuentre registrado.", 64, g_strApp) : txtCodigoArticulo.Focus() : Exit Function
            End If
            ' Val reads only a leading number, so text such as "abc" gives 0 and is rejected in
            ' the same way as a blank entry.
            If txtcan_articulo.Text = "" Or Val(txtcan_articulo.Text) = 0 Then
                MsgBox("Debe ingresar la can_articulo de artículos a dar salida.", 64, g_strApp)
                txtcan_articulo.Focus()
                Exit Function
            End If
            ' For example, stock 5 and quantity 7 stops here, while stock 5 and quantity 5 passes.
            ' A blank stock field reads as 0, so any positive quantity fails.
            If Val(txtExistencias.Text) < Val(txtcan_articulo.Text) Then
                MsgBox("La can_articulo de artículos a salir supera las existecias.", 64, g_strApp)
                txtcan_articulo.Focus()
                Exit Function
            End If
            'validar la contabilidad
            If m_strTipoEgresoAfectaContabilidad = "S" Then
                If txtCodigoDebito.Text = "" Then
                    MsgBox("El artículo no posee una cuenta contable asociada.", 64, g_strApp)
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
                If txtCuentaDebito.Text = "" Then
                    MsgBox("Debe ingresar la cuenta contable débito.", 64, g_strApp)
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
                If txtCodigoCredito.Text = "" Then
                    MsgBox("Debe ingresar el código de la cuenta contable debito.", 64, g_strApp)
                    txtCodigoCredito.Focus()
                    Exit Function
                End If
                If txtCuentaCredito.Text = "" Then
                    MsgBox("Debe ingresar el código de la cuenta contable crédito.", 64, g_strApp)
                    txtCodigoCredito.Focus()
                    Exit Function
                End If
            End If
            ' Rejects an article code that already appears in the cod_articulo column of
            ' dgvDetalle, so each article occupies only one row.
            For l_intFila = 0 To .RowCount - 1
                If .Rows(l_intFila).Cells("cod_articulo").Value = txtCodigoArticulo.Text Then
                    MsgBox("El código de artículo y/o concepto ya se encuentra asignado.", vbInformation, g_strApp)
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
            Next
        End With
        Return True
    End Function
    ''' <summary>
    ''' Requires insert permission for code 1402. It resets ejecuta to a single space, so a "0" left
    ''' by an earlier failed save no longer triggers a rollback. It also clears editing mode,
    ''' empties the detail grid and fills in today's date.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim l_nuevo As clsPermiso
        l_nuevo = f_ActivarBarra(SqlS.f_Permiso("Insertar", CType("1402", Integer), g_strConexion))
        If (l_nuevo.PermisoInsert = False) Then Exit Sub
        ejecuta = " "
        m_blnEditando = False
        With dgvDetalle
            .RowCount = 0
        End With
        tabEgreso.SelectedIndex = 0

        With mskFechaEgreso
            .Text = Format(Now, "dd/MM/yyyy")
            .Focus()
        End With

    End Sub

    ''' <summary>
    ''' Checks the header first through one ElseIf chain, then the third party, then removes blank
    ''' detail rows, then checks each remaining row field by field. Every failure shows a message
    ''' and returns False; True is returned only at the end.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim l_intFila As Long
        With dgvDetalle
            ' The date must parse, must not be after today, and must fall in the year
            ' g_intAñoProcesar. A past date in any other year is also rejected.
            If IsDate(mskFechaEgreso.Text) = False Then
                MsgBox("Debe ingresar un formato de fecha válido.", MsgBoxStyle.Information, g_strApp) : mskFechaEgreso.Focus() : Exit Function
            ElseIf CDate(mskFechaEgreso.Text) > Today() Then
                MsgBox("La fecha del egreso no debe ser mayor de la fecha actual: " & Today, vbInformation, g_strApp)
                mskFechaEgreso.Focus()
                Exit Function
            ElseIf g_intAñoProcesar <> Year(CDate(mskFechaEgreso.Text)) Then
                MsgBox("La fecha de la orden de egreso no corresponde al año en proceso", MsgBoxStyle.Information, g_strApp)
                Exit Function
            ElseIf cboTipoEgreso.Text = "" Then
                MsgBox("Debe seleccionar el tipo de egreso.", 64, g_strApp)
                tabEgreso.SelectedIndex = 0
                cboTipoEgreso.Focus()
                Exit Function
            ElseIf Me.txtObservacion.Text = "" Then
                MsgBox("Debe ingresar detalle.", 64, g_strApp)
                tabEgreso.SelectedIndex = 1
                Me.txtObservacion.Focus()
                Exit Function
            End If

            ' "I" treats the third party as a cost center. Any other value treats it as a
            ' supplier, which changes only the wording of the messages.
            If m_strInternoExterno = "I" Then
                If txtIdentificacionTercero.Text = "" Then
                    MsgBox("Debe ingresar el código del centro de costo.", 64, g_strApp)
                    tabEgreso.SelectedIndex = 0
                    txtIdentificacionTercero.Focus()
                    Exit Function
                End If
                If txtTercero.Text = "" Then
                    MsgBox("Debe ingresar el código de un centro de costo que se encuentre registrado.", 64, g_strApp)
                    txtIdentificacionTercero.Focus()
                    Exit Function
                End If
            Else
                If txtIdentificacionTercero.Text = "" Then
                    MsgBox("Debe ingresar la identificación del proveedor.", 64, g_strApp)
                    tabEgreso.SelectedIndex = 0
                    txtIdentificacionTercero.Focus()
                    Exit Function
                End If
                If txtTercero.Text = "" Then
                    MsgBox("Debe ingresar la identificación de un proveedor que se encuentre registrado.", 64, g_strApp)
                    txtIdentificacionTercero.Focus()
                    Exit Function
                End If
            End If
            ' Walks backwards because RemoveAt shifts later rows up. A forward loop would skip the
            ' row that follows each removed one.
            For l_intFila = dgvDetalle.RowCount - 1 To 0 Step -1
                If .Rows(l_intFila).Cells("cod_articulo").Value = "" Then
                    dgvDetalle.Rows.RemoveAt(l_intFila)
                End If
            Next
            For l_intFila = 0 To dgvDetalle.RowCount - 1
                If .Rows(l_intFila).Cells("cod_articulo").Value = "" Then MsgBox("Debe ingresar el código del elemento.", 64, g_strApp) : tabEgreso.SelectedIndex = 0 : txtCodigoArticulo.Focus() : Exit Function
            Next
            For l_intFila = 0 To dgvDetalle.RowCount - 1
                If .Rows(l_intFila).Cells("nom_articulo").Value = "" Then
                    MsgBox("Debe ingresar el código de un elemento que se encuentre registrado.", 64, g_strApp)
                    dgvDetalle.Focus() : Exit Function
                End If
            Next
            ' Stops on the first row whose quantity reads as zero.
            For l_intFila = 0 To dgvDetalle.RowCount - 1
                If Str(.Rows(l_intFila).Cells("can_articulo").Value) = 0 Then MsgBox("Debe ingresar la can_articulo del elemento.", 64, g_strApp) : dgvDetalle.Focus() : Exit Function
            Next

            ' The four account columns are checked in turn across all rows, and only when both the
            ' global flag and the egreso-type flag are "S".
            If g_strAfectarContabilidad = "S" And m_strTipoEgresoAfectaContabilidad = "S" Then
                For l_intFila = 0 To dgvDetalle.RowCount - 1
                    If .Rows(l_intFila).Cells("codigo_debito").Value = "" Then MsgBox("Debe ingresar el código de la cuenta contable de inventario/servicio o gasto.", 64, g_strApp) : dgvDetalle.Focus() : Exit Function
                Next
                For l_intFila = 0 To dgvDetalle.RowCount - 1
                    If .Rows(l_intFila).Cells("cuenta_debito").Value = "" Then MsgBox("Debe ingresar el código de la cuenta contable de inventario/servicio o gasto.", 64, g_strApp) : dgvDetalle.Focus() : Exit Function
                Next

                For l_intFila = 0 To dgvDetalle.RowCount - 1
                    If .Rows(l_intFila).Cells("codigo_credito").Value = "" Then MsgBox("Debe ingresar el código de la cuenta contable crédito.", 64, g_strApp) : dgvDetalle.Focus() : Exit Function
                Next
                For l_intFila = 0 To dgvDetalle.RowCount - 1
                    If .Rows(l_intFila).Cells("cuenta_credito").Value = "" Then MsgBox("Debe ingresar el código de la cuenta contable crédito.", 64, g_strApp) : dgvDetalle.Focus() : Exit Function
                Next
                If m_blnEditando = False Then
                End If
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Asks for update permission on code 1403 and closes the form when the returned object reports
    ''' no select permission. Otherwise it warns that only header data can be edited, sets
    ''' m_blnEditando and enables the controls.
    ''' </summary>
    Private Sub tsmmodificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim l_nuevo As clsPermiso
        l_nuevo = f_ActivarBarra(SqlS.f_Permiso("Actualizar", CType("1403", Integer), g_strConexion))
        If (l_nuevo.PermisoSelect = False) Then
            Close() : Exit Sub
        End If
        MsgBox("Recuerde que solo puede editar datos del Encabezado como tercerero fecha.", 64, "Importante")

        m_blnEditando = True
        Call ActDesObjeto(True)
    End Sub

    ''' <summary>
    ''' Order matters: validation and confirmation come before any database work, so a rejected or
    ''' cancelled save leaves the transaction alone.
    ''' </summary>
    Private Sub tsmGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGuardar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        If m_strTipoEgresoAfectaContabilidad = "S" Then
        End If
        If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub
        ' From here on, a runtime error jumps to Salir1, where the transaction can be rolled back.
        On Error GoTo Salir1
        GuardarOrdenEgreso()
        Call ActDesObjeto(False)
        Dim l_nuevo As clsPermiso
        ' After saving, the form stays open only if select permission for code 1401 is granted.
        l_nuevo = f_ActivarBarra(SqlS.f_Permiso("Seleccionar", CType("1401", Integer), g_strConexion))
        If (l_nuevo.PermisoSelect = False) Then
            Close()
        End If
        ' ejecuta equal to "0" marks a failed save. It is checked here to undo g_Transaccion and
        ' to tell the user to check the accounting voucher sequence.
        If ejecuta = "0" Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
        If ejecuta = "0" Then
            MsgBox("la Orden de ingreso no se guardo. verifique el consecutivo del comprobante contable en el modulo de contabilidad")
        End If
' Reached both after an error and by falling through after a normal save. g_Transaccion is undone
' whenever f_blnError returns True.
Salir1:
        Dim mensaje As String = ""

        If f_blnError(mensaje) Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds dgvContabilidad from scratch. The first pass adds a debit line for each detail row
    ''' that has an article code. The second pass adds a credit line for every detail row, including
    ''' its NIIF account columns. Numbering runs through both passes. For example, two articles with
    ''' totals 100 and 50 give debit items 1 and 2 (100 and 50), then credit items 3 and 4 (100 and
    ''' 50), so debits and credits balance.
    ''' </summary>
    Private Sub LlenarGrillaContabilidad()
        Dim intFila, intItem As Long : intItem = 1
        With dgvDetalle
            dgvContabilidad.RowCount = 0
            For intFila = 0 To .RowCount - 1
                If .Rows(intFila).Cells("cod_articulo").Value <> "" Then
                    ' Each row is added empty and then filled through the index RowCount - 1,
                    ' which is the row just added.
                    Me.dgvContabilidad.Rows.Add("")
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(intFila).Cells("codigo_debito").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(intFila).Cells("cuenta_debito").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = f_Val(.Rows(intFila).Cells("total").Value)
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = 0
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = intItem
                    intItem = intItem + 1
                End If
            Next
            For intFila = 0 To .RowCount - 1
                Me.dgvContabilidad.Rows.Add("")
                dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(intFila).Cells("codigo_credito").Value
                dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(intFila).Cells("cuenta_credito").Value
                dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(intFila).Cells("codigo_credito_niif").Value
                dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(intFila).Cells("cuenta_credito_niif").Value
                dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = f_Val(.Rows(intFila).Cells("total").Value)
                dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = 0
                dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = intItem
                intItem = intItem + 1

            Next
        End With
    End Sub
End Class
