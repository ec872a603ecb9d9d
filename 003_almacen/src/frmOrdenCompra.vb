' Edits purchase orders: a header with date, availability number and value, supplier and note, and
' a grid of article lines whose amounts roll up into subtotal, VAT and total. Toolbar buttons are
' built on ts by VisibleMenu on each activation and disposed on each deactivation, and most
' actions first pass a permission object from SqlS.f_Permiso through f_ActivarBarra, which enables
' or locks the fields and decides which buttons are usable. Whether mskFecha is enabled serves as
' the shared "editing" flag, while m_blnEditando picks insert or update in GuardarOrdenCompra.
' Grid edits flow through dgvDetalle_CellEndEdit into CalcularTotal, whose dblSubTotal and
' dblTotalIva fields f_blnDatosCorrectos reads again before saving. A search loads the header with
' f_blnEncabezadoEncontrado and then the lines with Detalle, in that order.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms
Public Class frmOrdenCompra
    Dim m_intRow As Integer
    ''' <summary>
    ''' Set to True at the end of Shown; Activated rechecks the select permission only once this is
    ''' True, so the very first activation leaves that check to Shown.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    Dim m_strReporte As String
    ''' <summary>
    ''' Supplier code written to cod_ter on save; filled by BuscarTercero, BuscarDisponibilidad and
    ''' the order search, and cleared by LimpiarObjetos.
    ''' </summary>
    Public m_strCodigoTercero As String
    ''' <summary>
    ''' Availability number as loaded by the order search, kept apart from the editable
    ''' txtNumDisponibilidad text.
    ''' </summary>
    Public m_strNumeroDisponibilidad As String
    ''' <summary>
    ''' False after Nuevo and True after Modificar; GuardarOrdenCompra uses it to choose between
    ''' inserting a new header and updating the existing one.
    ''' </summary>
    Dim m_blnEditando As Boolean
    ''' <summary>
    ''' Name of the grid column whose edit began, recorded in CellBeginEdit and read by
    ''' cellTextBox_KeyPress to decide whether typed keys are filtered.
    ''' </summary>
    Dim m_strCol As String

    ''' <summary>
    ''' Reused for every button VisibleMenu creates, so after that method runs it refers only to the
    ''' last one added; each button's click is wired with AddHandler to the matching menu handler.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Rounded sums from the last CalcularTotal call; f_blnDatosCorrectos compares their sum with
    ''' the availability value, so they must be recalculated after any grid change.
    ''' </summary>
    Private dblSubTotal As Double, dblTotalIva As Double

    ''' <summary>
    ''' The grid's current text editing control, captured in EditingControlShowing; because it is
    ''' WithEvents, each new assignment moves the KeyPress handler to that control.
    ''' </summary>
    Private WithEvents cellTextBox As System.Windows.Forms.TextBox

    Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Pairs with Activated: buttons are added on every activation and disposed on every
    ''' deactivation, so the set on ts does not accumulate when the user switches between windows.
    ''' </summary>
    Private Sub frmOrdenCompra_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Call VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Shows ts, rebuilds the buttons, then refreshes their enabled state through f_ActivarBarra.
    ''' </summary>
    Private Sub frmOrdenCompra_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ts.Visible = True
        Call VisibleMenu()
        If m_blnMostrado = True Then
            ' f_ActivarBarra refreshes fields and buttons and returns the same permission object,
            ' so its PermisoSelect can be tested inline; a user without select permission loses
            ' the form.
            If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With AutoGenerateColumns off, the grid keeps its designer columns (cod_articulo,
    ''' val_articulo, iva, total and the others), which every method here addresses by name.
    ''' </summary>
    Private Sub frmOrdenCompra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvDetalle
            .AutoGenerateColumns = False
        End With

    End Sub

    ''' <summary>
    ''' Builds one button per action on ts, each calling the same handler as its menu item, and
    ''' gives the menu items the same images. The button names are how f_ActivarBarra and the grid
    ''' focus handlers find them again, so a rename must change every lookup. With Visible False the
    ''' buttons are disposed by name instead; On Error Resume Next lets any failing lookup skip just
    ''' that statement.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                ' The menu item gets the same image as its toolbar twin so both look alike.
                tsmNuevo.Image = frmImg.img.Images("nuevo")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbGuardar"
                tsb.Text = "Guardar"
                tsb.Image = frmImg.img.Images("guardar")
                AddHandler tsb.Click, AddressOf tsmGuardar_Click
                .Items.Add(tsb)
                tsmGuardar.Image = frmImg.img.Images("guardar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images("modificar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images("buscar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images("imprimir")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbInsertarFila"
                tsb.Text = "Insertar Fila"
                tsb.Image = frmImg.img.Images("insertar_fila")
                AddHandler tsb.Click, AddressOf tsmInsertarFila_Click
                .Items.Add(tsb)
                tsmInsertarFila.Image = frmImg.img.Images("insertar_fila")

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminarFila"
                tsb.Text = "Eliminar Fila"
                tsb.Image = frmImg.img.Images("eliminar_fila")
                AddHandler tsb.Click, AddressOf tsmEliminarFila_Click
                .Items.Add(tsb)
                tsmEliminarFila.Image = frmImg.img.Images("eliminar_fila")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep6"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images("cerrar")
            Else
                .Items.Item("tsbNuevo").Dispose()
                .Items.Item("tsbSep1").Dispose()
                .Items.Item("tsbGuardar").Dispose()
                .Items.Item("tsbSep2").Dispose()
                .Items.Item("tsbModificar").Dispose()
                .Items.Item("tsbSep3").Dispose()
                .Items.Item("tsbBuscar").Dispose()
                .Items.Item("tsbSep4").Dispose()
                .Items.Item("tsbImprimir").Dispose()
                .Items.Item("tsbSep5").Dispose()
                .Items.Item("tsbInsertarFila").Dispose()
                .Items.Item("tsbEliminarFila").Dispose()
                .Items.Item("tsbInsertarFila").Dispose()
                .Items.Item("tsbSep6").Dispose()
                .Items.Item("tsbCerrar").Dispose()
            End If
            ' Runs in both branches, so the Salir menu item always carries its image.
            tsmSalir.Image = frmImg.img.Images("salir")
        End With

    End Sub

    ''' <summary>
    ''' First permission check, made when the form is first displayed; afterwards Activated repeats
    ''' it on every return to the form.
    ''' </summary>
    Public Sub frmOrdenCompra_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' "Insertar" with insert permission makes f_ActivarBarra enable and clear the fields, so the
    ''' date and grid are prepared only after that. RowCount 50 gives fifty blank lines; at save,
    ''' f_blnDatosCorrectos removes blank lines again and keeps only the final one.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmNuevo.Click
        If f_ActivarBarra(SqlS.f_Permiso("Insertar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoInsert = False Then Exit Sub
        m_blnEditando = False
        mskFecha.Text = Format(Now, "dd/MM/yyyy")
        mskFecha.Focus()
        dgvDetalle.RowCount = 50
    End Sub

    ''' <summary>
    ''' Sets the whole toolbar and menu state from one permission object. For "Insertar" with insert
    ''' permission it enables and clears the fields; for "Actualizar" with update permission it only
    ''' enables them. The buttons then follow one rule: while fields are enabled only Guardar is on.
    ''' Example: a user with select and insert rights, fields locked and txtIdentificacion empty
    ''' gets Buscar and Nuevo enabled, while Imprimir and Modificar stay off until an order is
    ''' loaded.
    ''' </summary>
    Function f_ActivarBarra(ByRef PermisoUsuario As clsPermiso) As clsPermiso
        On Error Resume Next
        With PermisoUsuario
            If .Accion = "Insertar" And .PermisoInsert Then
                ActDesObjeto(True)
                LimpiarObjetos()
            ElseIf .Accion = "Actualizar" And .PermisoUpdate Then
                ActDesObjeto(True)
            End If
        End With
        ' Everything is switched off first, then switched back on only by the conditions below.
        tsmBuscar.Enabled = False
        tsmNuevo.Enabled = False
        tsmGuardar.Enabled = False
        tsmImprimir.Enabled = False
        tsmModificar.Enabled = False

        ' In VB the "=" comparison binds tighter than And, so this reads PermisoSelect And
        ' (mskFecha.Enabled = False).
        tsmBuscar.Enabled = PermisoUsuario.PermisoSelect And mskFecha.Enabled = False
        tsmNuevo.Enabled = PermisoUsuario.PermisoInsert And mskFecha.Enabled = False
        tsmGuardar.Enabled = mskFecha.Enabled
        ' A non-empty txtIdentificacion marks that an order or supplier is on screen, which
        ' printing needs.
        tsmImprimir.Enabled = PermisoUsuario.PermisoSelect And txtIdentificacion.Text <> "" And mskFecha.Enabled = False

        ' The buttons on ts mirror the menu items; when they have been disposed on deactivation,
        ' On Error Resume Next skips each failing lookup.
        With ts
            .Items.Item("tsbInsertarFila").Enabled = False
            .Items.Item("tsbEliminarFila").Enabled = False
            .Items.Item("tsbBuscar").Enabled = False
            .Items.Item("tsbNuevo").Enabled = False
            .Items.Item("tsbGuardar").Enabled = False
            .Items.Item("tsbImprimir").Enabled = False
            .Items.Item("tsbModificar").Enabled = False
            .Items.Item("tsbEliminar").Enabled = False

            .Items.Item("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect And mskFecha.Enabled = False
            .Items.Item("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert And mskFecha.Enabled = False
            .Items.Item("tsbGuardar").Enabled = mskFecha.Enabled
            .Items.Item("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And txtIdentificacion.Text <> "" And mskFecha.Enabled = False
            .Items.Item("tsbModificar").Enabled = PermisoUsuario.PermisoUpdate And txtIdentificacion.Text <> "" And mskFecha.Enabled = False
        End With
        ' Returns the same object the caller passed in, so callers can test its permission flags
        ' directly.
        f_ActivarBarra = PermisoUsuario
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Enables or locks every header input together with the grid; the enabled state of mskFecha is
    ''' what f_ActivarBarra and tsmCerrar_Click read as "editing".
    ''' </summary>
    Private Sub ActDesObjeto(ByRef Activar As Boolean)
        pg.ActDes(mskFecha, Activar, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtNumDisponibilidad, Activar, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtIdentificacion, Activar, Nothing, "Vacio", "Vacio")
        btnSeleccionarTercero.Enabled = Activar
        pg.ActDes(txtObservacion, Activar, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtValorDisponibilidad, Activar, Nothing, "Vacio", "Vacio")
        If Activar = True Then
            dgvDetalle.Enabled = True
        Else
            dgvDetalle.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Resets header and grid for a new entry or before loading a found order; the grid shrinks to
    ''' one row, whose cells are then blanked. The dblSubTotal and dblTotalIva fields keep their
    ''' values until CalcularTotal runs again.
    ''' </summary>
    Private Sub LimpiarObjetos()
        txtNumOrden.Text = ""
        ' Sets the mask's empty-placeholder text, which IsDate rejects at save.
        mskFecha.Text = "__/__/____"
        txtIdentificacion.Text = ""
        txtTercero.Text = ""
        txtObservacion.Text = ""
        m_strCodigoTercero = ""
        txtNumDisponibilidad.Text = ""
        txtValorDisponibilidad.Text = "0"
        dgvDetalle.RowCount = 1
        With dgvDetalle.Rows(0)
            .Cells("cod_articulo").Value = ""
            .Cells("nom_articulo").Value = ""
            .Cells("descripcion").Value = ""
            .Cells("val_articulo").Value = 0
            .Cells("iva_articulo").Value = 0
            .Cells("iva").Value = 0
            .Cells("total").Value = 0
        End With
        txtSubTotal.Text = "0"
        txtTotalIVA.Text = "0"
        txtTotal.Text = "0"

    End Sub

    ''' <summary>
    ''' "Actualizar" enables the fields without clearing them, so the loaded order stays on screen
    ''' for editing.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmModificar.Click
        If f_ActivarBarra(SqlS.f_Permiso("Actualizar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoUpdate = False Then Exit Sub
        m_blnEditando = True
        pg.Des(txtNumOrden)
        mskFecha.Focus()

    End Sub

    ''' <summary>
    ''' Asks for an order number; an empty answer, including Cancel, skips the lookup.
    ''' f_blnEncabezadoEncontrado returns 1 when found and 2 when not, and Detalle must run after it
    ''' because it reads txtNumOrden.Text that the header lookup fills.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmBuscar.Click
        Dim blnEnc As Byte
        Dim strCodigoOrden As String
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
        strCodigoOrden = InputBox("Número de orden compra", "Orden de compra")
        ' The normal path also falls through to Err_Renamed, so pg.f_blnError("") runs on every
        ' search, not only after an error.
        On Error GoTo Err_Renamed
        If strCodigoOrden <> "" Then
            blnEnc = f_blnEncabezadoEncontrado(strCodigoOrden)
            If blnEnc = 1 Then
                Detalle()
            ElseIf blnEnc = 2 Then
                LimpiarObjetos()
                MsgBox("La orden de compra no se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
            End If
        End If
        ' Second refresh, made now that txtIdentificacion may be filled, so Imprimir and Modificar
        ' can become enabled for the loaded order.
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then
            Me.Close()
        End If
Err_Renamed:
        If pg.f_blnError("") Then
        End If

    End Sub

    ''' <summary>
    ''' Prints the order shown on screen; mdisysalmacen is disabled while the report dialog is open
    ''' and re-enabled at Err_Renamed, which both the success and error paths reach.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmImprimir.Click
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
        On Error GoTo Err_Renamed
        mdisysalmacen.Enabled = False
        With frmReporteNet
            ' The report file is looked up in a Reportes folder under the application directory.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\" & "orden_compra.rpt")

            ' Values are wrapped in single quotes so each formula field receives them as a Crystal
            ' string literal.
            .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields("departamento").Text = "'" & g_strNombreDepartamento & "'"

            ' The order number from txtNumOrden is appended without quotes, so the view is
            ' filtered by it as a numeric value.
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_compra WHERE num_orden_compra =" & txtNumOrden.Text, g_strConexion))

            .Text = "Orden de compra"
            .ShowDialog()

        End With
