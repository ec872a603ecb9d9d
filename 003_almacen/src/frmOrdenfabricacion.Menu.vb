' Runs the toolbar and menu actions of an egress order form. It builds or removes the shared
' toolbar buttons and validates a single article before it enters the detail grid. Saving checks
' the header and the detail grid, asks for confirmation, saves and can roll back on failure.
' Searching loads an order by number and, when its egress type affects accounting, builds the
' debit/credit grid from dgvDetalle. The methods share m_blnEditando,
' m_strTipoEgresoAfectaContabilidad, ejecuta, g_Transaccion and lngIdeEncabezadoContabilidad, so
' the detail grid must be filled before the accounting grid is built.
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows

Partial Public Class frmOrdenfabricacion
    Inherits System.Windows.Forms.Form

#Region "ActivarBarraHerramienta"

    ''' <summary>
    ''' Active botones de barra de herramientas, menu contextual y menu.
    ''' </summary>
    ''' <param name="Visible"> true visualiza los botones, caso contrario los oculta.</param>

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Any failure, such as a missing image key or a button name not found while hiding, is
        ' skipped and the next statement runs. For example, the Dispose calls in the Else branch
        ' do not stop the method when the buttons were never added.
        On Error Resume Next
        ' The toolbar lives in mdlVariable and outlives this form. Each call with True appends a
        ' new set of buttons to it, and the Else branch finds them again only by their Name
        ' strings.
        Dim ts As ToolStrip = mdlVariable.ts

        If Visible Then

            ' menu contextual
            tsb = New ToolStripButton
            ' The Name is the key that the Else branch uses to find and dispose this button, so it
            ' must match the string there.
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = frmImg.img.Images.Item("nuevo")
            ' The toolbar button reuses the menu item's handler, so clicking either one runs the
            ' same code.
            AddHandler tsb.Click, AddressOf tsmNuevo_Click
            ts.Items.Add(tsb)

            ' menu
            tsmNuevo.Image = frmImg.img.Images.Item("nuevo")

            ' menu contextual
            tsbSep = New ToolStripSeparator
            ' Each separator gets its own name (tsbSep1 to tsbSep6), so each can be found and
            ' disposed on its own.
            tsbSep.Name = "tsbSep1"
            ts.Items.Add(tsbSep)

            ' menu contextual
            tsb = New ToolStripButton
            tsb.Name = "tsbGuardar"
            tsb.Text = "Guardar"
            tsb.Image = frmImg.img.Images.Item("guardar")
            AddHandler tsb.Click, AddressOf tsmGuardar_Click
            ts.Items.Add(tsb)

            ' menu
            tsmGuardar.Image = frmImg.img.Images.Item("guardar")

            ' menu contextual
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep2"
            ts.Items.Add(tsbSep)

            ' menu contextual
            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = frmImg.img.Images.Item("modificar")
            AddHandler tsb.Click, AddressOf tsmModificar_Click
            ts.Items.Add(tsb)

            ' menu
            tsmModificar.Image = frmImg.img.Images.Item("modificar")

            ' menu contextual
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep3"
            ts.Items.Add(tsbSep)

            ' menu contextual
            tsb = New ToolStripButton
            tsb.Name = "tsbBuscar"
            tsb.Text = "Buscar"
            tsb.Image = frmImg.img.Images.Item("buscar")
            AddHandler tsb.Click, AddressOf tsmBuscar_Click
            ts.Items.Add(tsb)

            ' menu
            tsmBuscar.Image = frmImg.img.Images.Item("buscar")


            'Imprimir
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep4"
            ts.Items.Add(tsbSep)

            ' menu contextual
            tsbImprimir = New ToolStripSplitButton
            ' A split button runs tsmImprimir_Click from its main part, and its arrow opens the
            ' two drop-down entries added below.
            tsbImprimir.Name = "tsbImprimir"
            tsbImprimir.Text = "Imprimir"
            tsbImprimir.Image = frmImg.img.Images.Item("imprimir")
            AddHandler tsbImprimir.Click, AddressOf tsmImprimir_Click
            ts.Items.Add(tsbImprimir)

            ' menu
            tsmImprimir.Image = frmImg.img.Images.Item("imprimir")

            ' tsmOrdenEgreso and tsmMovimientoContable are kept in fields. tsmBuscar_Click shows
            ' tsmMovimientoContable only when the loaded egress type affects accounting. No click
            ' handlers are attached to these entries here.
            tsmOrdenEgreso = New ToolStripMenuItem
            tsmOrdenEgreso.Name = "tsmOrdenEgreso"
            tsmOrdenEgreso.Text = "Orden de egreso..."
            tsbImprimir.DropDownItems.Add(tsmOrdenEgreso)


            tsmMovimientoContable = New ToolStripMenuItem
            tsmMovimientoContable.Name = "tsmMovimientoContable"
            tsmMovimientoContable.Text = "Movimiento contable..."
            tsbImprimir.DropDownItems.Add(tsmMovimientoContable)

            ' This separator goes on the toolbar itself, after the split button, not inside its
            ' drop-down.
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep5"
            ts.Items.Add(tsbSep)

            ' menu contextual
            tsb = New ToolStripButton
            tsb.Name = "tsbEliminarFila"
            tsb.Text = "Eliminar Fila"
            tsb.Image = frmImg.img.Images.Item("eliminar_fila")
            AddHandler tsb.Click, AddressOf tsmEliminarFila_Click
            ts.Items.Add(tsb)

            ' menu
            tsmEliminarFila.Image = frmImg.img.Images.Item("eliminar_fila")

            ' menu contextual
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep6"
            ts.Items.Add(tsbSep)

            ' menu contextual
            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = frmImg.img.Images.Item("cerrar")
            AddHandler tsb.Click, AddressOf tsmCerrar_Click
            ts.Items.Add(tsb)

            ' menu
            tsmCerrar.Image = frmImg.img.Images.Item("cerrar")


        Else

            ' Disposing a ToolStripItem removes it from its owner's Items collection, so each
            ' named button and separator leaves the toolbar.
            ts.Items.Item("tsbNuevo").Dispose()
            ts.Items.Item("tsbSep1").Dispose()
            ts.Items.Item("tsbGuardar").Dispose()
            ts.Items.Item("tsbSep2").Dispose()
            ts.Items.Item("tsbModificar").Dispose()
            ts.Items.Item("tsbSep3").Dispose()
            ts.Items.Item("tsbBuscar").Dispose()
            ts.Items.Item("tsbSep4").Dispose()
            ts.Items.Item("tsbImprimir").Dispose()
            ts.Items.Item("tsbSep5").Dispose()
            ts.Items.Item("tsbEliminarFila").Dispose()
            ts.Items.Item("tsbSep6").Dispose()
            ts.Items.Item("tsbCerrar").Dispose()

        End If

        ' This runs in both branches, so the Salir menu image is set whether the buttons are shown
        ' or removed.
        tsmSalir.Image = frmImg.img.Images.Item("salir")

        ' Only the local reference is cleared. The toolbar itself stays in mdlVariable.ts.
        ts = Nothing

    End Sub

