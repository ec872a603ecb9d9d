''' <summary>
''' A form for browsing vacation novelty records of one payroll section and settlement period,
''' filtered by a partial person name or identification, and for creating, editing, deleting and
''' printing them. The constructor fills the section combo, picking a section fills the period
''' combo, and the search button builds m_strSQL and binds the grid; printing runs that same query
''' again. Toolbar buttons are added to the strip ts when the form activates and disposed when it
''' deactivates. The record actions recheck permissions through SqlS.f_ActBarraGeneral and close the
''' form once select permission is lost, while creation and editing run frmNovedadvacacionesRegistro
''' modally, with g_blnEditando telling it which mode applies.
''' </summary>
Public Class frmNovedadvacaciones
    ''' <summary>
    ''' Set at the end of frm_Shown; until then frm_Activated skips its permission check, so the
    ''' first check is the one frm_Shown makes.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Query text of the last search, kept so tsmImprimir_Click can feed the same rows to the
    ''' report.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reused for every toolbar button VisibleMenu creates; tsmBuscar_Click points it at the Buscar
    ''' button and syncs its Checked state, which frm_Resize reads to choose the layout.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Sections are loaded before the form is shown, so btnBuscar_Click can fall back to the
        ' first section.
        Llenar_Seccion()
    End Sub


    ''' <summary>
    ''' Fills cboSeccion with ItemData pairs of section name and ide_seccion key, ordered by name
    ''' and leaving out rows whose class equals 2. Errors jump to L0.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo L0
        Dim dtConfig As DataTable

        dtConfig = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & CStr(2) & "'" & " ORDER BY nom_seccion", g_strConexion)

        Dim i As Integer
        For i = 0 To dtConfig.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(CStr(dtConfig.Rows(i).Item("nom_seccion")), CStr(dtConfig.Rows(i).Item("ide_seccion"))))
        Next
L0:
        ' Control also falls through L0 on success, so f_blnError runs on every call and the empty
        ' If discards its result.
        If f_blnError() Then

        End If
    End Sub

    ''' <summary>
    ''' Filters the vacation view by partial name or identification plus the selected period and
    ''' section keys, then binds the grid. With neither radio button checked the query has no WHERE
    ''' clause and returns every row of the view. Errors here are handled by the caller's On Error.
    ''' </summary>
    Private Sub Buscar_Novedad_Bonificacion()
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_vacaciones "
        If rbtTercero.Checked Then
            ' Single quotes are doubled so the text stays inside the literal: typing O'Neil yields
            ' LIKE '%O''Neil%'.
            m_strSQL = m_strSQL & "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            m_strSQL = m_strSQL & "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If

        With dgvNovedadBonificacion
            ' The dataset table is named "c", and DataMember must use the same name for the grid
            ' to show it.
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
        If f_blnError() Then

        End If
    End Sub

    ''' <summary>
    ''' Defaults both combos to their first item so the query always gets section and period keys.
    ''' Setting cboSeccion fires its SelectedIndexChanged, which refills cboPeriodo before the
    ''' period check, so period 0 belongs to the new section. An empty combo makes the assignment
    ''' fail and jumps to L0.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If
        If cboPeriodo.SelectedIndex = -1 Then
            cboPeriodo.SelectedIndex = 0
        End If

        Buscar_Novedad_Bonificacion()
        ' Refreshes the toolbar for select permission after the search and closes the form when
        ' PermisoSelect comes back False.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
        End If

