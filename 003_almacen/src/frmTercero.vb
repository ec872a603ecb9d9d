''' <summary>
''' Lists third parties from the view_tercero view in a grid, searches them by NIT or name prefix,
''' and lets the user create, edit, delete and print them. While the form is active, VisibleMenu
''' adds its buttons to the shared ts strip, and Deactivate removes them again. The data actions ask
''' f_Permiso and f_ActBarraGeneral before and after running, and close or dispose the form when
''' select permission is missing. BuscarTercero leaves its query in m_strSQL, which printing runs
''' again. RowEnter keeps m_intRow as the row that editing and deleting act on.
''' </summary>
Public Class frmTercero
    ''' <summary>
    ''' Last query built by BuscarTercero; tsmImprimir_Click runs it again so the report matches the
    ''' last search.
    ''' </summary>
    Dim m_strSQL As String
    ''' <summary>
    ''' Grid row index set on every RowEnter; Modificar reads the record from it, and Eliminar
    ''' deletes and removes that row.
    ''' </summary>
    Dim m_intRow As Integer
    ''' <summary>
    ''' Becomes True at the end of Shown, so Activated rechecks permissions only on activations
    ''' after the first display.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim intIndice As Integer

    Public Sub New()

        ' el Diseñador de Windows Forms requiere esta llamada
        InitializeComponent()
        ' Columns are defined in the designer and bound by column name (cod_ter and others), so
        ' automatic columns stay off before any data source is set.
        dgvTercero.AutoGenerateColumns = False
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    '//--------------------------------------------------------------------------------
    Public Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub
    '//--------------------------------------------------------------------------------
    Private Sub frmTercero_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Takes this form's buttons off the shared strip when another form gets focus, so
        ' activating again does not pile up duplicates.
        VisibleMenu(False)
    End Sub

    Private Sub frmTercero_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim pm As clsPermiso
        ts.Visible = True
        ' Builds a fresh set of buttons on each activation, paired with their removal in
        ' Deactivate.
        VisibleMenu()
        ' The first activation comes before Shown, which runs the initial permission check itself.
        If m_blnMostrado = True Then
            pm = f_Permiso("Seleccionar", mdlVariable.TERCERO, g_strConexion, dgvTercero)
            pm = f_ActBarraGeneral(pm, ts, tsmRegistro, dgvTercero)
            If pm.PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ActivarObjetos()
        ' Runs on every change of either radio button, so both text boxes follow the option that
        ' is checked.
        pg.ActDes(txtNit, rbtNit.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtNombre, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Sub BuscarTercero()
        ' With neither option checked no WHERE is added, and the query returns every row of the
        ' view.
        m_strSQL = "SELECT * FROM view_tercero "
        If rbtNit.Checked Then
            ' Prefix match: typing 80 finds 800123. Single quotes are doubled so the text stays
            ' inside the literal. The row with cod_ter 0 is excluded.
            m_strSQL = m_strSQL & "WHERE cod_ter <> 0 AND nit_ter LIKE '" & Replace(txtNit.Text, "'", "''") & "%' "
        Else
            If rbtNombre.Checked Then
                m_strSQL = m_strSQL & "WHERE cod_ter <> 0 AND nom_ter LIKE '" & Replace(txtNombre.Text, "'", "''") & "%' "
            End If
        End If
        ' The grid must be unbound before RowCount can be set, so the DataSource is cleared first.
        dgvTercero.DataSource = Nothing
        dgvTercero.RowCount = 0
        dgvTercero.DataSource = SqlS.f_dsDataSet(m_strSQL, "view_tercero", cn, Nothing)
        ' The DataSet is bound as a whole, and DataMember picks its view_tercero table.
        dgvTercero.DataMember = "view_tercero"

        Dim strMensaje As String = ""

        pg.f_blnError(strMensaje)
    End Sub

    Private Sub rbtNit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNit.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub rbtNombre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNombre.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim pm As clsPermiso
        ' Any error jumps to L0; on success execution also falls through to L0, so the error check
        ' runs on both paths.
        On Error GoTo L0
        BuscarTercero()
        ' Permissions are evaluated after the fill, with the grid passed in so the toolbar matches
        ' the new results.
        pm = f_Permiso("Seleccionar", mdlVariable.TERCERO, g_strConexion, dgvTercero)
        pm = f_ActBarraGeneral(pm, ts, tsmRegistro, dgvTercero)
        If pm.PermisoSelect = False Then
            Me.Dispose()
        End If
L0:
        Dim c As String = ""

        pg.f_blnError(c)
    End Sub

    Private Sub frmTercero_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' A missing image is ignored, and GoTo 0 restores normal error handling for the rest of
        ' Load.
        btnBuscar.Image = frmImg.img.Images("Buscar")
        On Error GoTo 0
        Me.WindowState = FormWindowState.Maximized
        With dgvTercero
            .AutoGenerateColumns = False
        End With

    End Sub

    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    '//--------------------------------------------------------------------------------
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Errors are ignored, so a missing image or an item that is already gone does not stop the
        ' rest of the setup or removal.
        On Error Resume Next
        With ts
            If Visible = True Then

                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo" : tsb.Text = "Nuevo" : tsb.Image = frmImg.img.Images("nuevo")
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images("nuevo")

                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep1" : .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar" : tsb.Text = "Modificar" : tsb.Image = frmImg.img.Images("modificar")
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images("modificar")

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar" : tsb.Text = "Eliminar" : tsb.Image = frmImg.img.Images("eliminar")
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images("eliminar")

                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep2" : .Items.Add(tsbSep)

                tsb = New ToolStripButton
                ' Checked mirrors the search panel's visibility, and the click goes to the same
                ' handler as the Buscar menu item.
                tsb.Name = "tsbBuscar" : tsb.Text = "Buscar" : tsb.Image = frmImg.img.Images("buscar") : tsb.Checked = grp.Visible : AddHandler tsb.Click, AddressOf tsmBuscar_Click : .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images("buscar")

                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep3" : .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir" : tsb.Text = "Imprimir" : tsb.Image = frmImg.img.Images("imprimir") : AddHandler tsb.Click, AddressOf tsmImprimir_Click : .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images("imprimir")

                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep4" : .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar" : tsb.Text = "Cerrar" : tsb.Image = frmImg.img.Images("cerrar") : AddHandler tsb.Click, AddressOf tsmCerrar_Click : .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images("cerrar")
                ' Leaves the tsb field pointing at the Buscar button, which Resize reads to choose
                ' the layout.
                tsb = .Items("tsbBuscar")
            Else
                ' Items are found by the names given above, so the two lists must stay in step;
                ' disposing each item also takes it off the strip.
                .Items.Item("tsbNuevo").Dispose()
                .Items.Item("tsbSep1").Dispose()
                .Items.Item("tsbModificar").Dispose()
                .Items.Item("tsbEliminar").Dispose()
                .Items.Item("tsbSep2").Dispose()
                .Items.Item("tsbBuscar").Dispose()
                .Items.Item("tsbSep3").Dispose()
                .Items.Item("tsbImprimir").Dispose()
                .Items.Item("tsbSep4").Dispose()
                .Items.Item("tsbCerrar").Dispose()
            End If
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub
    '//--------------------------------------------------------------------------------
    Private Sub frmTercero_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim pm As clsPermiso
        ' Checks Buscar and runs the layout, so the search panel starts visible above the grid.
        tsb = ts.Items("tsbBuscar") : tsb.Checked = True : frmTercero_Resize(Me, New System.EventArgs)
        txtNit.Focus()

        pm = f_Permiso("Seleccionar", mdlVariable.TERCERO, g_strConexion, dgvTercero)
        pm = f_ActBarraGeneral(pm, ts, tsmRegistro, dgvTercero)
        If pm.PermisoSelect = False Then
            Me.Dispose()
        End If
        Me.WindowState = FormWindowState.Maximized

        ' From here on, Activated also rechecks permissions.
        m_blnMostrado = True
    End Sub

    Private Sub dgvTercero_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTercero.RowEnter
        ' Fires on every row change, so m_intRow follows the current row.
        m_intRow = e.RowIndex
    End Sub

    Private Sub frmTercero_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Errors are ignored, for example when Resize fires before tsb has been assigned.
        On Error Resume Next
        With grp
            .Top = 4
            ' Centers the panel: with client width 1000 and panel width 400, Left is 500 - 200 =
            ' 300.
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            ' Hidden first and shown again only in the checked branch, so its visibility follows
            ' the Buscar button.
            .Visible = False
        End With
        If tsb.Checked = False Then
            With dgvTercero
                .Top = 4
                ' Leaves a 4 pixel margin: a client height of 600 gives a grid height of 592.
                .Height = Me.ClientRectangle.Height - 8
                .Width = Me.ClientRectangle.Width - 8
            End With
        Else
            grp.Visible = True
            With Me.dgvTercero
                ' Places the grid 4 pixels below the panel: with a panel height of 80, Top is 88
                ' and Height is 600 - 80 - 8 = 512.
                .Top = grp.Top + grp.Height + 4
                .Height = Me.ClientRectangle.Height - (grp.Height) - 8
                .Width = Me.ClientRectangle.Width - 8
            End With
        End If
    End Sub

    Private Sub frmTercero_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the shared strip so no buttons show after this form is gone.
        ts.Visible = False
        Me.Dispose()
    End Sub

    Public Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim pm As clsPermiso

        pm = f_Permiso("Insertar", mdlVariable.TERCERO, g_strConexion, dgvTercero)
        pm = f_ActBarraGeneral(pm, ts, tsmRegistro, dgvTercero)
        If pm.PermisoSelect = False Then Exit Sub

        ' Tells the shared frmTerceroRegistro instance it is creating a record; Modificar sets
        ' True instead.
        g_blnEditando = False
        ' The dialog is modal, so the permission recheck below runs only after it closes.
        frmTerceroRegistro.ShowDialog()

        pm = f_Permiso("Seleccionar", mdlVariable.TERCERO, g_strConexion, dgvTercero)
        pm = f_ActBarraGeneral(pm, ts, tsmRegistro, dgvTercero)
        If pm.PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Public Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim pm As clsPermiso
        Dim dt As DataTable
        ' With an empty grid there is no record to edit.
        If dgvTercero.RowCount = 0 Then Exit Sub

        pm = f_Permiso("Actualizar", mdlVariable.TERCERO, g_strConexion, dgvTercero)
        pm = f_ActBarraGeneral(pm, ts, tsmRegistro, dgvTercero)
        If pm.PermisoUpdate = False Then Exit Sub

        ' Loads the full record again by its code instead of taking values from the grid.
        dt = f_dtDataTable("SELECT * FROM view_tercero WHERE cod_ter ='" & Replace(dgvTercero.Rows(m_intRow).Cells("cod_ter").Value.ToString, "'", "''") & "'", g_strConexion)

        g_blnEditando = True
        With frmTerceroRegistro
            ' If the code is no longer found, the dialog opens without the fields being filled
            ' here.
            If dt.Rows.Count > 0 Then
                .txtCodigo.Text = pg.f_strNulo(dt.Rows(0)("cod_ter"))
                .txtIdentificacion.Text = pg.f_strNulo(dt.Rows(0)("nit_ter"))
                .txtTercero.Text = pg.f_strNulo(dt.Rows(0)("nom_ter"))
                .txtRepresentante.Text = pg.f_strNulo(dt.Rows(0)("rep_legal"))
                .txtDireccion.Text = pg.f_strNulo(dt.Rows(0)("dir_ter"))
                .txtTelefono.Text = pg.f_strNulo(dt.Rows(0)("tel_ter"))
                .txtEmail.Text = pg.f_strNulo(dt.Rows(0)("email"))
            End If
            .ShowDialog()
        End With

        pm = f_Permiso("Seleccionar", mdlVariable.TERCERO, g_strConexion, dgvTercero)
        pm = f_ActBarraGeneral(pm, ts, tsmRegistro, dgvTercero)
        If pm.PermisoUpdate = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Public Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        Dim pm As clsPermiso
        Dim dt As DataTable
        On Error GoTo L0
        pm = f_Permiso("Eliminar", mdlVariable.TERCERO, g_strConexion, dgvTercero)
        pm = f_ActBarraGeneral(pm, ts, tsmRegistro, dgvTercero)
        If pm.PermisoDelete = False Then Exit Sub

        ' Checked after the permission step, so the toolbar is refreshed even when the grid is
        ' empty.
        If dgvTercero.RowCount = 0 Then Exit Sub

        ' vbDefaultButton2 makes No the default answer.
        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbDefaultButton2 + vbYesNo, Me.Text) = vbNo Then Exit Sub

        ' Kept in the global g_Transaccion so the checks below and the L0 handler can roll it
        ' back.
        g_Transaccion = cn.BeginTransaction

        ' Any row in this view for the code blocks the delete, and the transaction is rolled back
        ' before leaving.
        dt = f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE cod_ter ='" & Replace(Convert.ToString(dgvTercero.Rows(dgvTercero.CurrentRow.Index).Cells("cod_ter").Value), "'", "''") & "'", g_strConexion)
        If dt.Rows.Count <> 0 Then
            MsgBox("El tercero no puede ser eliminado por que posee movimientos ", vbInformation, g_strApp)
            DeshacerTransaccion(g_Transaccion)
            Exit Sub
        End If

        ' Same check against the second view; either one blocks the delete.
        dt = f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE_SAL_INI WHERE cod_ter ='" & Replace(Convert.ToString(dgvTercero.Rows(dgvTercero.CurrentRow.Index).Cells("cod_ter").Value), "'", "''") & "'", g_strConexion)
        If dt.Rows.Count <> 0 Then
            MsgBox("El tercero no puede ser eliminado por que posee movimientos ", vbInformation, g_strApp)
            DeshacerTransaccion(g_Transaccion)
            Exit Sub
        End If

        ' Runs inside the open transaction and is committed only after both checks pass.
        f_intSQL("DELETE FROM tercero WHERE cod_ter ='" & Replace(dgvTercero.Rows(m_intRow).Cells("cod_ter").Value.ToString, "'", "''") & "'", cn, g_Transaccion)

        g_Transaccion.Commit()
        ' Removes the row locally after the commit instead of running the search again.
        dgvTercero.Rows.RemoveAt(m_intRow)

        pm = f_Permiso("Seleccionar", mdlVariable.TERCERO, g_strConexion, dgvTercero)
        pm = f_ActBarraGeneral(pm, ts, tsmRegistro, dgvTercero)
        If pm.PermisoSelect = False Then
            Me.Close()
        End If
L0:
        Dim c As String = ""

        ' Reached after success as well, so the rollback happens only when f_blnError returns
        ' True.
        If pg.f_blnError(c) Then
            DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Public Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        ' Toggles the search panel.
        grp.Visible = Not grp.Visible
        ' Keeps the toolbar button's check mark in step with the panel and lays out the form
        ' again.
        tsb = ts.Items("tsbBuscar") : tsb.Checked = grp.Visible : frmTercero_Resize(Me, New EventArgs)
        txtNit.Focus()
    End Sub

    Public Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim pm As clsPermiso

        pm = f_Permiso("Seleccionar", mdlVariable.TERCERO, g_strConexion, dgvTercero)
        pm = f_ActBarraGeneral(pm, ts, tsmRegistro, dgvTercero)
        If pm.PermisoSelect = False Then Exit Sub

        On Error GoTo L0
        ' Locks the MDI parent while the report is open; L0 enables it again on both the success
        ' and the error path.
        mdisysalmacen.Enabled = False
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\tercero.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Formula fields take expressions, so each value is wrapped in single quotes as a
            ' string literal.
            .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields("departamento").Text = "'" & g_strNombreDepartamento & "'"
            ' Runs the last search query again, so the printed list matches the grid.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Terceros"
            .ShowDialog()
        End With

L0:
        mdisysalmacen.Enabled = True

        Dim c As String = ""

        pg.f_blnError(c)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the whole MDI parent, not only this form.
        mdisysalmacen.Close()
    End Sub

    Private Sub dgvTercero_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTercero.CellContentClick

    End Sub
End Class