#End Region

#Region "CerrarFormulario"

    ''' <summary>
    ''' Cierre formulario 
    ''' </summary>

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click

        ' An enabled date field is taken as the sign that the form is in entry mode. The first
        ' click disables and clears the controls and closes the form only when the user lacks
        ' select permission. A later click, with the date disabled, closes it.
        If mskFechaEgreso.Enabled = True Then
            ActDesObjeto(False)
            LimpiarObjetos()
            If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect = False Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

#End Region

#Region "DatosCorrectos"


    ''' <summary>
    ''' Validates the one article about to be added to the detail grid. Each failed check shows a
    ''' message, moves focus and leaves through Exit Function, which returns the Boolean default
    ''' False. The function returns True only when every check passes.
    ''' </summary>
    Private Function f_blnDatosCorrectosArticulo() As Boolean

        Dim c As Long

        If cboTipoEgreso.Text = "" Then
            MsgBox("Debe seleccionar el tipo de egreso.", 64, g_strApp)
            tabEgreso.SelectedIndex = 0
            cboTipoEgreso.Focus()
            Exit Function
        End If

        If CStr(txtCodigoArticulo.Text) = "" Then
            MsgBox("Debe ingresar un código de artículo que se encuentre registrado.", 64, g_strApp)
            txtCodigoArticulo.Focus()
            Exit Function
        End If

        ' An empty name next to a filled code means the code did not match a registered article,
        ' so the same message is shown.
        If CStr(txtArticulo.Text) = "" Then
            MsgBox("Debe ingresar un código de artículo que se encuentre registrado.", 64, g_strApp)
            txtCodigoArticulo.Focus()
            Exit Function
        End If

        ' Val returns 0 for text that is not numeric, so both "abc" and "0" are rejected here.
        If CStr(txtcan_articulo.Text) = "" Or Val(txtcan_articulo.Text) = 0 Then
            MsgBox("Debe ingresar la can_articulo de artículos a dar salida.", 64, g_strApp)
            txtcan_articulo.Focus()
            Exit Function
        End If


        ' The four account fields are required only when the selected egress type affects
        ' accounting ("S"). Otherwise empty accounts are accepted.
        If m_strTipoEgresoAfectaContabilidad = "S" Then

            If txtCodigoDebito.Text = "" Then
                MsgBox("El artículo no posee una cuenta contable asociada.", MsgBoxStyle.Information, g_strApp)
                txtCodigoArticulo.Focus()
                Exit Function
            End If

            If txtCuentaDebito.Text = "" Then
                MsgBox("Debe ingresar la cuenta contable débito.", MsgBoxStyle.Information, g_strApp)
                txtCodigoArticulo.Focus()
                Exit Function
            End If

            If txtCodigoCredito.Text = "" Then
                MsgBox("Debe ingresar el código de la cuenta contable debito.", MsgBoxStyle.Information, g_strApp)
                txtCodigoCredito.Focus()
                Exit Function
            End If

            If txtCuentaCredito.Text = "" Then
                MsgBox("Debe ingresar el código de la cuenta contable crédito.", MsgBoxStyle.Information, g_strApp)
                txtCodigoCredito.Focus()
                Exit Function
            End If

        End If

        With dgvDetalle
            For c = 0 To .RowCount - 1
                ' Each existing detail row's code is compared with the typed code. For example, if
                ' the grid already holds "A01", typing "A01" again is rejected, so an article
                ' appears in the grid only once.
                If .Rows(c).Cells("cod_articulo").Value = txtCodigoArticulo.Text Then
                    MsgBox("El código de artículo y/o concepto ya se encuentra asignado.", 64, g_strApp)
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
            Next
        End With

        f_blnDatosCorrectosArticulo = True

    End Function

