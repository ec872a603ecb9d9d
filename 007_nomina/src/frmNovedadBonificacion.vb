''' <summary>
''' Lists the bonus novelties of one section and pay period in a grid, filtered by person name or
''' identification, and lets the user add, modify, delete and print them. The constructor fills the
''' section combo, and choosing a section refills the period combo. btnBuscar_Click builds the query
''' into m_strSQL, binds the grid and checks the select permission; printing re-runs that same
''' query. Activation adds toolbar buttons to Variables.ts and deactivation removes them. New and
''' modify open frmNovedadBonificacionRegistro with Variables.g_blnEditando set; delete runs inside
''' a transaction.
''' </summary>
Public Class frmNovedadBonificacion
    ''' <summary>
    ''' Set to True only at the end of frm_Shown, so frm_Activated skips its permission check on the
    ''' first activation and leaves it to frm_Shown.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Last query built by Buscar_Novedad_Bonificacion; tsmImprimir_Click reuses it, so the report
    ''' follows the criteria of the last search.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reassigned to every button VisibleMenu creates, then pointed back at the Buscar button,
    ''' whose Checked state frm_Resize and tsmBuscar_Click read.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private tsbSep As System.Windows.Forms.ToolStripSeparator

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Llenar_Seccion()

    End Sub

    ''' <summary>
    ''' Fills cboSeccion with every section whose ide_clase_nomina is not '2', sorted by name; L0 is
    ''' reached both on error and after a normal finish.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo L0
        Dim dtConsulta As DataTable
        Dim intIndice As Integer

        dtConsulta = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion " _
                                             & "WHERE ide_clase_nomina <> '" & CStr(2) & "' ORDER BY nom_seccion", Variables.g_strConexion)
        For intIndice = 0 To dtConsulta.Rows.Count - 1
            ' Each item shows nom_seccion and carries ide_seccion, and the search and period
            ' queries later read that id back.
            cboSeccion.Items.Add(New ItemData(dtConsulta.Rows(intIndice).Item("nom_seccion"), dtConsulta.Rows(intIndice).Item("ide_seccion")))
        Next

L0:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Builds the grid query for the selected section and period, matching the checked radio's text
    ''' anywhere inside nom_ter or nit_ter. If neither radio is checked, the query has no WHERE and
    ''' returns every row of the view.
    ''' </summary>
    Private Sub Buscar_Novedad_Bonificacion()

        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_bonificacion "

        If rbtTercero.Checked = True Then
            ' Doubling apostrophes keeps names such as O'Neil inside the literal: the search text
            ' becomes '%O''Neil%'.
            m_strSQL = m_strSQL & "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & pg.ItemData(cboPeriodo) _
                                & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked = True Then
            m_strSQL = m_strSQL & "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & pg.ItemData(cboPeriodo) _
                                & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If

        With dgvNovedadBonificacion
            ' The dataset table is named "c", and DataMember must use the same name for the grid
            ' to bind.
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", Variables.cn, Nothing)
            .DataMember = "c"
        End With
        pg.f_blnError("")
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim objPermiso As clsPermiso
        On Error GoTo L0

        ' Sets the section before the period, because a section change clears cboPeriodo and
        ' refills it. An empty combo makes these assignments fail and jump to L0.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        If cboPeriodo.SelectedIndex = -1 Then cboPeriodo.SelectedIndex = 0
        Buscar_Novedad_Bonificacion()

        'Valida los permisos del menú contextual
        objPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion)
        ' Checked after the search, so the toolbar state reflects the freshly loaded rows, and the
        ' form closes when select permission is missing.
        If SqlS.f_ActBarraGeneral(objPermiso, Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect = False Then
            Me.Close()
        End If
L0:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Hides the shared strip so it doesn't stay visible without this form's buttons.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Deshabilita el menú contextual
        Variables.ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Centers grp at the top: a client width of 1000 and a grp width of 400 give Left = 300. The
    ''' panel shows only while the Buscar toolbar button is checked, and the grid then starts 4
    ''' pixels below it and loses that height.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With grp
            .Top = 0
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With
        If tsb.Checked = False Then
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

    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtIdentificacion.CheckedChanged, rbtTercero.CheckedChanged
        ' Only the text box of the checked radio stays enabled, matching the column that
        ' Buscar_Novedad_Bonificacion filters on.
        pg.ActDes(txtPersonal, rbtTercero.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' With True, adds in fixed order: Nuevo, sep1, Modificar, Eliminar, sep2, Buscar, sep3,
    ''' Imprimir, sep4, Cerrar. With False, disposes items by those names, which takes them off the
    ''' strip. Any name not found yields Nothing, and Resume Next skips the failed Dispose, so the
    ''' rest are still removed.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        'Muestra el menú contextual
        With Variables.ts
            'Si la forma está activa, agrega el menú contextual, de lo contrario lo deshabilita
            If Visible = True Then
                'Agrega botón Nuevo
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' Toolbar buttons reuse the context-menu click handlers, so both paths run the
                ' same logic.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                '/////////////////////////////////////
                'Agrega Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                '//////////////////////////////////////
                'Agrega botón Modificar
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24
                '/////////////////////////////////////
                'Agrega botón Eliminar
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24
                '/////////////////////////////////////
                'Agrega Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                '//////////////////////////////////////
                'Agrega botón Buscar
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' Restores the pressed state from grp.Visible, so the search panel state survives
                ' deactivation and reactivation.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24
                '/////////////////////////////////////
                'Agrega Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                '//////////////////////////////////////
                'Agrega botón imprimir
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recursos.imprimir24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' Leaves tsb on the Buscar button, because frm_Resize decides the layout from its
                ' Checked value.
                tsb = .Items("tsbBuscar")
            Else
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
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    ''' <summary>
    ''' Removes this form's buttons on every deactivation, so each activation adds a fresh set and
    ''' none pile up on the strip.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        Variables.ts.Visible = False
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim objPermiso As clsPermiso

        VisibleMenu(True)
        Variables.ts.Visible = True

        ' Rechecks permissions on later activations, since they may have changed while another
        ' form was active.
        If m_blnMostrado = True Then
            'Valida los permisos del menú contextual
            objPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion)
            If SqlS.f_ActBarraGeneral(objPermiso, Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing image resource is ignored; error handling is then reset, so the column setup
        ' below raises any error it meets.
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0
        '/////////////////////////////////////////////////////////////////////////////' 
        '                Modifica las propiedades del formulario                     '
        '/////////////////////////////////////////////////////////////////////////////' 
        Me.WindowState = FormWindowState.Maximized
        With dgvNovedadBonificacion
            ' These id columns must exist in the designer grid: the code reads
            ' ide_novedad_bonificacion and per_cerrado from the grid even though the user doesn't
            ' see them.
            .Columns("ide_novedad_bonificacion").Visible = False
            .Columns("cod_ter").Visible = False
            .Columns("ide_bonificacion").Visible = False
            .Columns("ide_periodo").Visible = False

            ' Turned off after the columns are configured, so later bindings don't add columns
            ' beyond the designed ones.
            .AutoGenerateColumns = False
        End With

    End Sub

    ''' <summary>
    ''' Runs the first permission check once the form is visible and closes it without select
    ''' rights. It then marks the form as shown so frm_Activated takes over later checks.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim objPermiso As clsPermiso

        'Valida los permisos del menú contextual
        objPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion)
        If SqlS.f_ActBarraGeneral(objPermiso, Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect = False Then
            Me.Close()
        End If
        '/////////////////////////////////////////////////////////////////////////////' 
        '                Modifica las propiedades del formulario                     '
        '/////////////////////////////////////////////////////////////////////////////' 
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Requires insert permission, opens the register dialog in new mode (g_blnEditando False) and
    ''' repeats the search only when the dialog returns OK. It then rechecks select permission.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim objPermiso As clsPermiso

        'Valida los permisos del menú contextual
        objPermiso = SqlS.f_Permiso("Insertar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion)
        If SqlS.f_ActBarraGeneral(objPermiso, Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoInsert = False Then Exit Sub

        Variables.g_blnEditando = False
        If frmNovedadBonificacionRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
            btnBuscar_Click(btnBuscar, New System.EventArgs)
        End If

        '//////////////////////////////////////////////////////////////////////////
        objPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion)

        If SqlS.f_ActBarraGeneral(objPermiso, Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect = False Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Requires update permission and refuses rows whose per_cerrado is "S". It prefills the dialog
    ''' from the view row and locks identity and section so only the bonus and value can change,
    ''' then sets edit mode and repeats the search on OK.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim objPermiso As clsPermiso
        On Error GoTo L0

        With frmNovedadBonificacionRegistro
            objPermiso = SqlS.f_Permiso("actualizar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion)
            If SqlS.f_ActBarraGeneral(objPermiso, Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoUpdate = False Then Exit Sub

            ' With an empty grid CurrentRow is Nothing, and the error jumps to L0 before the
            ' dialog opens.
            If dgvNovedadBonificacion("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, Variables.g_strApp)
                Exit Sub
            End If

            Dim dtNovedad As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_bonificacion WHERE ide_novedad_bonificacion ='" _
                                                                                & dgvNovedadBonificacion("ide_novedad_bonificacion", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", Variables.g_strConexion)
            If dtNovedad.Rows.Count > 0 Then
                pg.ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False
                pg.f_intEncontrarObjetoLista(.cboSeccion, CStr(dtNovedad.Rows(0).Item("ide_seccion")), 0)
                ' Must run before the nom_bonificacion lookup below, which reads the bonus id from
                ' cboBonificacion's selected index.
                pg.f_intEncontrarObjetoLista(.cboBonificacion, CStr(dtNovedad.Rows(0).Item("ide_bonificacion")), 0)

                Dim dtAuxilio As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_bonificacion WHERE ide_bonificacion ='" _
                                                                    & pg.ItemData(.cboBonificacion, .cboBonificacion.SelectedIndex) & "'", Variables.g_strConexion)
                If dtAuxilio.Rows.Count > 0 Then
                    ' cod_depende picks the field: 2 or more fills the percentage box, 1 or less
                    ' fills the value box. "N0" formats without decimals and with the culture's
                    ' grouping.
                    If dtAuxilio.Rows(0).Item("cod_depende") > 1 Then
                        .txtTotalPorcentajeBonificacion.Text = Format(pg.f_Val(dtNovedad.Rows(0).Item("val_novedad_bonificacion")), "N0")
                    Else
                        .txtTotalValorBonificacion.Text = Format(pg.f_Val(dtNovedad.Rows(0).Item("val_novedad_bonificacion")), "N0")
                    End If
                End If
                .txtIdentificacion.Text = dtNovedad.Rows(0).Item("nit_ter")
                .txtCodigo.Text = dtNovedad.Rows(0).Item("cod_ter")
                .txtPersonal.Text = dtNovedad.Rows(0).Item("nom_ter")
            End If


            ' Set just before ShowDialog so the register form opens in edit mode.
            Variables.g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs)
            End If
        End With
        '//////////////////////////////////////////////////////////////////////////
        objPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion)
        If SqlS.f_ActBarraGeneral(objPermiso, Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect = False Then
            Me.Close()
        End If
L0:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Order: empty grid, delete permission, a confirmation defaulting to No, then the
    ''' closed-period check. After these it deletes inside a transaction and commits. Any error
    ''' reaches L0, where the transaction in Variables.g_Tran is rolled back when pg.f_blnError
    ''' returns True.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        Dim objPermiso As clsPermiso
        On Error GoTo L0

        If dgvNovedadBonificacion.RowCount = 0 Then Exit Sub

        objPermiso = SqlS.f_Permiso("delete", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion)
        If SqlS.f_ActBarraGeneral(objPermiso, Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoDelete = False Then Exit Sub

        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Variables.g_strApp) = MsgBoxResult.No Then Exit Sub

        If dgvNovedadBonificacion("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, Variables.g_strApp)
            Exit Sub
        End If

        ' Kept in Variables.g_Tran rather than a local, so the L0 handler can reach it for the
        ' rollback.
        Variables.g_Tran = Variables.cn.BeginTransaction

        SqlS.f_intSQL("DELETE FROM nom_novedad_bonificacion WHERE ide_novedad_bonificacion ='" _
                               & dgvNovedadBonificacion("ide_novedad_bonificacion", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", Variables.cn, Variables.g_Tran)

        Variables.g_Tran.Commit()
        'Elimina registro
        dgvNovedadBonificacion.Rows.RemoveAt(dgvNovedadBonificacion.CurrentRow.Index)

        'Valida si hay registros en el DataGridView para actualizar barra general
        '//////////////////////////////////////////////////////////////////////////
        objPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion)
        If SqlS.f_ActBarraGeneral(objPermiso, Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

L0:
        If pg.f_blnError("") Then SqlS.DeshacerTransaccion(Variables.g_Tran)

    End Sub

    ''' <summary>
    ''' Toggles the search panel and mirrors it on the toolbar button. It calls frm_Resize directly
    ''' to relayout the grid, then focuses the name box.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        tsb = Variables.ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
        txtPersonal.Focus()
    End Sub

    ''' <summary>
    ''' Loads novedad_bonificacion.rpt from the application's Reportes folder. It sets the header
    ''' formulas from configuracion as quoted string literals, so a value X becomes 'X', and the
    ''' entity data in upper case. The data comes from re-running m_strSQL, giving the last search's
    ''' criteria against the current database rows.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim objPermiso As clsPermiso

        On Error GoTo L0
        'Valida los permisos del menú contextual
        objPermiso = SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion)
        If SqlS.f_ActBarraGeneral(objPermiso, Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_bonificacion.rpt")
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_1", Variables.g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_2", Variables.g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_3", Variables.g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(SqlS.f_strCampo("configuracion", "dat_entidad", Variables.g_strConexion)) & "'"
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, Variables.g_strConexion))
            .Text = "Novedades en Bonificaciones"
            .ShowDialog()
        End With

L0:
        pg.f_blnError("")
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina, not just this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Clears periods and the grid first, so no results stay on screen from the previous section.
    ''' Each period label is per_desde and per_hasta, both formatted "dd - MMM - yyyy" with the
    ''' culture's month names and joined by " - ". The item carries ide_periodo.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged

        cboPeriodo.Items.Clear()
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
        If cboSeccion.SelectedIndex = -1 Then Exit Sub

        Dim dtConsulta As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & pg.ItemData(cboSeccion) & "'", Variables.g_strConexion)
        For intIndice As Integer = 0 To dtConsulta.Rows.Count - 1
            cboPeriodo.Items.Add(New ItemData(Format(dtConsulta.Rows(intIndice).Item("per_desde"), "dd - MMM - yyyy") + " - " + Format(dtConsulta.Rows(intIndice).Item("per_hasta"), "dd - MMM - yyyy"), dtConsulta.Rows(intIndice).Item("ide_periodo")))
        Next

    End Sub

    ''' <summary>
    ''' Unbinds the grid so results from the previous period aren't shown until the user searches
    ''' again.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
    End Sub

End Class
