''' <summary>
''' Lists bonus novelties for third parties, filtered by section, payment period and either name or
''' identification, and lets the user add, edit, delete and print them. The constructor fills the
''' section list. Choosing a section reloads the periods. Searching builds m_strSQL and binds the
''' grid, and printing reruns that same query, so the report matches the last search. Each
''' activation adds this form's buttons to the shared strip ts, and each deactivation removes them.
''' After Shown and after each action, the code checks select permission through f_ActBarraGeneral
''' and f_Permiso and closes the form when that permission is denied.
''' </summary>
Public Class frmNovedadprimas
    ''' <summary>
    ''' Set only at the end of frm_Shown, so frm_Activated skips its permission check on activations
    ''' before the first Shown, which does that check itself.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the query of the last search, which tsmImprimir_Click runs again so the report lists
    ''' the same rows as the grid.
    ''' </summary>
    Dim m_strSQL As String
    ''' <summary>
    ''' Reused while building the strip, so after VisibleMenu(True) it points at the last button
    ''' added (Cerrar) until tsmBuscar_Click points it at the Buscar button; frm_Resize reads its
    ''' Checked state.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    Public Sub New()
        InitializeComponent()
        ' Sections are loaded here, before Load runs, so cboSeccion already has items when the
        ' form appears.
        Llenar_Seccion()
    End Sub
    Private Sub Llenar_Seccion()
        ' Label L0 is reached both after an error and at normal completion, so f_blnError runs on
        ' both paths.
        On Error GoTo L0
        ' Rows whose ide_clase_nomina equals 2 are left out, and the rest are sorted by section
        ' name.
        Dim dtSeccion As DataTable = f_dtDataTable("SELECT * FROM nom_nomina_seccion " &
                                                   "WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        For i As Integer = 0 To dtSeccion.Rows.Count - 1
            ' Each item shows nom_seccion and carries ide_seccion, which later queries read back
            ' through cboSeccion.ItemData.
            cboSeccion.Items.Add(New ItemData(dtSeccion.Rows(i)("nom_seccion"), dtSeccion.Rows(i)("ide_seccion")))
        Next
L0: Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub Buscar_Novedad_Bonificacion()
        ' The typed text has its single quotes doubled, so O'Neil becomes O''Neil inside the
        ' literal; if neither radio button is checked, no WHERE clause is added and every row of
        ' the view is returned.
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_primas "
        If rbtTercero.Checked Then
            m_strSQL = m_strSQL & "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND " &
                                  "ide_periodo ='" & cboPeriodo.ItemData & "' AND " &
                                  "ide_seccion ='" & cboSeccion.ItemData & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            ' Matches any part of nit_ter but still orders by name, like the name search.
            m_strSQL = m_strSQL & "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND " &
                                  "ide_periodo ='" & cboPeriodo.ItemData & "' AND " &
                                  "ide_seccion ='" & cboSeccion.ItemData & "' ORDER BY nom_ter"
        End If

        With dgvNovedadBonificacion
            ' The dataset table is named "c", and DataMember must use the same name or the grid
            ' shows nothing.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
        ' This procedure sets no error handler of its own, so an error here passes to the caller's
        ' handler in btnBuscar_Click.
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        ' Order matters: setting the section index raises cboSeccion_SelectedIndexChanged, which
        ' refills and deselects the periods, so the period default must come after it; an empty
        ' period list raises an error that goes to L0.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        If cboPeriodo.SelectedIndex = -1 Then cboPeriodo.SelectedIndex = 0

        Buscar_Novedad_Bonificacion()
        ' After the grid is refilled, the toolbar is refreshed against select permission, and the
        ' form closes if that permission is missing.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
        End If
L0: Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' ts is shared with other forms, so it is hidden here so that it does not stay visible
        ' after this form closes.
        ts.Visible = False
        Me.Dispose()
    End Sub
    Private Sub frm_Resize(ByVal Sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Errors are ignored so a resize never stops on a layout problem.
        On Error Resume Next
        With grp
            .Top = 0
            ' Centres the search group horizontally: with a client width of 1000 and a group width
            ' of 400, Left becomes 300.
            .Left = CInt(Me.ClientRectangle.Width / 2 - .Width / 2)
            .Visible = False
        End With
        If tsb.Checked Then
            grp.Visible = True
            With dgvNovedadBonificacion
                ' The grid starts 4 pixels below the group and loses that much height: with a
                ' client height of 600 and a group height of 100, the grid top is 104 and its
                ' height is 496.
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        Else
            With dgvNovedadBonificacion
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        End If
    End Sub
    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtIdentificacion.CheckedChanged, rbtTercero.CheckedChanged
        ' Only the text box for the checked search mode is activated, matching the filter
        ' Buscar_Novedad_Bonificacion applies.
        ActDes(txtPersonal, rbtTercero.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    ''' <summary>
    ''' Adds this form's buttons to the shared strip, or removes them by name; the names tie the
    ''' removal branch and tsmBuscar_Click to these items, and On Error Resume Next lets each
    ''' removal line run even when an earlier one fails.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' Each button reuses the handler of the matching menu item, so the button and the
                ' menu do the same thing.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' Starts checked when the search group is already visible, so the button's state
                ' survives deactivation and reactivation.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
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
            Else
                ' Disposing each item takes it off ts, so other forms sharing the strip do not see
                ' this form's buttons.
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
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Paired with frm_Activated: the buttons are removed on every deactivation, so the next
        ' activation does not add duplicates.
        VisibleMenu(False)
        ts.Visible = False
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        VisibleMenu(True)
        ts.Visible = True
        ' The first permission check belongs to frm_Shown; later activations check again because
        ' permissions are read fresh each time.
        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only a missing image is ignored; On Error GoTo 0 restores normal error raising for the
        ' column setup below.
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0

        With Me
            .WindowState = FormWindowState.Maximized

            With dgvNovedadBonificacion
                ' Hides the id columns looked up by name, which must already exist in the grid or
                ' the indexer raises an error.
                .Columns("ide_novedad_primas").Visible = False
                .Columns("cod_ter").Visible = False
                .Columns("ide_primas").Visible = False
                .Columns("ide_periodo").Visible = False
                ' Later bindings only fill the columns the grid already has and add no new ones
                ' from the view.
                .AutoGenerateColumns = False
            End With
        End With
    End Sub
    Private Sub frm_Shown(ByVal Sender As Object, ByVal e As EventArgs) Handles Me.Shown
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized
        ' Set after the first check so that later activations run their own checks.
        m_blnMostrado = True
    End Sub
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not f_ActBarraGeneral(f_Permiso("Insertar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoInsert Then
            Exit Sub
        End If

        ' The global flag is false for a new record; tsmModificar_Click sets it to true before
        ' opening the same dialog.
        g_blnEditando = False

        With My.Forms.frmNovedadprimasRegistro
            ' When the dialog returns OK, the search runs again with the current filters to
            ' refresh the grid.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs)
            End If
        End With

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
        End If
    End Sub
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dtTercero As DataTable, dtPrimas As DataTable

        With My.Forms.frmNovedadprimasRegistro
            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoUpdate Then Exit Sub

            ' A row whose per_cerrado is "S" cannot be edited, and this check happens before the
            ' dialog is filled.
            If dgvNovedadBonificacion("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If

            ' The record is reloaded by its id from the view, instead of read from the grid cells,
            ' to fill the dialog.
            dtTercero = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_primas " &
                                      "WHERE ide_novedad_primas ='" & dgvNovedadBonificacion("ide_novedad_primas", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", g_strConexion)
            If dtTercero.Rows.Count > 0 Then
                ' The identity controls are locked, so an edit cannot change the person or the
                ' section.
                ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")

                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False

                f_intEncontrarObjetoLista(.cboSeccion, dtTercero.Rows(0)("ide_seccion"), 0)
                f_intEncontrarObjetoLista(.cboBonificacion, dtTercero.Rows(0)("ide_primas"), 0)

                ' Reads the bonus chosen in the dialog to decide which amount field to fill.
                dtPrimas = f_dtDataTable("SELECT * FROM nom_primas " &
                                         "WHERE ide_primas ='" & .cboBonificacion.ItemData(.cboBonificacion.SelectedIndex) & "'", g_strConexion)
                If dtPrimas.Rows.Count > 0 Then
                    ' When cod_depende is 2 or more, the percentage por_primas is shown; when it
                    ' is 1, the value val_novedad_primas is shown. "N0" formats with no decimals
                    ' and with group separators.
                    If dtPrimas.Rows(0)("cod_depende") > 1 Then
                        .txtTotalPorcentajeBonificacion.Text = Format(f_Val(dtTercero.Rows(0)("por_primas")), "N0")
                    Else
                        .txtTotalValorBonificacion.Text = Format(f_Val(dtTercero.Rows(0)("val_novedad_primas")), "N0")
                    End If
                End If

                .txtIdentificacion.Text = dtTercero.Rows(0)("nit_ter")
                .txtCodigo.Text = dtTercero.Rows(0)("cod_ter")
                .txtPersonal.Text = dtTercero.Rows(0)("nom_ter")
            End If

            ' Set just before ShowDialog so the dialog opens in edit mode.
            g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs)
            End If
        End With

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
        End If
L0: Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' With no rows there is nothing to delete, and CurrentRow would be empty.
        If dgvNovedadBonificacion.RowCount = 0 Then Exit Sub
        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoDelete Then Exit Sub

        ' DefaultButton2 makes No the default, so pressing Enter does not delete the row.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        If dgvNovedadBonificacion("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        ' The delete runs inside g_Tran; if an error sends control to L0 and f_blnError returns
        ' true, DeshacerTransaccion rolls it back.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_novedad_primas WHERE ide_novedad_primas ='" & dgvNovedadBonificacion("ide_novedad_primas", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed from the grid directly instead of running the search again.
        dgvNovedadBonificacion.Rows.RemoveAt(dgvNovedadBonificacion.CurrentRow.Index)

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
L0: Dim strError As String = ""
        If f_blnError(strError) Then DeshacerTransaccion(g_Tran)
    End Sub
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        ' Points tsb at the Buscar button on Variables.ts, so that frm_Resize reads the checked
        ' state of that button.
        tsb = Variables.ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        Call frm_Resize(Me, New System.EventArgs)
        txtPersonal.Focus()
    End Sub
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

        With My.Forms.frmReporteNet
            ' The report file is loaded from the Reportes folder under the application directory.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_bonificacion.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

            ' Each value is wrapped in single quotes so the report formula treats it as a string
            ' literal.
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"

            .g_Reporte.DataDefinition.FormulaFields.Item("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"

            ' Runs the last search query again as the report data, so the report holds the same
            ' rows as the grid.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Bonificaciones"
            .ShowDialog()
        End With
L0: Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Periods depend on the section, so the period list and the grid are cleared to keep stale
        ' rows from showing.
        cboPeriodo.Items.Clear()

        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""

        If cboSeccion.SelectedIndex <> -1 Then
            Dim dtPeriodo As DataTable = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " &
                                                       "WHERE ide_seccion ='" & cboSeccion.ItemData & "'", g_strConexion)
            For i As Integer = 0 To dtPeriodo.Rows.Count - 1
                ' Each item shows the period's start and end dates, each formatted as day - month
                ' abbreviation - year, and carries ide_periodo for the search.
                cboPeriodo.Items.Add(New ItemData(Format(dtPeriodo.Rows(i)("per_desde"), "dd - MMM - yyyy") + " - " + Format(dtPeriodo.Rows(i)("per_hasta"), "dd - MMM - yyyy"), dtPeriodo.Rows(i)("ide_periodo")))
            Next
        End If
    End Sub
    Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        ' Clears the grid so it never shows rows from another period until the next search.
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
    End Sub

    Private Sub dgvNovedadBonificacion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNovedadBonificacion.CellContentClick
    End Sub
End Class
