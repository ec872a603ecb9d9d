''' <summary>
''' Lists payroll deduction novelties for a chosen section and period in a grid, opens
''' frmNovedadDeduccionRegistro to add or edit them, deletes them inside a transaction and prints
''' them through a Crystal report. The section combo is filled once at construction; choosing a
''' section reloads the period combo, and a change to either combo clears the grid until Buscar runs
''' again. Buscar_Novedad_Deduccion writes its query into m_strSQL, and printing reuses that query,
''' so a report shows the last search. Toolbar buttons on ts are created when the form is activated
''' and disposed when it is deactivated. The data actions recheck permission through SqlS.f_Permiso
''' and f_ActBarraGeneral, and the form closes when select permission is missing.
''' </summary>
Public Class frmNovedadDeduccion
    ''' <summary>
    ''' Set only in frm_Shown. On first display Activated fires before Shown, so this flag makes
    ''' frm_Activated skip its permission check until Shown has done the first one.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Last query built by Buscar_Novedad_Deduccion; tsmImprimir_Click feeds the same text to the
    ''' report.
    ''' </summary>
    Private m_strSQL As String

    Public Sub New()
        InitializeComponent()
        ' Only sections are loaded here; periods depend on the chosen section and are filled later
        ' by cboSeccion_SelectedIndexChanged.
        Call Llenar_Seccion()
    End Sub

    Private Sub Llenar_Seccion()
        On Error GoTo L0

        ' Sections whose ide_clase_nomina is 2 are left out. Each remaining row becomes an
        ' ItemData with nom_seccion as its text and ide_seccion as its value, and pg.ItemData
        ' reads that value back for the queries.
        Dim dtDatos As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        For i As Integer = 0 To dtDatos.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtDatos.Rows(i)("nom_seccion"), dtDatos.Rows(i)("ide_seccion")))
        Next

' Reached both when the loop ends normally and after any error; f_blnError is called each time
' with an empty routine name.
L0:     Dim m_nom_sub As String = "" : f_blnError(m_nom_sub)
    End Sub


    Private Sub Buscar_Novedad_Deduccion()
        ' Both filters match the typed text anywhere in the name or NIT, and both also require the
        ' selected section and period. If neither option is checked, no WHERE clause is added and
        ' the view is read unfiltered. Quotes in the typed text are doubled so they stay inside
        ' the LIKE literal.
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_deduccion "
        If rbtTercero.Checked = True Then
            'principal + periodo 
            m_strSQL = m_strSQL & "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "' AND ide_periodo ='" & pg.ItemData(cboPeriodo) & "' ORDER BY nom_ter"

        ElseIf rbtIdentificacion.Checked = True Then
            'principal + periodo 
            m_strSQL = m_strSQL & "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "' AND ide_periodo ='" & pg.ItemData(cboPeriodo) & "' ORDER BY nom_ter"
        End If
        With dgvNovedadDeduccion
            ' The data set table is named c, and DataMember must use the same name for the grid to
            ' bind to it.
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
        Dim m_nom_sub As String = "" : f_blnError(m_nom_sub)

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        ' Section is defaulted before period because setting its index fires
        ' cboSeccion_SelectedIndexChanged, which fills cboPeriodo. If a combo has no items,
        ' setting index 0 raises an error, and control jumps to L0 without searching.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        If cboPeriodo.SelectedIndex = -1 Then cboPeriodo.SelectedIndex = 0

        Call Buscar_Novedad_Deduccion()
        ' Permission is checked again after each search, and the form closes without select
        ' permission.
        Dim m_Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion, dgvNovedadDeduccion)
        If Not f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvNovedadDeduccion).PermisoSelect Then Me.Close()
L0:     Dim m_nom_sub As String = "" : f_blnError(m_nom_sub)
    End Sub

    Private Sub frm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' ts is hidden before disposal so the toolbar does not stay visible once this form is
        ' closed.
        ts.Visible = False : Me.Dispose()
    End Sub

    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next

        With grp
            ' grp is centred horizontally and hidden first. For example, with a client width of
            ' 1000 and a grp width of 600, Left becomes 200.
            .Top = 0 : .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2) : .Visible = False
        End With
        ' tsb is expected to point at the Buscar button here, and its Checked state decides
        ' whether the panel takes space. With grp 80 high, the grid starts at 84 and is 84 shorter
        ' than the client area.
        If Not Me.tsb.Checked Then
            With dgvNovedadDeduccion
                .SetBounds(0, 0, (Me.ClientRectangle).Width, (Me.ClientRectangle).Height)
            End With
        Else
            grp.Visible = True
            With dgvNovedadDeduccion
                .SetBounds(0, (grp.Height + 4), (Me.ClientRectangle).Width, (Me.ClientRectangle).Height - grp.Height - 4)
            End With
        End If
    End Sub

    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged
        ' Each text box gets its own radio button's state, so only the box for the chosen search
        ' mode is switched on.
        ActDes(txtPersonal, rbtTercero.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With ts
            If Visible Then
                ' Each button is built in tsb, wired to the same handler as its menu item and
                ' given a name so the False branch can find it again. Each menu item receives the
                ' matching image.
                tsb = New ToolStripButton : tsb.Name = "tsbNuevo" : tsb.Text = "Nuevo" : tsb.Image = My.Resources.Recursos.nuevo24 : AddHandler tsb.Click, AddressOf tsmNuevo_Click : .Items.Add(tsb) : tsmNuevo.Image = My.Resources.Recursos.nuevo24
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep1" : .Items.Add(tsbSep)
                tsb = New ToolStripButton : tsb.Name = "tsbModificar" : tsb.Text = "Modificar" : tsb.Image = My.Resources.Recursos.modificar24 : AddHandler tsb.Click, AddressOf tsmModificar_Click : .Items.Add(tsb) : tsmModificar.Image = My.Resources.Recursos.modificar24
                tsb = New ToolStripButton : tsb.Name = "tsbEliminar" : tsb.Text = "Eliminar" : tsb.Image = My.Resources.Recursos.eliminar24 : AddHandler tsb.Click, AddressOf tsmEliminar_Click : .Items.Add(tsb) : tsmEliminar.Image = My.Resources.Recursos.eliminar24
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep2" : .Items.Add(tsbSep)
                ' The Buscar button starts checked when the search panel is already visible, so
                ' the button and the panel stay in step.
                tsb = New ToolStripButton : tsb.Name = "tsbBuscar" : tsb.Text = "Buscar" : tsb.Image = My.Resources.Recursos.buscar24 : tsb.Checked = grp.Visible : AddHandler tsb.Click, AddressOf tsmBuscar_Click : .Items.Add(tsb) : tsmBuscar.Image = My.Resources.Recursos.buscar24
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep3" : .Items.Add(tsbSep)
                tsb = New ToolStripButton : tsb.Name = "tsbImprimir" : tsb.Text = "Imprimir" : tsb.Image = My.Resources.Recursos.imprimir24 : AddHandler tsb.Click, AddressOf tsmImprimir_Click : .Items.Add(tsb) : tsmImprimir.Image = My.Resources.Recursos.imprimir24
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep4" : .Items.Add(tsbSep)
                tsb = New ToolStripButton : tsb.Name = "tsbCerrar" : tsb.Text = "Cerrar" : tsb.Image = My.Resources.Recursos.cerrar24 : AddHandler tsb.Click, AddressOf tsmCerrar_Click : .Items.Add(tsb)
                ' tsb is left on the Buscar button because frm_Resize and tsmBuscar_Click read its
                ' Checked state.
                tsb = .Items("tsbBuscar")
            Else
                ' Buttons are found by the names given above and disposed, so they exist only
                ' while this form is active.
                .Items("tsbNuevo").Dispose() : .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose() : .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbCerrar").Dispose()
                .Items("tsbSep5").Dispose()
            End If

            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False) : ts.Visible = False
    End Sub

    ''' <summary>
    ''' Activation rebuilds the buttons and shows ts. After the first display, select permission is
    ''' checked on every activation and the form closes without it.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        VisibleMenu(True) : ts.Visible = True

        If m_blnMostrado Then
            Dim m_Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion, dgvNovedadDeduccion)
            If Not f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvNovedadDeduccion).PermisoSelect Then Me.Close()
        End If
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        ' Only the image assignment may fail silently; the column setup below runs with error
        ' handling off, so a missing column name raises an error.
        On Error GoTo 0 ' disable error-catching
        With Me
            .WindowState = FormWindowState.Maximized
            With dgvNovedadDeduccion
                ' These identifier columns are hidden rather than removed; the edit and delete
                ' handlers read ide_novedad_deduccion and per_cerrado from the current row.
                .Columns("ide_novedad_deduccion").Visible = False
                .Columns("cod_ter").Visible = False
                .Columns("ide_deduccion").Visible = False
                .Columns("ide_periodo").Visible = False
                .AutoGenerateColumns = False
            End With
        End With
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim m_Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion, dgvNovedadDeduccion)
        If Not f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvNovedadDeduccion).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        ' From here on, frm_Activated also rechecks permission.
        m_blnMostrado = True
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim m_Permiso As clsPermiso = SqlS.f_Permiso("Insertar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion)
        If Not f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvNovedadDeduccion).PermisoInsert Then Exit Sub
        ' g_blnEditando is False for a new record and set True in tsmModificar_Click. When the
        ' dialog returns OK, the grid is refreshed through btnBuscar_Click.
        g_blnEditando = False
        With frmNovedadDeduccionRegistro
            If .ShowDialog = Windows.Forms.DialogResult.OK Then Call btnBuscar_Click(btnBuscar, New System.EventArgs)
        End With
        m_Permiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion)
        If Not f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvNovedadDeduccion).PermisoSelect Then Me.Close()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dt_ded As DataTable
        Dim m_Permiso As clsPermiso
        With frmNovedadDeduccionRegistro
            m_Permiso = SqlS.f_Permiso("actualizar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion)
            If Not f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvNovedadDeduccion).PermisoUpdate Then Exit Sub

            'Está Cerrado?
            If dgvNovedadDeduccion("per_cerrado", dgvNovedadDeduccion.CurrentRow.Index).Value = "S" Then
                ' Rows whose per_cerrado is S stop here, before the dialog is filled.
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp) : Exit Sub
            End If

            ' The row is re-read from the view by its ide_novedad_deduccion, so the dialog gets
            ' all the view's fields, not only the grid cells.
            Dim dt_ter As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_deduccion WHERE ide_novedad_deduccion ='" & dgvNovedadDeduccion("ide_novedad_deduccion", dgvNovedadDeduccion.CurrentRow.Index).Value & "'", g_strConexion)
            If dt_ter.Rows.Count > 0 Then

                ' Identification, person selection and section are locked, so an edit keeps the
                ' same person and section; the deduction combo stays enabled.
                ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False
                'recupera sección
                f_intEncontrarObjetoLista(.cboSeccion, dt_ter.Rows(0)("ide_seccion"), 0)
                'recupera deduccion
                f_intEncontrarObjetoLista(.cboDeduccion, dt_ter.Rows(0)("ide_deduccion"), 0)
                dt_ded = SqlS.f_dtDataTable("SELECT * FROM nom_deduccion WHERE ide_deduccion ='" & pg.ItemData(.cboDeduccion, .cboDeduccion.SelectedIndex) & "'", g_strConexion)
                If dt_ded.Rows.Count > 0 Then
                    ' When cod_depende is above 1, the stored value goes to the percentage box;
                    ' otherwise it goes to the value box. For example, cod_depende 2 with
                    ' val_novedad_deduccion 1500 shows 1,500 in txtTotalPorcentajeDeduccion under
                    ' a culture that uses a comma group separator. N0 shows no decimals.
                    If dt_ded.Rows(0)("cod_depende") > 1 Then
                        .txtTotalPorcentajeDeduccion.Text = Format(f_Val(dt_ter.Rows(0)("val_novedad_deduccion")), "N0")
                    Else
                        .txtTotalValorDeduccion.Text = Format(f_Val(dt_ter.Rows(0)("val_novedad_deduccion")), "N0")
                    End If
                End If
                .txtIdentificacion.Text = dt_ter.Rows(0)("nit_ter")
                .txtCodigo.Text = dt_ter.Rows(0)("cod_ter")
                .txtPersonal.Text = dt_ter.Rows(0)("nom_ter")
            End If

            ' Set just before ShowDialog. When the dialog returns OK, the list is searched again.
            g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then Call btnBuscar_Click(btnBuscar, New System.EventArgs)
        End With
        m_Permiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion)
        If Not f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvNovedadDeduccion).PermisoSelect Then
            Me.Close()
        End If