Err_Renamed:
        mdisysalmacen.Enabled = True
        If pg.f_blnError("") Then
        End If
    End Sub

    ''' <summary>
    ''' While editing, Cerrar cancels the edit by locking and clearing the fields and refreshing the
    ''' buttons; only when nothing is being edited does it close the form.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCerrar.Click
        If mskFecha.Enabled = True Then
            ActDesObjeto(False)
            LimpiarObjetos()
            If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Hides ts together with the form so no stale buttons remain shown once it is gone.
    ''' </summary>
    Private Sub frmOrdenCompra_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Dispose()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSalir.Click
        mdisysalmacen.Close()
    End Sub

    ''' <summary>
    ''' Validation and confirmation come first, so nothing is written unless both pass. The normal
    ''' path falls through to Err_Renamed as well; the transaction is rolled back only when
    ''' pg.f_blnError("") returns True.
    ''' </summary>
    Public Sub tsmGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmGuardar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        On Error GoTo Err_Renamed
        ' GuardarOrdenCompra commits on its own; locking the fields afterwards leaves the saved
        ' order displayed, so the refresh below enables Imprimir and Modificar.
        GuardarOrdenCompra()
        ActDesObjeto(False)
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then
            Me.Close()
        End If
Err_Renamed:
        If pg.f_blnError("") Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If

    End Sub

    ''' <summary>
    ''' Each change clears the supplier name and looks it up again, so a non-empty txtTercero means
    ''' the identification matched a row in tercero, which f_blnDatosCorrectos requires.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        txtTercero.Text = ""
        If txtIdentificacion.Text <> "" Then BuscarTercero()
    End Sub

    ''' <summary>
    ''' Single quotes are doubled before the lookup, and only the first matching row is used. With
    ''' no match, txtTercero stays empty and m_strCodigoTercero keeps whatever it held before.
    ''' </summary>
    Private Sub BuscarTercero()
        Dim dtTercero As DataTable

        dtTercero = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & Replace(txtIdentificacion.Text, "'", "''") & "'", g_strConexion)
        If dtTercero.Rows.Count > 0 Then
            txtTercero.Text = dtTercero.Rows(0).Item("nom_ter")
            m_strCodigoTercero = dtTercero.Rows(0).Item("cod_ter")
        End If
    End Sub

    ''' <summary>
    ''' The selector opens modally with m_strEnviar set to "Orden Compra".
    ''' </summary>
    Private Sub btnSeleccionarTercero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarTercero.Click
        With frmTerceroSeleccionar
            .m_strEnviar = "Orden Compra"
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Enter moves on: to the selector button when no supplier name was found, otherwise to the
    ''' observation field.
    ''' </summary>
    Private Sub txtIdentificacion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdentificacion.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtTercero.Text = "" Then
                btnSeleccionarTercero.Focus()
            Else
                txtObservacion.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the column being edited before its editing control is shown, so cellTextBox_KeyPress
    ''' can check it.
    ''' </summary>
    Private Sub dgvDetalle_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvDetalle.CellBeginEdit
        m_strCol = dgvDetalle.Columns(e.ColumnIndex).Name
    End Sub

    ''' <summary>
    ''' Acts only on the btnBuscarArticulo column and hands the current row's code to the article
    ''' selector; it reads CurrentRow, so a current row must exist.
    ''' </summary>
    Private Sub dgvDetalle_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellClick
        With frmArticuloSeleccionar
            If e.ColumnIndex = dgvDetalle.Columns("btnBuscarArticulo").Index Then
                .g_strEnviar = "Orden Compra"
                .m_strCodigoArticulo = dgvDetalle("cod_articulo", dgvDetalle.CurrentRow.Index).Value
                .ShowDialog()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Recomputes one line after an edit. Rows without a code are ignored; otherwise blank
    ''' quantity, price and VAT% cells become 0, and the line total (quantity × price) and VAT
    ''' amount (quantity × price × VAT% / 100) are refreshed for the edited column. Example:
    ''' quantity 3, price 1,000 and VAT 19 give a total of 3,000 and VAT of 570. Grand totals
    ''' follow, then the duplicate check.
    ''' </summary>
    Private Sub dgvDetalle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellEndEdit
        Dim Fila As DataGridViewCell
        Dim R As DataGridViewRow

        ' The empty Then branch means rows whose code is Nothing or empty get no processing at
        ' all.
        If IsNothing(dgvDetalle.Rows(e.RowIndex).Cells("cod_articulo").Value) = True Or dgvDetalle.Rows(e.RowIndex).Cells("cod_articulo").Value = "" Then
        Else
            Fila = dgvDetalle.Rows(e.RowIndex).Cells("cod_articulo")
            R = dgvDetalle.Rows(e.RowIndex)
            ' Blank cells become 0 so the multiplications below never meet Nothing or an empty
            ' string.
            If R.Cells("can_articulo").Value Is Nothing = True Then
                R.Cells("can_articulo").Value = 0
            ElseIf R.Cells("can_articulo").Value.ToString = "" Then
                R.Cells("can_articulo").Value = 0
            End If
            If R.Cells("val_articulo").Value Is Nothing = True Then
                R.Cells("val_articulo").Value = 0
            ElseIf R.Cells("val_articulo").Value.ToString = "" Then
                R.Cells("val_articulo").Value = 0
            End If
            If R.Cells("iva_articulo").Value Is Nothing = True Then
                R.Cells("iva_articulo").Value = 0
            ElseIf R.Cells("iva_articulo").Value.ToString = "" Then
                R.Cells("iva_articulo").Value = 0
            End If

            ' A new code clears the name, looks the article up, and zeroes the VAT%, VAT and total
            ' so no amounts from the previous article remain.
            If dgvDetalle.Columns("cod_articulo").Index = e.ColumnIndex Then
                dgvDetalle("nom_articulo", dgvDetalle.CurrentRow.Index).Value = ""

                If dgvDetalle("cod_articulo", dgvDetalle.CurrentRow.Index).Value <> "" Then
                    BuscarArticulo()
                    dgvDetalle("iva_articulo", dgvDetalle.CurrentRow.Index).Value = 0
                    dgvDetalle("iva", dgvDetalle.CurrentRow.Index).Value = 0
                    dgvDetalle("total", dgvDetalle.CurrentRow.Index).Value = 0
                End If
            End If
            ' The total is recomputed only when the other factor is non-zero; with quantity 0 the
            ' old total is left as it is.
            If e.ColumnIndex = dgvDetalle.Columns("val_articulo").Index Then
                With dgvDetalle
                    If pg.f_Val(dgvDetalle("can_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 Then
                        dgvDetalle("total", dgvDetalle.CurrentRow.Index).Value = dgvDetalle("can_articulo", dgvDetalle.CurrentRow.Index).Value * dgvDetalle("val_articulo", dgvDetalle.CurrentRow.Index).Value
                    End If
                End With
            End If
            If e.ColumnIndex = dgvDetalle.Columns("can_articulo").Index Then
                With dgvDetalle
                    If pg.f_Val(dgvDetalle("val_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 Then
                        dgvDetalle("total", dgvDetalle.CurrentRow.Index).Value = dgvDetalle("can_articulo", dgvDetalle.CurrentRow.Index).Value * dgvDetalle("val_articulo", dgvDetalle.CurrentRow.Index).Value
                    End If
                End With
            End If
            ' Editing the VAT% recomputes the VAT amount only when both quantity and price are
            ' non-zero.
            If e.ColumnIndex = dgvDetalle.Columns("iva_articulo").Index Then
                With dgvDetalle
                    If pg.f_Val(dgvDetalle("can_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 And pg.f_Val(dgvDetalle("val_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 Then
                        dgvDetalle("iva", dgvDetalle.CurrentRow.Index).Value = (dgvDetalle("can_articulo", dgvDetalle.CurrentRow.Index).Value * dgvDetalle("val_articulo", dgvDetalle.CurrentRow.Index).Value) * (dgvDetalle("iva_articulo", dgvDetalle.CurrentRow.Index).Value / 100)
                    End If
                End With
            End If
            ' A quantity change also refreshes the VAT amount using the row's current VAT%, with a
            ' blank percentage passed through pg.f_Val.
            If e.ColumnIndex = dgvDetalle.Columns("can_articulo").Index Then
                With dgvDetalle
                    If pg.f_Val(dgvDetalle("val_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 Then
                        dgvDetalle("iva", dgvDetalle.CurrentRow.Index).Value = (dgvDetalle("can_articulo", dgvDetalle.CurrentRow.Index).Value * dgvDetalle("val_articulo", dgvDetalle.CurrentRow.Index).Value) * (pg.f_Val(dgvDetalle("iva_articulo", dgvDetalle.CurrentRow.Index).Value) / 100)
                    End If
                End With
            End If
            If e.ColumnIndex = dgvDetalle.Columns("val_articulo").Index Then
                With dgvDetalle
                    If pg.f_Val(dgvDetalle("can_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 Then
                        dgvDetalle("iva", dgvDetalle.CurrentRow.Index).Value = (dgvDetalle("can_articulo", dgvDetalle.CurrentRow.Index).Value * dgvDetalle("val_articulo", dgvDetalle.CurrentRow.Index).Value) * (pg.f_Val(dgvDetalle("iva_articulo", dgvDetalle.CurrentRow.Index).Value) / 100)
                    End If
                End With
            End If
            CalcularTotal()
            ' Codes are compared case-insensitively against every other row; for a duplicate, such
            ' as "ab1" typed where "AB1" already exists, the row keeps its code but its name,
            ' quantity, price and VAT% are reset.
            If f_blnArticulo_En_Grilla(e.RowIndex) Then
                With dgvDetalle
                    .Item("nom_articulo", .CurrentRow.Index).Value = ""
                    .Item("can_articulo", .CurrentRow.Index).Value = 0
                    .Item("val_articulo", .CurrentRow.Index).Value = 0
                    .Item("iva_articulo", .CurrentRow.Index).Value = 0
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only articles whose con_devolutivo is not 'S' are found. When none matches, nom_articulo
    ''' stays empty (CellEndEdit cleared it first), and f_blnDatosCorrectos then refuses the save.
    ''' </summary>
    Private Sub BuscarArticulo()
        Dim dtArticulo As DataTable
        On Error GoTo Err_Renamed
        dtArticulo = SqlS.f_dtDataTable("SELECT nom_articulo, cod_articulo FROM alm_articulo WHERE cod_articulo ='" & Replace(Convert.ToString(dgvDetalle("cod_articulo", dgvDetalle.CurrentRow.Index).Value), "'", "''") & "' and " & "con_devolutivo<>'S'", g_strConexion)
        If dtArticulo.Rows.Count > 0 Then
            dgvDetalle("nom_articulo", dgvDetalle.CurrentRow.Index).Value = dtArticulo.Rows(0).Item("nom_articulo")
        End If
Err_Renamed:
        If pg.f_blnError("") Then
        End If
    End Sub

    ''' <summary>
    ''' Sums the total column and then the iva column over every row, rounding each sum to whole
    ''' units before display. Example: line totals 1,250.40 and 999.70 sum to 2,250.10, which rounds
    ''' to 2,250 and shows as "2,250.00". Math.Round without a mode rounds halves to even, so
    ''' 2,250.5 also becomes 2,250.
    ''' </summary>
    Private Sub CalcularTotal()
        Dim i As Integer

        dblSubTotal = 0
        dblTotalIva = 0

        For i = 0 To CInt(dgvDetalle.RowCount - 1)
            If dgvDetalle.Rows(i).Cells("total").Value Is Nothing = False And pg.f_Val(dgvDetalle.Rows(i).Cells("total").Value) <> 0 Then
                dblSubTotal += dgvDetalle.Rows(i).Cells("total").Value
            End If
        Next
        dblSubTotal = Math.Round(dblSubTotal)
        txtSubTotal.Text = Format(dblSubTotal, "n2")

        For i = 0 To CInt(dgvDetalle.Rows.Count - 1)
            If dgvDetalle.Rows(i).Cells("iva").Value Is Nothing = False And pg.f_Val(dgvDetalle.Rows(i).Cells("iva").Value) <> 0 Then
                dblTotalIva += dgvDetalle.Rows(i).Cells("iva").Value
            End If
        Next
        dblTotalIva = Math.Round(dblTotalIva)
        txtTotalIVA.Text = Format(dblTotalIva, "n2")

        txtTotal.Text = Format(dblTotalIva + dblSubTotal, "n2")

        ' The uppercased text placed in lblValorLetras is what GuardarOrdenCompra stores in
        ' valor_letras.
        lblValorLetras.Text = UCase(pg.f_strNumeroPalabra(pg.f_Val(txtTotal.Text), " " & monedapais, monedapais1, 0))

    End Sub

    ''' <summary>
    ''' Returns True as soon as another row holds the same code, ignoring case; if none does, the
    ''' function ends without assigning and returns False.
    ''' </summary>
    Private Function f_blnArticulo_En_Grilla(ByVal Row As Long) As Boolean
        Dim i As Integer
        With dgvDetalle
            For i = 0 To .RowCount - 1
                If i <> Row Then
                    If UCase(.Rows(i).Cells("cod_articulo").Value) = UCase(.Rows(Row).Cells("cod_articulo").Value) Then
                        f_blnArticulo_En_Grilla = True
                        Exit For
                    End If
                End If
            Next
        End With
    End Function

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows its message and returns the default
    ''' False. The date must be valid, not after today and inside g_intAñoProcesar. When
    ''' g_strAfectarContabilidad is "S", an availability number and value are required and must
    ''' match the total. A supplier must have been found. Then blank lines are removed and each
    ''' remaining line is checked.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If IsDate(mskFecha.Text) = False Then
            MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'", MsgBoxStyle.Information, g_strApp)
            mskFecha.Focus()
            Exit Function
        ElseIf CDate(mskFecha.Text) > Today Then
            MsgBox("La fecha de la orden de compra no debe ser mayor de la fecha actual: " & CStr(Today), MsgBoxStyle.Information, g_strApp)
            mskFecha.Focus()
            Exit Function
        ElseIf g_intAñoProcesar <> Year(CDate(mskFecha.Text)) Then
            MsgBox("La fecha de la orden de compra no corresponde al año en proceso", MsgBoxStyle.Information, g_strApp)
            Exit Function
        ElseIf (txtNumDisponibilidad.Text = "" Or Val(txtNumDisponibilidad.Text) = 0) And g_strAfectarContabilidad = "S" Then
            MsgBox("Debe ingresar un número de disponibilidad que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
            txtNumDisponibilidad.Focus()
            Exit Function
        ElseIf (txtValorDisponibilidad.Text = "" Or Val(txtValorDisponibilidad.Text) = 0) And g_strAfectarContabilidad = "S" Then
            MsgBox("La disponibilidad no tiene valor asignado.", MsgBoxStyle.Information, g_strApp)
            txtNumDisponibilidad.Focus()
            Exit Function
        ElseIf txtTercero.Text = "" Then
            MsgBox("Debe ingresar el proveedor.", MsgBoxStyle.Information, g_strApp)
            txtIdentificacion.Focus()
            Exit Function

        ElseIf (pg.f_Val(txtTotal.Text) > pg.f_Val(txtValorDisponibilidad.Text) Or pg.f_Val(txtTotal.Text) < pg.f_Val(txtValorDisponibilidad.Text)) And g_strAfectarContabilidad = "S" Then
            MsgBox("El valor de los detalles de la orden de compra no corresponde al valor de la disponibilidad.", MsgBoxStyle.Information, g_strApp)
            dgvDetalle.Focus()
            Exit Function
        End If


        With dgvDetalle
            Dim i As Integer
            Dim blnExit As Boolean
            ' Removes blank-code rows one at a time, restarting the For after each removal because
            ' indices shift, and stops once the only blank row is the last one. Example: codes A,
            ' "", B, "" become A, B, "". The checks below and the save loop stop at RowCount - 2,
            ' skipping that final blank row.
            Do While Not blnExit
                For i = 0 To .RowCount - 1
                    If .Rows(i).Cells("cod_articulo").Value = "" Then
                        If i <> .RowCount - 1 Then
                            .Rows.RemoveAt(i)
                            Exit For
                        Else
                            blnExit = True
                        End If
                    End If
                Next

            Loop
            For i = 0 To .RowCount - 2
                If .Rows(i).Cells("cod_articulo").Value = "" Then
                    MsgBox("Debe ingresar el código del elemento.", MsgBoxStyle.Information, g_strApp)
                    Exit Function
                End If
            Next
            For i = 0 To .RowCount - 2
                If .Rows(i).Cells("nom_articulo").Value = "" Then
                    MsgBox("Debe ingresar un elemento que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                    Exit Function
                End If
            Next
            For i = 0 To .RowCount - 2
                ' A quantity of 0 on any kept line stops the save.
                If .Rows(i).Cells("can_articulo").Value = 0 Then
                    MsgBox("Debe ingresar la can_articulo del elemento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    Exit Function
                End If
            Next
            For i = 0 To .RowCount - 2
                If pg.f_Val(.Rows(i).Cells("iva_articulo").Value) > 100 Then
                    MsgBox("El valor del I.V.A. no puede ser mayor de 100.", MsgBoxStyle.Information, g_strApp)
                    Exit Function
                End If
            Next

        End With
        ' Applies whenever some availability value is set, even outside accounting mode, using the
        ' sums from the last CalcularTotal.
        If pg.f_Val(txtValorDisponibilidad.Text) > 0 And (dblSubTotal + dblTotalIva) > pg.f_Val(txtValorDisponibilidad.Text) Then
            MsgBox("El valor de la orden de compra supera el valor de la disponibilidad.", MsgBoxStyle.Information, g_strApp)
            dgvDetalle.Focus()
            Exit Function
        End If

        ' Reached only when every check above has passed.
        f_blnDatosCorrectos = True

    End Function


    ''' <summary>
    ''' Runs everything in one transaction, g_Transaccion, so the caller can roll it back on error.
    ''' A new order takes its number from alm_configuracion, bumps that counter and inserts the
    ''' header. An edit updates the header and deletes its existing lines. In both cases every grid
    ''' line except the final blank one is inserted again, then the transaction is committed.
    ''' </summary>
    Private Sub GuardarOrdenCompra()
        Dim i As Integer

        If m_blnEditando = False Then

            g_Transaccion = cn.BeginTransaction
            ' The number is read and the counter increased inside the same transaction, so a
            ' rollback undoes both together.
            txtNumOrden.Text = sqls.f_strMaximoMas1("alm_configuracion", "num_orden_compra", cn, g_Transaccion)

            sqls.f_intSQL("UPDATE alm_configuracion SET num_orden_compra = num_orden_compra + 1", cn, g_Transaccion)

            ' The date goes out as yyyyMMdd. Str always writes "." as the decimal separator,
            ' whatever the regional settings, while CDbl reads the formatted availability text
            ' using the current culture. Signatory names and posts are read from
            ' view_alm_configuracion inside the transaction.
            sqls.f_intSQL("INSERT INTO alm_orden_compra_encabezado(num_orden_compra, fec_orden_compra, cod_ter, des_orden_compra, det_orden_compra, ide_usuario, ordenador_gasto, ordenador_gasto_cargo, certifica_orden_compra, certifica_orden_compra_cargo, prepara_orden_compra, prepara_orden_compra_cargo, elabora_orden_compra, elabora_orden_compra_cargo, valor_letras,valor_disponibilidad, num_disponibilidad, año) " & _
            "VALUES('" & f_strComillas(txtNumOrden.Text) & "','" & Format(CDate(mskFecha.Text), "yyyyMMdd") & "','" & f_strComillas(m_strCodigoTercero) & "','0','" & Replace(txtObservacion.Text, "'", "''") & "','" & g_lngIdeUsuario & "','" & f_strComillas(g_strNombreAlcalde) & "','" & f_strComillas(g_strNombreAlcaldeCargo) & "','" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_tercero_certifica_orden_compra", cn, g_Transaccion)) & "','" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_cargo_certifica_orden_compra", cn, g_Transaccion)) & "','" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_tercero_prepara_orden_compra", cn, g_Transaccion)) & "','" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_cargo_prepara_orden_compra", cn, g_Transaccion)) & "','" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_tercero_elabora_orden_compra", cn, g_Transaccion)) & "','" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_cargo_elabora_orden_compra", cn, g_Transaccion)) & "','" & f_strComillas(lblValorLetras.Text) & "','" & Str(CDbl(txtValorDisponibilidad.Text)) & "','" & f_strComillas(IIf(txtNumDisponibilidad.Text = "", 0, txtNumDisponibilidad.Text)) & "','" & g_intAñoProcesar & "')", cn, g_Transaccion)

        ElseIf m_blnEditando = True Then

            g_Transaccion = cn.BeginTransaction
            ' The header is matched by the order number shown in txtNumOrden, which the search
            ' left disabled for editing.
            sqls.f_intSQL("UPDATE alm_orden_compra_encabezado SET num_orden_compra ='" & f_strComillas(txtNumOrden.Text) & "', " & "fec_orden_compra ='" & Format(CDate(mskFecha.Text), "yyyyMMdd") & "'" & ", " & "cod_ter ='" & f_strComillas(m_strCodigoTercero) & "'" & ", " & "des_orden_compra ='0'" & ", " & "det_orden_compra ='" & Replace(txtObservacion.Text, "'", "''") & "'" & ", " & "ide_usuario ='" & g_lngIdeUsuario & "'" & ", " & "valor_disponibilidad ='" & Str(CDbl(txtValorDisponibilidad.Text)) & "'" & ", " & _
            "ordenador_gasto='" & f_strComillas(g_strNombreAlcalde) & "', " & _
            "ordenador_gasto_cargo='" & f_strComillas(g_strNombreAlcaldeCargo) & "', " & _
            "certifica_orden_compra='" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_tercero_certifica_orden_compra", cn, g_Transaccion)) & "', " & _
            "certifica_orden_compra_cargo='" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_cargo_certifica_orden_compra", cn, g_Transaccion)) & "', " & _
            "prepara_orden_compra='" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_tercero_prepara_orden_compra", cn, g_Transaccion)) & "', " & _
            "prepara_orden_compra_cargo='" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_cargo_prepara_orden_compra", cn, g_Transaccion)) & "', " & _
            "elabora_orden_compra='" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_tercero_elabora_orden_compra", cn, g_Transaccion)) & "', " & _
            "elabora_orden_compra_cargo='" & f_strComillas(sqls.f_strCampo("view_alm_configuracion", "nom_cargo_elabora_orden_compra", cn, g_Transaccion)) & "', " & _
            "valor_letras = '" & f_strComillas(lblValorLetras.Text) & "', " & _
            "num_disponibilidad = '" & f_strComillas(IIf(txtNumDisponibilidad.Text = "", 0, txtNumDisponibilidad.Text)) & "', " & _
            "año='" & g_intAñoProcesar & "' " & _
            "WHERE num_orden_compra ='" & f_strComillas(txtNumOrden.Text) & "'", cn, g_Transaccion)

            ' Old lines are removed so the loop below writes the full current set rather than
            ' adding to it.
            If m_blnEditando = True Then
                sqls.f_intSQL("DELETE FROM alm_orden_compra_detalle WHERE num_orden_compra =" & txtNumOrden.Text, cn, g_Transaccion)
            End If
        End If

        With dgvDetalle
            ' Stops at RowCount - 2 because f_blnDatosCorrectos left the last row as the single
            ' blank one.
            For i = 0 To .RowCount - 2
                sqls.f_intSQL("INSERT INTO alm_orden_compra_detalle(num_orden_compra, cod_articulo, des_articulo, can_articulo, val_articulo, iva_articulo, iva_valor) " & _
                "VALUES('" & txtNumOrden.Text & "','" & Replace(Convert.ToString(.Rows(i).Cells("cod_articulo").Value), "'", "''") & "','" & Replace(Convert.ToString(.Rows(i).Cells("descripcion").Value), "'", "''") & "', '" & Str(.Rows(i).Cells("can_articulo").Value) & "','" & Str(.Rows(i).Cells("val_articulo").Value) & "','" & Str(.Rows(i).Cells("iva_articulo").Value) & "','" & Str(.Rows(i).Cells("iva").Value) & "')", cn, g_Transaccion)
            Next
        End With
        ' The commit happens only after every statement has run; an error before this point leaves
        ' the work for the caller's rollback.
        g_Transaccion.Commit()
        MsgBox("La orden de Pedido se registro con éxito.", MsgBoxStyle.Information, "Importante")

    End Sub

    ''' <summary>
    ''' Converts to string first, so Nothing becomes an empty string, then doubles each single
    ''' quote: "l'art" becomes "l''art".
    ''' </summary>
    Private Function f_strComillas(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    ''' <summary>
    ''' Returns 1 and fills the header fields from the first row of view_alm_orden_compra when the
    ''' order exists, otherwise returns 2 and changes nothing. The fields are cleared first, so no
    ''' values from an earlier order remain.
    ''' </summary>
    Private Function f_blnEncabezadoEncontrado(ByVal numero As String) As Byte
        Dim dtDatos As DataTable

        dtDatos = sqls.f_dtDataTable("SELECT * FROM view_alm_orden_compra WHERE num_orden_compra = '" & Replace(numero, "'", "''") & "'", g_strConexion)
        If dtDatos.Rows.Count > 0 Then
            LimpiarObjetos()
            txtNumOrden.Text = dtDatos.Rows(0).Item("num_orden_compra")
            ' The stored date is reformatted to dd/MM/yyyy to fit the mask.
            mskFecha.Text = Format(CDate(dtDatos.Rows(0).Item("fec_orden_compra")), "dd/MM/yyyy")
            txtNumDisponibilidad.Text = pg.f_strNulo(dtDatos.Rows(0).Item("num_disponibilidad"))
            m_strNumeroDisponibilidad = pg.f_strNulo(dtDatos.Rows(0).Item("num_disponibilidad"))
            txtValorDisponibilidad.Text = Format(pg.f_dblNulo(dtDatos.Rows(0).Item("valor_disponibilidad")), "##,###.00")
            ' Setting the identification fires TextChanged and BuscarTercero; the two lines after
            ' it then overwrite the code and name with the values from the view.
            txtIdentificacion.Text = dtDatos.Rows(0).Item("nit_ter")
            m_strCodigoTercero = dtDatos.Rows(0).Item("cod_ter")
            txtTercero.Text = dtDatos.Rows(0).Item("nom_ter")
            txtObservacion.Text = dtDatos.Rows(0).Item("det_orden_compra")
            f_blnEncabezadoEncontrado = 1
        Else
            f_blnEncabezadoEncontrado = 2
        End If
        pg.dtCerrar(dtDatos)

    End Function

    ''' <summary>
    ''' Fills the grid from the same view, one row per line, using the number the header lookup
    ''' placed in txtNumOrden. Rows are appended after the single row LimpiarObjetos left and filled
    ''' from index 0, so with 3 lines RowCount becomes 4 and the last row stays blank, as the save
    ''' expects. Totals are recomputed as quantity × price, while VAT amounts come as stored.
    ''' </summary>
    Private Sub Detalle()
        Dim dtDetalle As DataTable
        Dim i As Integer

        Dim Detalles As DataGridViewRowCollection = dgvDetalle.Rows

        dtDetalle = sqls.f_dtDataTable("SELECT * FROM view_alm_orden_compra WHERE num_orden_compra = " & txtNumOrden.Text, g_strConexion)

        If dtDetalle.Rows.Count > 0 Then
            For i = 0 To CInt(dtDetalle.Rows.Count - 1)
                Detalles.Add()
            Next
            For i = 0 To CInt(dtDetalle.Rows.Count - 1)
                Detalles.Item(i).Cells("cod_articulo").Value = dtDetalle.Rows(i).Item("cod_articulo")
                Detalles.Item(i).Cells("nom_articulo").Value = dtDetalle.Rows(i).Item("nom_articulo")
                Detalles.Item(i).Cells("descripcion").Value = dtDetalle.Rows(i).Item("des_articulo")
                Detalles.Item(i).Cells("can_articulo").Value = dtDetalle.Rows(i).Item("can_articulo")
                Detalles.Item(i).Cells("val_articulo").Value = dtDetalle.Rows(i).Item("val_articulo")
                Detalles.Item(i).Cells("iva_articulo").Value = dtDetalle.Rows(i).Item("iva_articulo")
                Detalles.Item(i).Cells("iva").Value = dtDetalle.Rows(i).Item("iva_valor")
                Detalles.Item(i).Cells("total").Value = Detalles.Item(i).Cells("can_articulo").Value * Detalles.Item(i).Cells("val_articulo").Value
            Next

            CalcularTotal()
        End If
        pg.dtCerrar(dtDetalle)
    End Sub

    ''' <summary>
    ''' The availability lookup runs when the field loses focus, not on every keystroke.
    ''' </summary>
    Private Sub txtNumDisponibilidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumDisponibilidad.LostFocus
        If txtNumDisponibilidad.Text <> "" Then BuscarDisponibilidad()
    End Sub

    ''' <summary>
    ''' Looks up an availability record of type 'DIS'. When found, it fills the value, note and
    ''' supplier, and setting txtIdentificacion also triggers BuscarTercero before the name is set
    ''' here with any "*" removed. When nothing is found, the value becomes 0 and the supplier is
    ''' cleared.
    ''' </summary>
    Private Sub BuscarDisponibilidad()
        Dim dtDatos As DataTable

        dtDatos = sqls.f_dtDataTable("SELECT * FROM view_pre_encabezado_tercero WHERE num_enc='" & Replace(txtNumDisponibilidad.Text, "'", "''") & "' And cod_tmp='DIS'", g_strConexion)

        If dtDatos.Rows.Count = 0 Then
            txtValorDisponibilidad.Text = 0
            txtIdentificacion.Text = ""
            txtTercero.Text = ""
            m_strCodigoTercero = ""
        Else
            txtValorDisponibilidad.Text = Format(dtDatos.Rows(0).Item("deb_enc"), "##,###.00")
            txtObservacion.Text = dtDatos.Rows(0).Item("des_enc")
            txtIdentificacion.Text = dtDatos.Rows(0).Item("nit_ter")
            txtTercero.Text = Replace(dtDatos.Rows(0).Item("nom_ter"), "*", "")
            m_strCodigoTercero = dtDatos.Rows(0).Item("cod_ter")
        End If
    End Sub

    ''' <summary>
    ''' Runs each time a text cell starts editing: it captures the editor so its keys can be
    ''' filtered, limits input to 18 characters and styles the cell being edited.
    ''' </summary>
    Private Sub dgvDetalle_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvDetalle.EditingControlShowing

        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            cellTextBox = CType(e.Control, TextBox)
            If Not (cellTextBox Is Nothing) Then
                cellTextBox.MaxLength = 18

            End If

            With e.CellStyle
                .Font = New Font(.Font.FontFamily, 10, FontStyle.Bold)
                .ForeColor = Color.DarkGreen
                .BackColor = SystemColors.Info
            End With

        End If
    End Sub

    ''' <summary>
    ''' Intercepts the Enter key in the observation field; other keys pass through unchanged.
    ''' </summary>
    Private Sub txtObservacion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacion.KeyPress
        If e.KeyChar = Chr(13) Then
            e.KeyChar = ""
        End If
    End Sub

    Public Sub tsmInsertarFila_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmInsertarFila.Click
        dgvDetalle.Rows.Add()
    End Sub

    ''' <summary>
    ''' Ignores the call when there is no current row or it is the grid's new-row placeholder, and
    ''' refreshes the totals after a removal.
    ''' </summary>
    Public Sub tsmEliminarFila_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminarFila.Click
        If dgvDetalle.CurrentRow Is Nothing OrElse dgvDetalle.CurrentRow.IsNewRow Then Exit Sub
        dgvDetalle.Rows.RemoveAt(dgvDetalle.CurrentRow.Index)
        CalcularTotal()
    End Sub

    ''' <summary>
    ''' Insert and delete are offered only while the grid has focus and is not read-only; LostFocus
    ''' turns them off again. On Error Resume Next covers the buttons being absent after
    ''' deactivation.
    ''' </summary>
    Private Sub dgvDetalle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetalle.GotFocus
        On Error Resume Next
        ts.Items("tsbEliminarFila").Enabled = Not dgvDetalle.ReadOnly
        ts.Items("tsbInsertarFila").Enabled = Not dgvDetalle.ReadOnly
        tsmEliminarFila.Enabled = Not dgvDetalle.ReadOnly
        tsmInsertarFila.Enabled = Not dgvDetalle.ReadOnly
    End Sub

    Private Sub dgvDetalle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetalle.LostFocus
        On Error Resume Next
        ts.Items("tsbEliminarFila").Enabled = False
        ts.Items("tsbInsertarFila").Enabled = False
        tsmEliminarFila.Enabled = False
        tsmInsertarFila.Enabled = False
    End Sub

    ''' <summary>
    ''' Centres grp at the top of the form, for example client width 1,000 and grp width 600 give
    ''' Left 200. When mdisysalmacen.tsBarra is disabled, grp stays hidden and the grid fills the
    ''' client area; otherwise grp is shown and spl is placed below it.
    ''' </summary>
    Private Sub frmOrdenCompra_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
        With grp
            .Top = 4
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With
        If mdisysalmacen.tsBarra.Enabled = False Then
            With dgvDetalle
                .Top = 4
                .Height = Me.ClientRectangle.Height - 8
                .Width = Me.ClientRectangle.Width - 8
            End With
        Else
            grp.Visible = True
            With spl
                .Top = grp.Top + grp.Height + 4
                .Height = Me.ClientRectangle.Height - grp.Height - 8
                .Width = Me.ClientRectangle.Width - 8
            End With
        End If
    End Sub

    ''' <summary>
    ''' Only the four numeric columns have their keys passed through pg.PF; m_strCol was set in
    ''' CellBeginEdit before the editor appeared.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cellTextBox.KeyPress
        If m_strCol.ToUpper = "can_articulo".ToUpper Or m_strCol.ToUpper = "val_articulo".ToUpper Or m_strCol.ToUpper = "iva_articulo".ToUpper Or m_strCol.ToUpper = "iva".ToUpper Then
            e.KeyChar = pg.PF(cellTextBox, e.KeyChar)
        End If
    End Sub

    ''' <summary>
    ''' An empty value becomes 0 so the later numeric checks and conversions have a number to read.
    ''' </summary>
    Private Sub txtValorDisponibilidad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorDisponibilidad.Leave
        If txtValorDisponibilidad.Text = "" Then txtValorDisponibilidad.Text = 0
    End Sub

    ''' <summary>
    ''' Only warns about a date outside the year in process; the save is blocked later by the same
    ''' check in f_blnDatosCorrectos.
    ''' </summary>
    Private Sub mskFecha_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskFecha.LostFocus
        If IsDate(mskFecha.Text) = True Then
            If g_intAñoProcesar <> Year(CDate(mskFecha.Text)) Then
                MsgBox("La fecha de la orden de compra no corresponde al año en proceso", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If
    End Sub

    Private Sub mskFecha_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskFecha.MaskInputRejected

    End Sub

    Private Sub txtNumDisponibilidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumDisponibilidad.TextChanged

    End Sub

    Private Sub dgvDetalle_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellContentClick

    End Sub
End Class
