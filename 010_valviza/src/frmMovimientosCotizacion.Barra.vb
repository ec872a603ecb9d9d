' Manages the quotation form's shared toolbar and menu, the editable state of its fields, report
' printing and blank-row removal in the grid. VisibleMenu adds the named toolbar buttons each time
' the form is activated and clears them on deactivation. f_ActBarra then finds those buttons by
' name and sets their enabled state from the user's permissions, using mskFecha.Enabled as the
' flag for edit mode. Shown, every later Activated, and both print routines call f_ActBarra and
' close the form when the user lacks Select permission. Activated only repeats that check after
' Shown has set m_blnMostrado.
Partial Public Class frmMovimientosCotizacion
    Inherits System.Windows.Forms.Form

    Public WithEvents txtValorLetras As SySObjects.SySTextBox

    ''' <summary>
    ''' Turns the header fields, grid, payment radio buttons and delivery fields on or off together;
    ''' f_ActBarra reads mskFecha.Enabled to tell edit mode, so mskFecha must stay in this group.
    ''' </summary>
    Private Sub ActDes_Objeto(ByVal Activar As Boolean)
        pg.ActDes(Me.mskFecha, Activar)
        pg.ActDes(Me.txtVigencia, Activar)
        pg.ActDes(Me.txtIdentificacionCliente, Activar)
        pg.ActDes(Me.txtIdentificacionElabora, Activar)
        Me.btnSeleccionarCliente.Enabled = Activar
        Me.btnSeleccionarVendedor.Enabled = Activar
        pg.ActDes(Me.txtObservacion, Activar)
        dgvDatos.Enabled = Activar
        rbtFormaPagoContado.Enabled = Activar
        rbtFormaPagoCredito.Enabled = Activar

        pg.ActDes(txtDiaEntrega, Activar)
        pg.ActDes(txtObservacionTiempoEntrega, Activar)
    End Sub
    ''' <summary>
    ''' Insert with insert permission enables and clears the fields; update with update permission
    ''' enables them without clearing. Every button is then reset and recomputed. Errors are
    ''' suppressed, so a button name missing from ts (for example after the toolbar was cleared) is
    ''' skipped. The same permission object is returned so callers can test PermisoSelect.
    ''' </summary>
    Friend Function f_ActBarra(ByRef PermisoUsuario As clsPermiso, ByRef tsm As ToolStripMenuItem) As clsPermiso
        On Error Resume Next
        With PermisoUsuario
            If .Accion = "Insertar" And .PermisoInsert = True Then
                ActDes_Objeto(True)
                Limpiar_Objeto()
            ElseIf .Accion = "Actualizar" And .PermisoUpdate = True Then
                ActDes_Objeto(True)
            End If
        End With

        With ts
            .Items.Item("tsbNuevo").Enabled = False
            .Items.Item("tsbGuardar").Enabled = False
            .Items.Item("tsbModificar").Enabled = False
            .Items.Item("tsbEliminar").Enabled = False
            .Items.Item("tsbBuscar").Enabled = False
            .Items.Item("tsbImprimir").Enabled = False
            .Items.Item("tsbRefrescar").Enabled = False

            ' Example: Select allowed, not editing, no quotation number: Buscar on, Imprimir and
            ' Modificar off. While editing, only Guardar can be on.
            .Items.Item("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect And (mskFecha.Enabled = False)
            .Items.Item("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert And (mskFecha.Enabled = False)
            .Items.Item("tsbGuardar").Enabled = mskFecha.Enabled
            .Items.Item("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And txtNumeroCotizacion.Text <> "" And (mskFecha.Enabled = False)
            .Items.Item("tsbModificar").Enabled = PermisoUsuario.PermisoUpdate And txtNumeroCotizacion.Text <> "" And (mskFecha.Enabled = False)

            ' Key lookup in a ToolStripItemCollection ignores case, so "tsbcerrar" matches the
            ' button named "tsbCerrar". The caption is only ever set to "Cancelar" here.
            If .Items.Item("tsbGuardar").Enabled Then
                tsmCerrar.Text = "Cancelar"
                .Items.Item("tsbcerrar").Text = "Cancelar"
            End If

        End With

        With tsm
            ' The menu mirrors the toolbar, so this block must run after the toolbar states are
            ' final; Eliminar and Refrescar stay disabled because they are reset above and never
            ' recomputed.
            .DropDownItems().Item("tsmNuevo").Enabled = ts.Items.Item("tsbNuevo").Enabled
            .DropDownItems().Item("tsmGuardar").Enabled = ts.Items.Item("tsbGuardar").Enabled
            .DropDownItems().Item("tsmModificar").Enabled = ts.Items.Item("tsbModificar").Enabled
            .DropDownItems().Item("tsmEliminar").Enabled = ts.Items.Item("tsbEliminar").Enabled
            .DropDownItems().Item("tsmBuscar").Enabled = ts.Items.Item("tsbBuscar").Enabled
            .DropDownItems().Item("tsmImprimir").Enabled = ts.Items.Item("tsbImprimir").Enabled
            .DropDownItems().Item("tsmRefrescar").Enabled = ts.Items.Item("tsbRefrescar").Enabled
        End With

        f_ActBarra = PermisoUsuario
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Reused for every button built in VisibleMenu, so after a rebuild it refers only to the last
    ''' button created.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    ''' <summary>
    ''' The split button's own click goes to tsmImprimir_Click; its two drop-down items are
    ''' WithEvents fields, so their Click handlers are attached by Handles clauses.
    ''' </summary>
    Private WithEvents tsbImprimir As ToolStripSplitButton
    Private WithEvents tsmCotizacion As ToolStripMenuItem
    Private WithEvents tsmCotizacionGrafico As ToolStripMenuItem
    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl


#Region "Metodos_Iniciales"
    ''' <summary>
    ''' m_blnCargando is True only while InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        m_blnCargando = True
        InitializeComponent()
        m_blnCargando = False
    End Sub


    ''' <summary>
    ''' The toolbar is rebuilt on every activation because Deactivate empties it; the permission
    ''' check and button states follow once the form has been shown.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado = True Then
            If f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro).PermisoSelect = False Then Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Clearing every item means the next Activated can rebuild without duplicating buttons.
    ''' </summary>
    Private Sub frm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub
    Private Sub frm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' The permission check runs before the form is maximized and marked as shown.
        If f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro).PermisoSelect = False Then Me.Close()
        On Error Resume Next
        Me.WindowState = FormWindowState.Maximized
        ' From now on each Activated re-applies permissions and button states.
        m_blnMostrado = True
        ActDesMenus("C")
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        On Error GoTo 0
        With dgvDatos
            ' Only the grid's designer-defined columns are shown when it is bound.
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Dispose()
    End Sub
    ''' <summary>
    ''' Buttons are added in a fixed order, and their names must match the ones f_ActBarra looks up.
    ''' Each button's click reuses the matching menu item's handler. Modificar and its separator
    ''' start hidden, and BuscarCotizacion starts disabled; f_ActBarra never changes it.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = mdisysfacturacion.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = mdisysfacturacion.img.Images("nuevo")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbGuardar"
                tsb.Text = "Guardar"
                tsb.Enabled = False
                tsb.Image = mdisysfacturacion.img.Images("guardar")
                AddHandler tsb.Click, AddressOf Me.tsmGuardar_Click
                .Items.Add(tsb)
                tsmGuardar.Image = mdisysfacturacion.img.Images("guardar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Enabled = False
                tsb.Visible = False
                tsb.Image = mdisysfacturacion.img.Images("modificar")
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = mdisysfacturacion.img.Images("modificar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                tsbSep.Visible = False
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Enabled = True
                tsb.Image = mdisysfacturacion.img.Images("buscar")
                AddHandler tsb.Click, AddressOf Me.tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = mdisysfacturacion.img.Images("buscar")

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscarCotizacion"
                tsb.Text = "Cotización"
                tsb.Enabled = False
                tsb.ToolTipText = "Busca cotización para creae una nueva."
                tsb.Image = mdisysfacturacion.img.Images("cotizacionbuscar")
                AddHandler tsb.Click, AddressOf Me.tsmBuscarCotizacion_Click
                .Items.Add(tsb)
                tsmBuscarCotizacion.Image = mdisysfacturacion.img.Images("cotizacionbuscar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                'Agregar menu desplegable imprimir cotizacion
                tsbImprimir = New ToolStripSplitButton
                tsbImprimir.Name = "tsbImprimir"
                tsbImprimir.Text = "Imprimir"
                tsbImprimir.Enabled = False
                tsbImprimir.Image = mdisysfacturacion.img.Images("imprimir")
                AddHandler tsbImprimir.ButtonClick, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsbImprimir)
                tsmImprimir.Image = mdisysfacturacion.img.Images("imprimir")

                tsmCotizacion = New ToolStripMenuItem
                tsmCotizacion.Name = "tsmCotizacion"
                tsmCotizacion.Text = "Cotización"
                tsbImprimir.DropDownItems.Add(tsmCotizacion)

                tsbSep = New ToolStripSeparator
                ' This separator belongs to the split button's drop-down collection, not ts.Items,
                ' so its name doesn't collide with the first toolbar separator.
                tsbSep.Name = "tsbSep1"
                tsbImprimir.DropDownItems.Add(tsbSep)

                tsmCotizacionGrafico = New ToolStripMenuItem
                tsmCotizacionGrafico.Name = "tsmCotizacionGrafico"
                tsmCotizacionGrafico.Text = "Cotización - Gráfico"
                tsbImprimir.DropDownItems.Add(tsmCotizacionGrafico)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = mdisysfacturacion.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Removes every item, including those the Else-less path above would have created.
                .Items.Clear()
            End If
            ' Runs in both branches, so the Salir menu image is set whether the toolbar is shown
            ' or cleared.
            tsmSalir.Image = mdisysfacturacion.img.Images("salir")
        End With
    End Sub
    ''' <summary>
    ''' Loads Cotizacion.rpt from the Reportes folder under the application directory and fills it
    ''' with the view rows for the current quotation number. A single quote in the number is
    ''' doubled, so A'1 becomes 'A''1' in the SQL. Any error jumps to Fallo; a normal run also falls
    ''' through to it, so pg.f_blnError runs on every path.
    ''' </summary>
    Private Sub Imprimir()
        Dim strsql As String
        If f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro).PermisoSelect = False Then Me.Close()
        On Error GoTo Fallo
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Cotización"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Cotizacion.rpt")
                ' Each value is upper-cased and wrapped in single quotes so the report formula
                ' receives it as a string literal.
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase("Cotización") & "'"
                strsql = "SELECT * FROM view_alm_cotizacion WHERE num_cotizacion='" & Replace(txtNumeroCotizacion.Text, "'", "''") & "'"
                .SetDataSource(SqlS.f_dtDataTable(strsql, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
Fallo:
        Dim Mensg As String = ""
        pg.f_blnError(Mensg)
    End Sub
    ''' <summary>
    ''' Repeats the steps of Imprimir with the same report file, formula fields and query.
    ''' </summary>
    Private Sub ImprimirCotizacionGrafico()
        Dim strsql As String
        If f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), tsmRegistro).PermisoSelect = False Then Me.Close()
        On Error GoTo Fallo
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Cotización"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Cotizacion.rpt")
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase("Cotización") & "'"
                strsql = "SELECT * FROM view_alm_cotizacion WHERE num_cotizacion='" & Replace(txtNumeroCotizacion.Text, "'", "''") & "'"
                .SetDataSource(SqlS.f_dtDataTable(strsql, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
Fallo:
        Dim Mensg As String = ""
        pg.f_blnError(Mensg)
    End Sub

    ''' <summary>
    ''' Removes the row at intRow when its cell in strNomColumna is Nothing, or, when blnEvaluaVacio
    ''' is True, when its trimmed text is empty. A grid with one row and the last row are never
    ''' removed. Example: with RowCount 5, intRow 4 exits at once, while intRow 2 holding Nothing is
    ''' removed. Errors such as a bad index or column name are suppressed.
    ''' </summary>
    Private Sub EliminaFilavacia(ByVal intRow As Integer, ByVal strNomColumna As String, Optional ByVal blnEvaluaVacio As Boolean = False)
        On Error Resume Next
        With (dgvDatos)
            If (.RowCount = 1) Then Exit Sub
            If (.RowCount = intRow + 1) Then Exit Sub

            If .Rows.Item(intRow).Cells(strNomColumna).Value Is Nothing Then
                .Rows.RemoveAt(intRow)
            Else
                If blnEvaluaVacio = True Then
                    If (.Rows.Item(intRow).Cells(strNomColumna).Value.ToString().Trim) = "" Then
                        .Rows.RemoveAt(intRow)
                    End If
                End If
            End If
        End With
    End Sub

#End Region


End Class