L0:     Dim m_nom_sub As String = "" : f_blnError(m_nom_sub)
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid has no current row, so the handler leaves before any permission check or
        ' prompt.
        If dgvNovedadDeduccion.RowCount = 0 Then Exit Sub
        Dim m_Permiso As clsPermiso = SqlS.f_Permiso("delete", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion)
        If Not f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvNovedadDeduccion).PermisoDelete Then Exit Sub
        ' DefaultButton2 makes No the preselected answer.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        'esta cerrado
        If dgvNovedadDeduccion("per_cerrado", dgvNovedadDeduccion.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp) : Exit Sub
        End If

        ' The transaction begins only after the confirmation and per_cerrado checks, so those
        ' early exits never leave one open.
        g_Tran = cn.BeginTransaction


        'elimina deduccion
        f_intSQL("DELETE FROM nom_novedad_deduccion WHERE ide_novedad_deduccion ='" & dgvNovedadDeduccion("ide_novedad_deduccion", dgvNovedadDeduccion.CurrentRow.Index).Value & "'", cn, g_Tran)

        ' After the commit, the row is removed from the grid directly instead of re-running the
        ' search.
        g_Tran.Commit()

        'elimina de la grilla
        dgvNovedadDeduccion.Rows.RemoveAt(dgvNovedadDeduccion.CurrentRow.Index)
        m_Permiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion)
        If Not f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvNovedadDeduccion).PermisoSelect Then Me.Close() : Exit Sub
