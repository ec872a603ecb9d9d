''' <summary>
''' A Windows form for listing, adding, modifying, deleting and printing overtime novelty records,
''' filtered by section, by payment period and by either person name or identification. The
''' constructor loads the sections. Choosing a section loads its periods. The search builds a query
''' into m_strSQL and binds the grid, and the print action runs that same query again. Activating
''' the form adds its buttons to the shared toolbar in Variables.ts, and deactivating removes them.
''' After each search, insert, update or delete, the select permission is checked again, and the
''' form closes if it is denied.
''' </summary>
Public Class frmNovedadhorasextras

    ''' <summary>
    ''' Set only in Shown, so Activated checks permissions again only after the first display; Shown
    ''' does its own check before that.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the last search query; printing reruns it, so the report matches the last search. It
    ''' stays empty until a search runs.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reused for each toolbar button that VisibleMenu builds. It is then pointed back at the
    ''' Buscar button, whose Checked state frm_Resize reads.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Sub New()
        InitializeComponent()
        ' Sections are filled here in the constructor, before Load, so a section can be chosen at
        ' once; choosing one fills the period list.
        Llenar_Seccion()
    End Sub
    Private Sub Llenar_Seccion()
        ' Control falls through to L0 on success too, so f_blnError is called on both the normal
        ' and the error path.
        On Error GoTo L0
        Dim dt As DataTable
        Dim i As Integer
        ' Sections whose ide_clase_nomina is 2 are excluded; the number is concatenated into a
        ' quoted literal, giving '2'. Sorting by name keeps the combo alphabetical.
        dt = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            ' Each item pairs the visible section name with ide_seccion, which later queries read
            ' back through ItemData(cboSeccion).
            cboSeccion.Items.Add(New ItemData(dt.Rows(i)("nom_seccion"), dt.Rows(i)("ide_seccion")))
        Next
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub Buscar_Novedad_Bonificacion()

        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_horasextras "
        ' With neither radio button checked, no WHERE clause is added, so every row of the view is
        ' listed.
        If rbtTercero.Checked Then
            ' Single quotes in the typed text are doubled so the text stays inside the SQL
            ' literal. The LIKE with % on both sides matches anywhere in the name, so "ana"
            ' matches "Juana". Both branches also filter by the selected period and section.
            m_strSQL &= "WHERE nom_ter LIKE '%" & txtPersonal.Text.Replace("'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            m_strSQL &= "WHERE nit_ter LIKE '%" & txtIdentificacion.Text.Replace("'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If
        With dgvNovedadBonificacion
            ' The grid is bound through a dataset table named "c", so DataMember must use that
            ' same name.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn)
            .DataMember = "c"
        End With
        Dim strError As String = ""
        f_blnError(strError)

    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        ' Empty selections default to the first item. Setting the section index fires
        ' cboSeccion_SelectedIndexChanged, which refills the periods before the period default is
        ' applied. An empty combo makes this raise, and the handler jumps to L0.
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If
        If cboPeriodo.SelectedIndex = -1 Then
            cboPeriodo.SelectedIndex = 0
        End If
        Buscar_Novedad_Bonificacion()
        ' After the search, the select permission is checked again, and the form closes when it is
        ' denied.
        Dim permiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion)
        With f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoSelect Then Me.Close()
        End With
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub frm_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Errors are skipped so that a resize raised before the toolbar buttons exist does not
        ' stop the form.
        On Error Resume Next
        With grp
            .Top = 0
            ' Centres the group: with a client width of 1000 and a group width of 400, Left
            ' becomes 300.
            .Left = (Me.ClientRectangle.Width / 2 - .Width / 2) 'centrar horizontalmente
            .Visible = False
        End With
        ' The Buscar button's Checked state chooses the layout: either the grid fills the whole
        ' client area, or the group sits at the top and the grid starts below it.
        If Not tsb.Checked Then
            With dgvNovedadBonificacion
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvNovedadBonificacion
                ' With a client height of 600 and a group height of 120, the grid gets top 124 and
                ' height 476, leaving a 4-pixel gap.
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub
    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged
        ' Each search box follows its own radio button, so the box for the chosen search mode is
        ' the one turned on.
        ActDes(txtPersonal, rbtTercero.Checked)
        ActDes(txtIdentificacion, rbtIdentificacion.Checked)
    End Sub
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Resume Next lets each add or dispose step go on even when one of them raises.
        On Error Resume Next
        Dim ts As ToolStrip = Variables.ts
        If Visible Then
            'Nuevo
            tsb = New ToolStripButton
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = My.Resources.Recursos.nuevo24
            ' Toolbar buttons call the same handlers as the menu items, so both routes run the
            ' same code.
            AddHandler tsb.Click, AddressOf tsmNuevo_Click
            ts.Items.Add(tsb)
            tsmNuevo.Image = My.Resources.Recursos.nuevo24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep1"
            ts.Items.Add(tsbSep)

            'Modificar
            tsmModificar.Image = My.Resources.Recursos.modificar24

            'Eliminar
            tsb = New ToolStripButton
            tsb.Name = "tsbEliminar"
            tsb.Text = "Eliminar"
            tsb.Image = My.Resources.Recursos.eliminar24
            AddHandler tsb.Click, AddressOf tsmEliminar_Click
            ts.Items.Add(tsb)
            tsmEliminar.Image = My.Resources.Recursos.eliminar24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep2"
            ts.Items.Add(tsbSep)

            'Buscar
            tsb = New ToolStripButton
            tsb.Name = "tsbBuscar"
            tsb.Text = "Buscar"
            tsb.Image = My.Resources.Recursos.buscar24
            ' The Buscar button starts checked exactly when the search group is already visible.
            tsb.Checked = grp.Visible
            AddHandler tsb.Click, AddressOf tsmBuscar_Click
            ts.Items.Add(tsb)
            tsmBuscar.Image = My.Resources.Recursos.buscar24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep3"
            ts.Items.Add(tsbSep)

            'Imprimir
            tsb = New ToolStripButton
            tsb.Name = "tsbImprimir"
            tsb.Text = "Imprimir"
            tsb.Image = My.Resources.Recursos.imprimir24
            AddHandler tsb.Click, AddressOf tsmImprimir_Click
            ts.Items.Add(tsb)
            tsmImprimir.Image = My.Resources.Recursos.imprimir24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep4"
            ts.Items.Add(tsbSep)

            'Cerrar
            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = My.Resources.Recursos.cerrar24
            AddHandler tsb.Click, AddressOf tsmCerrar_Click
            ts.Items.Add(tsb)
            ' tsb is left on the Buscar button so that frm_Resize and tsmBuscar_Click read its
            ' Checked state.
            tsb = ts.Items("tsbBuscar")
        Else
            ' Items are found by the Name values set when they were added, so any rename must be
            ' made in both branches.
            ts.Items("tsbNuevo").Dispose()
            ts.Items("tsbSep1").Dispose()
            ts.Items("tsbModificar").Dispose()
            ts.Items("tsbEliminar").Dispose()
            ts.Items("tsbSep2").Dispose()
            ts.Items("tsbBuscar").Dispose()
            ts.Items("tsbSep3").Dispose()
            ts.Items("tsbImprimir").Dispose()
            ts.Items("tsbSep4").Dispose()
            ts.Items("tsbCerrar").Dispose()
            ts.Items("tsbSep5").Dispose()
        End If
        tsmSalir.Image = My.Resources.Recursos.salir24

        ' Only the local reference is cleared; the shared toolbar keeps its items.
        ts = Nothing

    End Sub
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        ' Removing the buttons and hiding the toolbar on deactivate lets the next active form
        ' install its own.
        VisibleMenu(False)
        Variables.ts.Visible = False
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        VisibleMenu(True)
        Variables.ts.Visible = True
        If m_blnMostrado Then
            Dim permiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion)
            With f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvNovedadBonificacion)
                If Not .PermisoSelect Then Me.Close()
            End With
        End If
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        ' Error trapping is restored after the image load, so the column lookups below raise
        ' normally.
        On Error GoTo 0

        Me.WindowState = FormWindowState.Maximized
        With dgvNovedadBonificacion
            ' The identifier columns are hidden but kept in the grid, because modify, delete and
            ' print read them by name.
            .Columns("ide_novedad_horasextras").Visible = False
            .Columns("cod_ter").Visible = False
            .Columns("ide_horasextras").Visible = False
            .Columns("ide_periodo").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub
    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim permiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion)
        With f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoSelect Then Me.Close()
        End With
        Me.WindowState = FormWindowState.Maximized
        ' The flag is set only after the first permission check, so later activations take over
        ' the checking.
        m_blnMostrado = True
    End Sub
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        Dim permiso As clsPermiso = f_Permiso("Insertar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion)
        With f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvNovedadBonificacion)
            If .PermisoInsert Then
                ' Cleared before opening the dialog for a new record; the modify path sets it to
                ' True instead.
                g_blnEditando = False
                If frmNovedadhorasextrasRegistro.ShowDialog = DialogResult.OK Then
                    ' The grid is refreshed only when the dialog returns OK.
                    btnBuscar_Click(btnBuscar, New System.EventArgs)
                End If
                permiso = f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion)
                With f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvNovedadBonificacion)
                    If Not .PermisoSelect Then Me.Close()
                End With
            End If
        End With
    End Sub
    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dtNovedadBonificacion As DataTable
        Dim dtHorasExtras As DataTable
        Dim permiso As clsPermiso
        With frmNovedadhorasextrasRegistro
            permiso = f_Permiso("actualizar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion)
            With f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvNovedadBonificacion)
                ' Leaving here skips the L0 block.
                If Not .PermisoUpdate Then Exit Sub
            End With
            ' Rows whose per_cerrado is "S" are refused with a message. With no current row, this
            ' line raises and control goes to L0.
            If dgvNovedadBonificacion.Item("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", vbInformation, g_strApp)
                Exit Sub
            End If
            ' The record is loaded again from the view by its id to fill the dialog's fields.
            dtNovedadBonificacion = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_horasextras WHERE ide_novedad_horasextras ='" &
                                          dgvNovedadBonificacion.Item("ide_novedad_horasextras", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", g_strConexion)
            If dtNovedadBonificacion.Rows.Count > 0 Then
                ' The person and section are locked, since an existing record is being edited.
                ActDes(.txtIdentificacion, False)
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False
                ' The dialog's combos are positioned on the entries that match the stored section
                ' and overtime ids.
                f_intEncontrarObjetoLista(.cboSeccion, dtNovedadBonificacion.Rows(0).Item("ide_seccion"))
                f_intEncontrarObjetoLista(.cboBonificacion, dtNovedadBonificacion.Rows(0).Item("ide_horasextras"))
                ' The overtime type is fetched using the combo entry that was just selected.
                dtHorasExtras = f_dtDataTable("SELECT * FROM nom_horasextras WHERE ide_horasextras ='" & ItemData(.cboBonificacion, .cboBonificacion.SelectedIndex) & "'", g_strConexion)
                If dtHorasExtras.Rows.Count > 0 Then
                    ' A cod_depende above 1 fills the percentage field from por_horasextras;
                    ' otherwise the value field gets val_novedad_horasextras. Both use format N0,
                    ' which has no decimals.
                    If dtHorasExtras.Rows(0).Item("cod_depende") > 1 Then
                        .txtTotalPorcentajeBonificacion.Text = Format(f_Val(dtNovedadBonificacion.Rows(0).Item("por_horasextras")), "N0")
                    Else
                        .txtTotalValorBonificacion.Text = Format(f_Val(dtNovedadBonificacion.Rows(0).Item("val_novedad_horasextras")), "N0")
                    End If
                End If
                .txtIdentificacion.Text = dtNovedadBonificacion.Rows(0).Item("nit_ter")
                .txtCodigo.Text = dtNovedadBonificacion.Rows(0).Item("cod_ter")
                .txtPersonal.Text = dtNovedadBonificacion.Rows(0).Item("nom_ter")
            End If
            ' Set to True just before showing the dialog, so that it opens in edit mode.
            g_blnEditando = True
            If .ShowDialog = DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs)
            End If
        End With
        permiso = f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion)
        With f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoSelect Then Me.Close()
        End With