#End Region

#Region "Nuevo"
    ''' <summary>
    ''' Nuevo encabezado
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        ' A new header is started only when the permission check reports insert rights. Otherwise
        ' nothing on the form changes.
        If f_ActivarBarra(f_Permiso("Insertar", mdlVariable.ORDEN_INGRESO, g_strConexion)).PermisoInsert = False Then
            Exit Sub
        End If

        ' ejecuta is reset to a space. After saving, tsmGuardar_Click treats "0" as a failed save.
        ejecuta = " "

        ' False marks a new order. tsmBuscar_Click sets it to True for an order loaded by number.
        Me.m_blnEditando = False

        ' Setting RowCount to 0 clears every detail row left from the previous order.
        dgvDetalle.RowCount = 0

        tabEgreso.SelectedIndex = 0

        ' The date is written as dd/MM/yyyy, the same text that f_blnDatosCorrectos later parses
        ' with IsDate and CDate.
        mskFechaEgreso.Text = Format(Now, "dd/MM/yyyy")

        mskFechaEgreso.Focus()

    End Sub

#End Region

#Region "Guardar"

    ''' <summary>
    ''' Checks the header fields and then the detail grid before saving. It uses the same pattern as
    ''' the article check: a message, focus and an early exit that returns False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        f_blnDatosCorrectos = False

        Dim c As Long

        If Not IsDate(mskFechaEgreso.Text) Then
            MsgBox("Debe ingresar un formato de fecha válido.", 64, g_strApp)
            mskFechaEgreso.Focus()
            Exit Function
        End If

        ' Today has no time part, so any date after the current day is rejected and the current
        ' day is accepted.
        If CDate(mskFechaEgreso.Text) > Today Then
            MsgBox("La fecha del egreso no debe ser mayor de la fecha actual: " & Today, 64, g_strApp)
            mskFechaEgreso.Focus()
            Exit Function
        End If

        ' The text is parsed, reformatted as dd/MM/yyyy and parsed again before Year is taken. The
        ' order must fall in the year held in g_intAñoProcesar.
        If g_intAñoProcesar <> Year(CDate(Format(CDate(mskFechaEgreso.Text), "dd/MM/yyyy"))) Then
            MsgBox("La fecha de la orden de egreso no corresponde al año en proceso", 64, g_strApp)
            Exit Function
        End If


        If cboTipoEgreso.Text = "" Then
            MsgBox("Debe seleccionar el tipo de egreso.", 64, g_strApp)
            tabEgreso.SelectedIndex = 0
            cboTipoEgreso.Focus()
            Exit Function
        End If

        If CStr(txtObservacion.Text) = vbNullString Then
            MsgBox("Debe ingresar detalle.", 64, g_strApp)
            tabEgreso.SelectedIndex = 1
            txtObservacion.Focus()
            Exit Function
        End If

        ' "I" makes the third party a cost center, and any other value a supplier. Both cases use
        ' the same two text boxes and differ only in their messages.
        If m_strInternoExterno = "I" Then

            If CStr(txtIdentificacionTercero.Text) = vbNullString Then
                MsgBox("Debe ingresar el código del centro de costo.", 64, g_strApp)
                tabEgreso.SelectedIndex = 0
                txtIdentificacionTercero.Focus()
                Exit Function
            End If

            If CStr(txtTercero.Text) = vbNullString Then
                MsgBox("Debe ingresar el código de un centro de costo que se encuentre registrado.", 64, g_strApp)
                txtIdentificacionTercero.Focus()
                Exit Function
            End If


        Else
            If CStr(txtIdentificacionTercero.Text) = vbNullString Then
                MsgBox("Debe ingresar la identificación del proveedor.", 64, g_strApp)
                tabEgreso.SelectedIndex = 0
                txtIdentificacionTercero.Focus()
                Exit Function
            End If

            If CStr(txtTercero.Text) = vbNullString Then
                MsgBox("Debe ingresar la identificación de un proveedor que se encuentre registrado.", 64, g_strApp)
                txtIdentificacionTercero.Focus()
                Exit Function
            End If
        End If

        With dgvDetalle

            ' The loop runs backwards because RemoveAt shifts the later rows up. For rows 0 to 3
            ' with rows 1 and 2 blank: c=3 is kept, c=2 is removed, c=1 is removed, and c=0 is
            ' kept, with no row skipped.
            For c = .RowCount - 1 To 0 Step -1
                ' In VB a Nothing cell value compares equal to "", so cells that were never filled
                ' are removed as well.
                If .Rows(c).Cells("cod_articulo").Value = "" Then
                    'Eliminar todas las filas sin código de articulo
                    .Rows.RemoveAt(c)
                End If
            Next

            For c = 0 To .RowCount - 1
                If .Rows(c).Cells("cod_articulo").Value = "" Then
                    MsgBox("Debe ingresar el código del elemento.", 64, g_strApp)
                    tabEgreso.SelectedIndex = 0
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
            Next

            ' A blank name means the row's code was not matched to a registered article.
            For c = 0 To .RowCount - 1
                If .Rows(c).Cells("nom_articulo").Value = "" Then
                    MsgBox("Debe ingresar el código de un elemento que se encuentre registrado.", 64, g_strApp)
                    dgvDetalle.Focus()
                    Exit Function
                End If
            Next

            For c = 0 To .RowCount - 1
                ' Str returns text with a leading space, which VB converts back to a number to
                ' compare with 0, so a row with quantity 0 is rejected.
                If Str(.Rows(c).Cells("can_articulo").Value) = 0 Then
                    MsgBox("Debe ingresar la can_articulo del elemento.", 64, g_strApp)
                    dgvDetalle.Focus()
                    Exit Function
                End If
            Next

            ' The account columns are checked only when both the global setting and the selected
            ' egress type are "S". And evaluates both sides.
            If g_strAfectarContabilidad = "S" And m_strTipoEgresoAfectaContabilidad = "S" Then

                For c = 0 To .RowCount - 1
                    If .Rows(c).Cells("codigo_debito").Value = "" Then
                        MsgBox("Debe ingresar el código de la cuenta contable de inventario/servicio o gasto.", 64, g_strApp)
                        dgvDetalle.Focus()
                        Exit Function
                    End If
                Next

                For c = 0 To .RowCount - 1
                    If .Rows(c).Cells("cuenta_debito").Value = "" Then
                        MsgBox("Debe ingresar el código de la cuenta contable de inventario/servicio o gasto.", 64, g_strApp)
                        dgvDetalle.Focus()
                        Exit Function
                    End If
                Next

                For c = 0 To .RowCount - 1
                    If .Rows(c).Cells("codigo_credito").Value = "" Then
                        MsgBox("Debe ingresar el código de la cuenta contable crédito.", 64, g_strApp)
                        dgvDetalle.Focus()
                        Exit Function
                    End If
                Next

                For c = 0 To .RowCount - 1
                    If .Rows(c).Cells("cuenta_credito").Value = "" Then
                        MsgBox("Debe ingresar el código de la cuenta contable crédito.", 64, g_strApp)
                        dgvDetalle.Focus()
                        Exit Function
                    End If
                Next

                If Me.m_blnEditando = False Then

                End If

            End If

        End With

        f_blnDatosCorrectos = True

    End Function

    ''' <summary>
    ''' Saving runs in this order: validation, a Yes/No confirmation, GuardarOrdenEgreso, disabling
    ''' the controls, and then the permission check that may close the form.
    ''' </summary>
    Private Sub tsmGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGuardar.Click


        If Me.f_blnDatosCorrectos = False Then
            Exit Sub
        End If

        If m_strTipoEgresoAfectaContabilidad = "S" Then
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The error handler is set only after validation and confirmation, so it covers the save
        ' call and everything after it.
        On Error GoTo f

        Call GuardarOrdenEgreso()

        ActDesObjeto(False)

        If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then
            Me.Close()
        End If

        ' When ejecuta is "0" after the save call, the pending transaction in g_Transaccion is
        ' rolled back and the user is told to check the accounting voucher number.
        If ejecuta = "0" Then
            Call DeshacerTransaccion(g_Transaccion)
        End If
        If ejecuta = "0" Then
            MsgBox("la Orden de ingreso no se guardo. verifique el consecutivo del comprobante contable en el modulo de contabilidad")
        End If

' The normal path also falls into this label, so f_blnError runs after every save. The rollback
' happens only when it returns True.
f:
        Dim strError As String = ""

        If f_blnError(strError) Then
            Call DeshacerTransaccion(g_Transaccion)
        End If

    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGuardar.Click

    End Sub


    ''' <summary>
    ''' Builds the accounting grid in two passes over dgvDetalle, one debit line per coded row and
    ''' then one credit line per row, each for the row total. For example, totals 100 and 50 give
    ''' item 1 debit 100, item 2 debit 50, item 3 credit 100 and item 4 credit 50, so both sides sum
    ''' to 150.
    ''' </summary>
    Private Sub LlenarGrillaContabilidad()

        Dim lng_i As Long
        Dim lngItem As Long


        dgvContabilidad.RowCount = 0

        ' Item numbers start at 1 and continue through both passes without restarting.
        lngItem = 1


        With dgvDetalle
            For lng_i = 0 To .RowCount - 1
                If .Rows(lng_i).Cells("cod_articulo").Value <> "" Then

                    ' Each new line is filled through RowCount - 1, which addresses the row just
                    ' added, by column name.
                    dgvContabilidad.Rows.Add("")
                    dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(lng_i).Cells("codigo_debito").Value
                    dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(lng_i).Cells("cuenta_debito").Value

                    ' The _niif account columns are copied alongside the regular account code and
                    ' name.
                    dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(lng_i).Cells("codigo_debito_niif").Value
                    dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(lng_i).Cells("cuenta_debito_niif").Value

                    ' f_Val converts the row total. The debit line takes the total and its credit
                    ' is 0.
                    dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = f_Val(.Rows(lng_i).Cells("total").Value)
                    dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = 0
                    dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_item").Value = lngItem

                    lngItem += 1

                End If
            Next

            ' This pass adds a credit line for every detail row and does not check cod_articulo as
            ' the first pass does.
            For lng_i = 0 To .RowCount - 1

                dgvContabilidad.Rows.Add("")
                dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(lng_i).Cells("codigo_credito").Value
                dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(lng_i).Cells("cuenta_credito").Value

                dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(lng_i).Cells("codigo_credito_niif").Value
                dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(lng_i).Cells("cuenta_credito_niif").Value

                dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = f_Val(.Rows(lng_i).Cells("total").Value)
                dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = 0
                dgvContabilidad.Rows.Item(dgvContabilidad.RowCount - 1).Cells("con_item").Value = lngItem

                lngItem += 1

            Next

        End With

    End Sub

#End Region

#Region "Eliminar"

#End Region


#Region "Buscar"


    ''' <summary>
    ''' Search flow: clear the form and both grids, check select permission, ask for an order
    ''' number, load the header and detail, set the print options and, for accounting types, rebuild
    ''' the accounting grid and find its header id.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        Dim strEncabezado As String
        Dim dtt As DataTable

        LimpiarObjetos()

        dgvDetalle.RowCount = 0
        dgvContabilidad.RowCount = 0

        If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

        strEncabezado = InputBox("Número de orden Produccion", "Orden de egreso", "")
        ' The flag is set before the number is checked. InputBox returns "" on cancel, and then
        ' nothing is loaded.
        Me.m_blnEditando = True

        On Error GoTo f

        If strEncabezado <> "" Then
            If f_blnEncabezadoEncontrado(strEncabezado) = True Then
                ' Detalle has to fill dgvDetalle first, because LlenarGrillaContabilidad builds
                ' its lines from that grid.
                Detalle()
                tsmImprimir.Visible = True
                tsmMovimientoContable.Visible = False
                tsmImprimirOrdenEgreso.Enabled = True
                tsmImprimirComprobanteContabilidad.Enabled = False

                If m_strTipoEgresoAfectaContabilidad = "S" Then
                    LlenarGrillaContabilidad()

                    ' Replace doubles any apostrophe so the number stays inside the SQL string
                    ' literal. The lookup uses txtNumeroEgreso as filled by the header load.
                    dtt = f_dtDataTable("SELECT * FROM con_encabezado_movimiento WHERE num_doc='" & Replace(txtNumeroEgreso.Text, "'", "''") & "' ", g_strConexion)

                    If dtt.Rows.Count <> 0 Then
                        ' This holds id_enc of the first matching accounting header, or 0 when
                        ' none exists.
                        lngIdeEncabezadoContabilidad = dtt.Rows(0).Item("id_enc")
                    Else
                        lngIdeEncabezadoContabilidad = 0
                    End If

                    tsmImprimir.Visible = True
                    tsmMovimientoContable.Visible = True
                    tsmImprimirComprobanteContabilidad.Enabled = True

                Else
                    dgvContabilidad.RowCount = 0
                    tsmImprimir.Visible = True
                    tsmMovimientoContable.Visible = False
                    tsmImprimirComprobanteContabilidad.Enabled = False

                End If



            End If
        End If

        ' Permission is checked again after loading, and the form closes if select rights are
        ' missing.
        If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect = False Then
            Me.Close()
        End If

' The success path also reaches this label, so f_blnError is called after every search.
f:
        Dim strError As String = ""
        Call f_blnError(strError)

    End Sub

#End Region

End Class