' Reached both on success and after an error; DeshacerTransaccion receives g_Tran only when
' f_blnError returns True.
L0:     Dim m_nom_sub As String = "" : If f_blnError(m_nom_sub) Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        ' The search panel is toggled, the Buscar button's check mark is synced, and the layout is
        ' run again so the grid makes room for the panel or reclaims its space.
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar") : tsb.Checked = grp.Visible
        Call frm_Resize(Me, New System.EventArgs)
        txtPersonal.Focus()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0
        Dim m_Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion)
        If Not f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvNovedadDeduccion).PermisoSelect Then Me.Close() : Exit Sub

        With frmReporteNet
            ' The report file is read from the Reportes folder under the application directory.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_deduccion.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

            'parámetros para los informes de enacabezados
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            ' Each configuration text is wrapped in single quotes so the formula field holds a
            ' string literal; the entity data is also upper-cased.
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"

            ' The data comes from m_strSQL, so the report lists what the last search found.
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Deducciones"
            .ShowDialog()
        End With
L0:     Dim m_nom_sub As String = "" : f_blnError(m_nom_sub)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dtDatos As DataTable

        ' Changing section clears the periods and unbinds the grid, so rows from the previous
        ' section and period are never shown under the new choice.
        cboPeriodo.Items.Clear() : dgvNovedadDeduccion.DataSource = Nothing : dgvNovedadDeduccion.DataMember = ""
        If cboSeccion.SelectedIndex <> -1 Then
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)
            For i As Integer = 0 To dtDatos.Rows.Count - 1
                ' Each period shows per_desde and per_hasta formatted as day, abbreviated month
                ' and year, joined by " - ", and carries ide_periodo as its value.
                cboPeriodo.Items.Add(New ItemData(Format(dtDatos.Rows(i)("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtDatos.Rows(i)("per_hasta"), "dd - MMM - yyyy"), dtDatos.Rows(i)("ide_periodo")))
            Next
        End If
    End Sub

    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        ' Choosing a new period also unbinds the grid until Buscar is pressed.
        dgvNovedadDeduccion.DataSource = Nothing : dgvNovedadDeduccion.DataMember = ""
    End Sub


    ''' <summary>
    ''' Holds the toolbar button most recently built or looked up; after VisibleMenu(True) or
    ''' tsmBuscar_Click, it is the Buscar button.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    ''' <summary>
    ''' Used only while VisibleMenu adds separators.
    ''' </summary>
    Private tsbSep As ToolStripSeparator
End Class