L0:
        If f_blnError() Then

        End If
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Centres the search panel grp at the top: with a client width of 1000 and a panel width of
    ''' 400, Left = 1000/2 - 400/2 = 300. When the Buscar button is checked, the panel is shown and
    ''' the grid starts 4 pixels below it and fills the remaining height. Otherwise the grid fills
    ''' the whole client area. Failing steps are skipped by Resume Next.
    ''' </summary>
    Private Sub frm_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        On Error Resume Next
        With grp
            .Top = 0
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With

        If Not tsb.Checked Then
            With dgvNovedadBonificacion
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvNovedadBonificacion
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enables only the text box that matches the chosen filter, through ActDes.
    ''' </summary>
    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged
        ActDes(txtPersonal, rbtTercero.Checked)
        ActDes(txtIdentificacion, rbtIdentificacion.Checked)
    End Sub

    ''' <summary>
    ''' With True, adds the Nuevo, Eliminar, Buscar, Imprimir and Cerrar buttons with separators to
    ''' ts, wires them to the same handlers as the menu items, and sets the menu icons. With False,
    ''' disposes the strip items by name. frm_Activated and frm_Deactivate call it in pairs, which
    ''' keeps buttons from piling up on the shared strip. Any failing step is skipped.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                'Nuevo
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'Modificar
                tsmModificar.Image = My.Resources.Recursos.modificar24
                'Eliminar
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24
                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                'Buscar
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' Starts checked when the search panel is already open, so the button matches the
                ' panel after reactivation.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24
                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                'Imprimir
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recursos.imprimir24
                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                'Cerrar
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Disposing a ToolStripItem also removes it from its owning strip.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbCerrar").Dispose()
                .Items("tsbSep5").Dispose()
            End If
            ' Runs in both branches, so the Salir icon is set on every activation and
            ' deactivation.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    ''' <summary>
    ''' Removes this form's buttons and hides the strip while another window is active.
    ''' </summary>
    Private Sub frm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        ts.Visible = False
    End Sub

    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        VisibleMenu()
        ts.Visible = True
        ' Skipped on the first activation, because frm_Shown runs the same check then.
        If m_blnMostrado Then

            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        ' Limits Resume Next to the icon line, so errors while hiding the columns below are raised
        ' normally.
        On Error GoTo 0

        Me.WindowState = FormWindowState.Maximized

        With dgvNovedadBonificacion
            .Columns("ide_novedad_vacaciones").Visible = False
            .Columns("cod_ter").Visible = False
            .Columns("ide_vacaciones").Visible = False
            .Columns("ide_periodo").Visible = False
            ' Set after hiding the columns, so later bindings reuse the existing columns and add
            ' none.
            .AutoGenerateColumns = False
        End With

    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized

        ' From here on, each activation rechecks select permission.
        m_blnMostrado = True

    End Sub

    ''' <summary>
    ''' Has no Handles clause and runs only from the toolbar Cerrar button that VisibleMenu wires
    ''' up.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Needs insert permission. It opens the registration dialog in new mode, repeats the search
    ''' when the dialog returns OK, and then rechecks select permission.
    ''' </summary>
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoInsert Then
            g_blnEditando = False

            If frmNovedadvacacionesRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs)
            End If

            'actualizar privilegios seleccionar 
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
                Me.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Needs update permission and refuses rows whose period is closed (per_cerrado = "S"). It
    ''' loads the record by id from the view and fills the registration form, locking the
    ''' identification, person selection and section. It then opens the form in edit mode and
    ''' searches again on OK. With no current row, CurrentRow fails and control jumps to L0.
    ''' </summary>
    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoUpdate Then Exit Sub


        If dgvNovedadBonificacion.Item("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        With frmNovedadvacacionesRegistro

            Dim dtBonificacion, dtTipoBonificacion As DataTable


            dtBonificacion = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_vacaciones WHERE ide_novedad_vacaciones ='" & dgvNovedadBonificacion.Item("ide_novedad_vacaciones", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", g_strConexion)

            If dtBonificacion.Rows.Count > 0 Then
                ActDes(.txtIdentificacion, False)
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False

                ' The vacation-type query below reads cboBonificacion.SelectedIndex, so it depends
                ' on the selection left by these calls.
                f_intEncontrarObjetoLista(.cboSeccion, CStr(dtBonificacion.Rows(0).Item("ide_seccion")), 0)
                f_intEncontrarObjetoLista(.cboBonificacion, CStr(dtBonificacion.Rows(0).Item("ide_vacaciones")), 0)

                dtTipoBonificacion = SqlS.f_dtDataTable("SELECT * FROM nom_vacaciones WHERE ide_vacaciones ='" & ItemData(.cboBonificacion, .cboBonificacion.SelectedIndex) & "'", g_strConexion)

                If dtTipoBonificacion.Rows.Count > 0 Then
                    ' A cod_depende above 1 shows the stored percentage, and any other value shows
                    ' the stored amount. With N0, a percentage of 15 shows as 15 and an amount of
                    ' 1250000 as 1,250,000, grouped by the current culture.
                    If dtTipoBonificacion.Rows(0).Item("cod_depende") > 1 Then
                        .txtTotalPorcentajeBonificacion.Text = Format(f_Val(dtBonificacion.Rows(0).Item("por_vacaciones")), "N0")
                    Else
                        .txtTotalValorBonificacion.Text = Format(f_Val(dtBonificacion.Rows(0).Item("val_novedad_vacaciones")), "N0")
                    End If
                End If

                .txtIdentificacion.Text = dtBonificacion.Rows(0).Item("nit_ter")
                .txtCodigo.Text = dtBonificacion.Rows(0).Item("cod_ter")
                .txtPersonal.Text = dtBonificacion.Rows(0).Item("nom_ter")

            End If

            ' Set even when no row was found, so the dialog then opens in edit mode with empty
            ' fields.
            g_blnEditando = True

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs)
            End If


            'actualizar privilegios seleccionar 
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
                Me.Close()
            End If


        End With

L0:
        If f_blnError() Then

        End If
    End Sub

    ''' <summary>
    ''' Exits on an empty grid, without delete permission, when the user answers No (the default
    ''' button) or when the period is closed. Otherwise it deletes the row by id inside a
    ''' transaction on cn, commits, and removes the row from the grid.
    ''' </summary>
    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If dgvNovedadBonificacion.RowCount = 0 Then Exit Sub
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoDelete Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        If dgvNovedadBonificacion.Item("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        g_Tran = cn.BeginTransaction

        ' The key comes from the hidden ide_novedad_vacaciones column of the current grid row.
        SqlS.f_intSQL("DELETE FROM nom_novedad_vacaciones WHERE ide_novedad_vacaciones ='" & dgvNovedadBonificacion.Item("ide_novedad_vacaciones", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", cn, g_Tran)

        g_Tran.Commit()

        ' Removes only the displayed row without querying again; m_strSQL is unchanged, so
        ' printing still reads the database.
        dgvNovedadBonificacion.Rows.RemoveAt(dgvNovedadBonificacion.CurrentRow.Index)

        'actualizar privilegios seleccionar 
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
L0:
        If f_blnError() Then
            ' A failure after the transaction starts is undone through DeshacerTransaccion.
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the search panel, syncs the Buscar button's Checked state, lays the form out again,
    ''' and focuses the name box.
    ''' </summary>
    Private Sub tsmBuscar_Click(sender As Object, e As EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New EventArgs)
        txtPersonal.Focus()
    End Sub

    ''' <summary>
    ''' Rechecks select permission, loads the report file from the Reportes folder beside the
    ''' executable, and fills its header formulas from configuracion. Values are wrapped in single
    ''' quotes so the report formulas read them as string literals. It then binds the rows from
    ''' m_strSQL and shows the preview modally.
    ''' </summary>
    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0

        'actualizar privilegios seleccionar 
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_bonificacion.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_1").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_2").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_3").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("informacion").Text = "'" & UCase(SqlS.f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"
            ' Runs the last search query again, so the report lists the same filter as the grid.
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Bonificaciones"
            .ShowDialog()
        End With
    L0:
        If f_blnError() Then

        End If
    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina, not just this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Clears the periods and the grid, then loads the chosen section's periods, each shown as its
    ''' start and end dates in the form dd - MMM - yyyy and keyed by ide_periodo.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        cboPeriodo.Items.Clear()
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
        If cboSeccion.SelectedIndex <> -1 Then
            Dim dtPeriodo As DataTable
            dtPeriodo = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)

            For i = 0 To dtPeriodo.Rows.Count - 1
                cboPeriodo.Items.Add(New ItemData(Format(dtPeriodo.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtPeriodo.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), CStr(dtPeriodo.Rows(i).Item("ide_periodo"))))

            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid so results from the previous period are not shown under the new one.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
    End Sub

    Private Sub dgvNovedadBonificacion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNovedadBonificacion.CellContentClick

    End Sub
End Class
