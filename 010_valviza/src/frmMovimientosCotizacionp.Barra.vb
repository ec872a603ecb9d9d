' Manages the toolbar and menu state of a quotation-entry form and prints the current quotation.
' Edit mode has no flag of its own: ActDes_Objeto toggles the input controls, and f_ActBarra reads
' mskFecha.Enabled to decide which toolbar buttons to enable, then copies that state onto the
' matching menu items. Each activation rebuilds the items of ts through VisibleMenu and each
' deactivation clears them, so the Activated, Shown and Deactivate handlers must run in that
' pairing. Both print routines load a report file, set its header formulas and bind rows from
' view_alm_cotizacion for the quotation number shown.
Partial Public Class frmMovimientosCotizacionp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reused for every plain button that VisibleMenu creates, so after a rebuild it refers only to
    ''' the last one, the Cerrar button; the earlier buttons are reached by name through ts.Items.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbImprimir As System.Windows.Forms.ToolStripSplitButton
    Private WithEvents tsmCotizacion As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmCotizacionGrafico As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents cellTextBox As System.Windows.Forms.DataGridViewTextBoxEditingControl

    ''' <summary>
    ''' Stays True while the constructor fills cboTipoEgreso and becomes False once that load has
    ''' finished.
    ''' </summary>
    Private m_blnCargando As Boolean = True

    ''' <summary>
    ''' Enables or disables all input controls together; because f_ActBarra treats mskFecha.Enabled
    ''' as the edit-mode flag, mskFecha must stay in this group.
    ''' </summary>
    Private Sub ActDes_Objeto(ByVal Activar As Boolean)
        Call ActDes(mskFecha, Activar, Nothing, "Vacio", "Vacio")
        Call ActDes(txtVigencia, Activar, Nothing, "Vacio", "Vacio")
        Call ActDes(txtIdentificacionCliente, Activar, Nothing, "Vacio", "Vacio")
        Call ActDes(txtIdentificacionElabora, Activar, Nothing, "Vacio", "Vacio")
        btnSeleccionarCliente.Enabled = Activar
        btnSeleccionarVendedor.Enabled = Activar
        Call ActDes(txtObservacion, Activar, Nothing, "Vacio", "Vacio")
        dgvDatos.Enabled = Activar
        rbtFormaPagoContado.Enabled = Activar
        rbtFormaPagoCredito.Enabled = Activar
        Call ActDes(txtDiaEntrega, Activar, Nothing, "Vacio", "Vacio")
        Call ActDes(txtObservacionTiempoEntrega, Activar, Nothing, "Vacio", "Vacio")

    End Sub

    ''' <summary>
    ''' Only an Accion of "Insertar" with insert permission, or "Actualizar" with update permission,
    ''' unlocks the inputs, and only an insert clears them. The buttons are then derived from
    ''' permissions and edit mode. In edit mode only Guardar ends up enabled. Outside edit mode,
    ''' with select permission and quotation "105", Buscar and Imprimir are enabled. Eliminar and
    ''' Refrescar stay disabled in every case.
    ''' </summary>
    Friend Function f_ActBarra(ByRef PermisoUsuario As clsPermiso, ByRef tsm As ToolStripMenuItem) As clsPermiso
        ' Every statement runs even when one fails, such as a lookup by item name.
        On Error Resume Next
        With PermisoUsuario

            If .Accion = "Insertar" And .PermisoInsert Then
                Call ActDes_Objeto(True)
                Call Limpiar_Objeto()
            ElseIf .Accion = "Actualizar" And .PermisoUpdate Then
                Call ActDes_Objeto(True)
            End If
        End With
        With ts
            ' Disables everything first, so a button stays off unless one of the permission rules
            ' below turns it back on.
            .Items("tsbNuevo").Enabled = False
            .Items("tsbGuardar").Enabled = False
            .Items("tsbModificar").Enabled = False
            .Items("tsbEliminar").Enabled = False
            .Items("tsbBuscar").Enabled = False
            .Items("tsbImprimir").Enabled = False
            .Items("tsbRefrescar").Enabled = False
            ' Searching, creating, printing and modifying are offered only outside edit mode, that
            ' is while mskFecha is disabled.
            .Items("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect And Not mskFecha.Enabled
            .Items("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert And Not mskFecha.Enabled
            .Items("tsbGuardar").Enabled = mskFecha.Enabled
            .Items("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And txtNumeroCotizacion.Text <> "" And Not mskFecha.Enabled
            .Items("tsbModificar").Enabled = PermisoUsuario.PermisoUpdate And txtNumeroCotizacion.Text <> "" And Not mskFecha.Enabled

            ' While saving is possible, the close action is relabelled so that leaving the form
            ' reads as abandoning the edit.
            If .Items("tsbGuardar").Enabled Then
                tsmCerrar.Text = "Cancelar"
                ts.Items("tsbcerrar").Text = "Cancelar"
            End If

        End With

        ' The menu passed in mirrors the toolbar, so each of its tsm items follows the button with
        ' the matching tsb name.
        With tsm

            .DropDownItems("tsmNuevo").Enabled = ts.Items("tsbNuevo").Enabled
            .DropDownItems("tsmGuardar").Enabled = ts.Items("tsbGuardar").Enabled
            .DropDownItems("tsmModificar").Enabled = ts.Items("tsbModificar").Enabled
            .DropDownItems("tsmEliminar").Enabled = ts.Items("tsbEliminar").Enabled
            .DropDownItems("tsmBuscar").Enabled = ts.Items("tsbBuscar").Enabled
            .DropDownItems("tsmImprimir").Enabled = ts.Items("tsbImprimir").Enabled
            .DropDownItems("tsmRefrescar").Enabled = ts.Items("tsbRefrescar").Enabled
        End With

        ' Returns the same permission object, so callers can test PermisoSelect directly on the
        ' result.
        f_ActBarra = PermisoUsuario
        On Error GoTo 0
    End Function

    Public Sub New()
        InitializeComponent()
        ' Fills cboTipoEgreso from alm_orden_egreso_tipo, limited by the filter to five
        ' nom_tipo_egreso values.
        Call SqlS.LlenarObjeto("alm_orden_egreso_tipo", _
                          "nom_tipo_egreso", _
                          "cod_tipo_egreso", _
                          "nom_tipo_egreso='FACTURACION ARTICULOS CREDITO' OR  nom_tipo_egreso='FACTURACION SERVICIOS CONTADO' OR nom_tipo_egreso='FACTURACION ARTICULOS CONTADO' OR nom_tipo_egreso='FACTURACION SERVICIOS CREDITO' OR nom_tipo_egreso='FACTURACION ELECTRONICA' ", _
                          "nom_tipo_egreso", _
                          cboTipoEgreso, _
                          g_strConexion, _
                          0)
        m_blnCargando = False
    End Sub

    ''' <summary>
    ''' Rebuilds the toolbar on every activation. Permissions are rechecked only after the first
    ''' Shown, which already performs its own check, and the form closes if select permission is
    ''' missing.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        Call VisibleMenu(True)
        If m_blnMostrado Then
            If Not f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro).PermisoSelect Then
                Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties the toolbar so that the next activation does not add a second set of buttons.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Call VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Makes the first permission check, then sets m_blnMostrado so that later activations repeat
    ''' the check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro).PermisoSelect Then Close()
        On Error Resume Next
        WindowState = FormWindowState.Maximized
        m_blnMostrado = True
        Call ActDesMenus("C")

    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        On Error GoTo 0
        ' With auto-generation off, binding data fills only the columns defined on the grid and
        ' adds none of its own.
        With dgvDatos
            .AutoGenerateColumns = False
        End With
    End Sub

    ''' <summary>
    ''' Hides ts before disposing, so no empty bar is left visible after the form has gone.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' With True, adds in order: Nuevo, Guardar (disabled), Modificar (hidden, with its separator
    ''' hidden), Buscar, Cotización search (disabled), an Imprimir split button with two print
    ''' entries, and Cerrar, with separators between them. With False, it removes every item. The
    ''' salir image is set in both cases.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = mdisysfacturacion.img.Images("nuevo")
                ' Each toolbar button is wired to the same handler as its menu item, so both entry
                ' points run the same code.
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                Me.tsmNuevo.Image = mdisysfacturacion.img.Images("nuevo")

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbGuardar"
                tsb.Text = "Guardar"
                tsb.Enabled = False
                tsb.Image = mdisysfacturacion.img.Images("guardar")
                AddHandler tsb.Click, AddressOf Me.tsmGuardar_Click
                .Items.Add(tsb)
                Me.tsmGuardar.Image = mdisysfacturacion.img.Images("guardar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Enabled = False
                tsb.Visible = False
                tsb.Image = mdisysfacturacion.img.Images("modificar")
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                Me.tsmModificar.Image = mdisysfacturacion.img.Images("modificar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                tsbSep.Visible = False
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Enabled = True
                tsb.Image = mdisysfacturacion.img.Images("buscar")
                AddHandler tsb.Click, AddressOf Me.tsmBuscar_Click
                .Items.Add(tsb)
                Me.tsmBuscar.Image = mdisysfacturacion.img.Images("buscar")

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbBuscarCotizacion"
                tsb.Text = "Cotización"
                tsb.Enabled = False
                tsb.ToolTipText = "Busca pedido para creae una nueva."
                tsb.Image = mdisysfacturacion.img.Images("cotizacionbuscar")
                AddHandler tsb.Click, AddressOf Me.tsmBuscarCotizacion_Click
                .Items.Add(tsb)
                Me.tsmBuscarCotizacion.Image = mdisysfacturacion.img.Images("cotizacionbuscar")


                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsbImprimir = New System.Windows.Forms.ToolStripSplitButton
                tsbImprimir.Name = "tsbImprimir"
                tsbImprimir.Text = "Imprimir"
                tsbImprimir.Enabled = False
                tsbImprimir.Image = mdisysfacturacion.img.Images("imprimir")
                ' ButtonClick fires only for the face of the split button, so the two dropdown
                ' entries need handlers of their own.
                AddHandler tsbImprimir.ButtonClick, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsbImprimir)
                Me.tsmImprimir.Image = mdisysfacturacion.img.Images("imprimir")

                Me.tsmCotizacion = New System.Windows.Forms.ToolStripMenuItem
                Me.tsmCotizacion.Name = "tsmCotizacion"
                Me.tsmCotizacion.Text = "Pedido"
                tsbImprimir.DropDownItems.Add(Me.tsmCotizacion)

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                ' This separator goes into the dropdown collection, so sharing the name of the
                ' earlier toolbar separator does not clash.
                tsbSep.Name = "tsbSep1"
                tsbImprimir.DropDownItems.Add(tsbSep)

                Me.tsmCotizacionGrafico = New System.Windows.Forms.ToolStripMenuItem
                Me.tsmCotizacionGrafico.Name = "tsmCotizacionGrafico"
                Me.tsmCotizacionGrafico.Text = "Pedido - Gráfico"
                tsbImprimir.DropDownItems.Add(Me.tsmCotizacionGrafico)

                '---- Panel de cerrar ventana
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = mdisysfacturacion.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
            Else
                .Items.Clear()
            End If
            tsmSalir.Image = mdisysfacturacion.img.Images("salir")
        End With
    End Sub

    Private Sub Imprimir()
        Dim strSql As String
        ' Checks select permission and refreshes the toolbar before the report is built.
        If Not f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro).PermisoSelect Then Close()
        On Error GoTo NoError
        Dim f As frmReporteNet = My.Forms.frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        f.Text = "Cotización"

        With f.g_Reporte
            ' Loads the report file from the Reportes folder next to the executable; a missing
            ' file jumps to NoError.
            .Load(My.Application.Info.DirectoryPath & "\Reportes\Cotizacionp.rpt")
            ' Formula texts are wrapped in single quotes so the report reads them as string
            ' literals.
            .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
            .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
            .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase("Orden de Pedido") & "'"
            ' Doubling single quotes keeps the number inside the SQL literal: 12'3 becomes
            ' '12''3'.
            strSql = "SELECT * FROM view_alm_cotizacion WHERE num_cotizacion='" & Replace(txtNumeroCotizacion.Text, "'", "''") & "'"
            .SetDataSource(SqlS.f_dtDataTable(strSql, g_strConexion))
        End With

        Cursor.Current = Cursors.Arrow
        ' Shown modally, so the method waits here until the report window is closed.
        f.ShowDialog()
        f = Nothing
' Reached both on error and after a normal run, so f_blnError("") is always called.
NoError:
        Call f_blnError("")
    End Sub

    ''' <summary>
    ''' Same steps as Imprimir, but it loads Cotizacion.rpt instead of Cotizacionp.rpt.
    ''' </summary>
    Private Sub ImprimirCotizacionGrafico()
        Dim strSql As String
        If Not f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro).PermisoSelect Then Close()
        On Error GoTo NoError
        Dim f As frmReporteNet = My.Forms.frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        f.Text = "Cotización"

        With f.g_Reporte
            .Load(My.Application.Info.DirectoryPath & "\Reportes\Cotizacion.rpt")
            .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
            .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
            .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase("Orden de pedido") & "'"
            strSql = "SELECT * FROM view_alm_cotizacion WHERE num_cotizacion='" & Replace(txtNumeroCotizacion.Text, "'", "''") & "'"
            .SetDataSource(SqlS.f_dtDataTable(strSql, g_strConexion))
        End With

        Cursor.Current = Cursors.Arrow
        f.ShowDialog()
        f = Nothing
NoError:
        Call f_blnError("")
    End Sub

    ''' <summary>
    ''' Removes row intRow when the cell in column strNomColumna holds Nothing or, if blnEvaluaVacio
    ''' is set, only whitespace. It never removes the only row or the last row. For example, with 5
    ''' rows, intRow 4 exits, while intRow 2 holding "  " is removed when blnEvaluaVacio is True.
    ''' </summary>
    Private Sub EliminaFilavacia(ByVal intRow As Integer, ByVal strNomColumna As String, Optional ByVal blnEvaluaVacio As Boolean = False)
        On Error Resume Next
        With dgvDatos
            If .RowCount = 1 Then Exit Sub
            If .RowCount = intRow + 1 Then Exit Sub
            If .Rows(intRow).Cells(strNomColumna).Value Is Nothing Then
                .Rows.RemoveAt(intRow)
            ElseIf blnEvaluaVacio Then
                If .Rows(intRow).Cells(strNomColumna).Value.ToString.Trim = "" Then .Rows.RemoveAt(intRow)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Needs columns named subtotal, subtotaldescuento and subtotaliva. With no error handler here,
    ''' an invalid row index raises an exception to the caller.
    ''' </summary>
    Private Sub ColoreaCelda(ByVal intRow As Integer)
        With dgvDatos
            .Rows(intRow).Cells("subtotal").Style.BackColor = Color.AliceBlue
            .Rows(intRow).Cells("subtotaldescuento").Style.BackColor = Color.LavenderBlush
            .Rows(intRow).Cells("subtotaliva").Style.BackColor = Color.Honeydew
        End With
    End Sub
End Class