L0:
        Dim strError As String = ""
        f_blnError(strError)

    End Sub
    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid has nothing to delete.
        If dgvNovedadBonificacion.RowCount = 0 Then Exit Sub
        Dim permiso As clsPermiso = f_Permiso("delete", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion)
        With f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoDelete Then Exit Sub
        End With
        ' vbDefaultButton2 makes No the default, so pressing Enter cancels.
        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbYesNo + vbDefaultButton2, g_strApp) = vbNo Then Exit Sub
        If dgvNovedadBonificacion.Item("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", vbInformation, g_strApp)
            Exit Sub
        End If
        ' The delete runs inside a transaction on cn. If anything raises before the commit,
        ' f_blnError reports it at L0 and the transaction is rolled back.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_novedad_horasextras WHERE ide_novedad_horasextras ='" & dgvNovedadBonificacion.Item("ide_novedad_horasextras", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()
        ' The row is removed from the grid directly, without running the search again.
        dgvNovedadBonificacion.Rows.RemoveAt(dgvNovedadBonificacion.CurrentRow.Index)

        permiso = f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion)
        With f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoSelect Then
                Me.Close()
                Exit Sub
            End If
        End With
L0:
        Dim strError As String = ""
        ' DeshacerTransaccion is called only when f_blnError returns True.
        If f_blnError(strError) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    Private Sub tsmBuscar_Click(sender As Object, e As EventArgs) Handles tsmBuscar.Click
        ' Toggling the group, syncing the button's check and calling frm_Resize must happen
        ' together, because the layout depends on the button's state.
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New EventArgs)
        txtPersonal.Focus()
    End Sub
    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0
        Dim permiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion)
        With f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoSelect Then
                Me.Close()
                Exit Sub
            End If
        End With
        With frmReporteNet
            ' The report file is loaded from the Reportes folder under the application directory.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_bonificacion.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' The configuration texts are wrapped in single quotes so the report formulas treat
            ' them as string literals.
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"

            ' The report data comes from rerunning m_strSQL. Before any search it is empty, and
            ' the resulting error goes to L0.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Bonificaciones"
            .ShowDialog()
        End With
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        ' Salir closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dt As DataTable
        Dim i As Integer
        ' Changing the section clears the periods and unbinds the grid, so old results never show
        ' under a new filter.
        cboPeriodo.Items.Clear()
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
        If cboSeccion.SelectedIndex <> -1 Then
            dt = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
            For i = 0 To dt.Rows.Count - 1
                ' Each period shows its per_desde and per_hasta dates, formatted "dd - MMM - yyyy"
                ' and joined by " - ", with ide_periodo kept as the value.
                cboPeriodo.Items.Add(New ItemData(Format(dt.Rows(i)("per_desde"), "dd - MMM - yyyy") & " - " & Format(dt.Rows(i)("per_hasta"), "dd - MMM - yyyy"), dt.Rows(i)("ide_periodo")))
            Next
        End If
    End Sub
    Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        ' A new period clears the grid until the next search.
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
    End Sub
End Class
