''' <summary>
''' Lists rows of view_nom_tercero_novedad_auxilio for a chosen section and payment period, and lets
''' the user add, edit, delete and print them. Sections are loaded when the form is built. Picking a
''' section fills the period list. btnBuscar_Click builds the filtered query in m_strSQL and binds
''' the grid, and the printed report later re-runs that same query. New and edit both open
''' frmNovedadAuxilioRegistro, with g_blnEditando set to tell them apart, and refresh the grid only
''' when the dialog returns OK. Toolbar buttons are added to ts on every activation and disposed on
''' deactivation, and the Select permission is rechecked after searching, adding, editing and
''' deleting, and before printing, closing the form when denied.
''' </summary>
Public Class frmNovedadAuxilio
#Region "Variables"
    ''' <summary>
    ''' Set only in frm_Shown, so frm_Activated skips its permission check until the first show has
    ''' done it.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Last search query, kept so tsmImprimir_Click prints exactly the rows the grid was last
    ''' loaded with.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reused while VisibleMenu builds each button, then left pointing at the tsbBuscar button,
    ''' whose Checked state frm_Resize reads to pick the layout.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    ''' <summary>
    ''' Holds whichever separator VisibleMenu created last; the separators are found again later by
    ''' name, not through this field.
    ''' </summary>
    Private tsbSep As ToolStripSeparator
#End Region
    Public Sub New()
        InitializeComponent()
        Llenar_Seccion()
    End Sub
    ''' <summary>
    ''' Fills cboSeccion with one ItemData per section, showing nom_seccion and carrying
    ''' ide_seccion. Rows whose ide_clase_nomina is 2 are excluded, and the list is sorted by name.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo Err_Renamed
        Dim dtt As DataTable
        Dim intCont As Integer
        dtt = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        For intCont = 0 To dtt.Rows.Count() - 1
            cboSeccion.Items.Add(New ItemData(dtt.Rows(intCont)("nom_seccion"), dtt.Rows(intCont)("ide_seccion")))
        Next
Err_Renamed:
        f_blnError()
    End Sub
    ''' <summary>
    ''' Two search modes: by name fragment (nom_ter) or by identification fragment (nit_ter). Both
    ''' are limited to the selected period and section and sorted by nom_ter. If neither radio
    ''' button is checked, no WHERE is appended and the whole view is listed.
    ''' </summary>
    Private Sub Buscar_Novedad_Auxilio()
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_auxilio "
        If rbtTercero.Checked Then
            ' Single quotes in the typed text are doubled before concatenation; for example,
            ' O'Neil becomes O''Neil inside the LIKE pattern '%O''Neil%'.
            m_strSQL &= "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(Me.cboPeriodo) & "' AND ide_seccion ='" & ItemData(Me.cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            m_strSQL &= "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(Me.cboPeriodo) & "' AND ide_seccion ='" & ItemData(Me.cboSeccion) & "' ORDER BY nom_ter"
        End If
        With dgvNovedadAuxilio
            ' The data set table is named "c", and DataMember must name the same table for the
            ' grid to show it.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
        f_blnError()
    End Sub
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo Err_Renamed
        ' The section default must be set before the period default: selecting a section raises
        ' cboSeccion_SelectedIndexChanged, which refills cboPeriodo. If either combo is empty,
        ' setting index 0 raises an error that jumps to Err_Renamed and skips the search.
        If Me.cboSeccion.SelectedIndex = -1 Then
            Me.cboSeccion.SelectedIndex = 0
        End If
        If Me.cboPeriodo.SelectedIndex = -1 Then
            Me.cboPeriodo.SelectedIndex = 0
        End If
        Buscar_Novedad_Auxilio()
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect = False Then
            Me.Close()
        End If
Err_Renamed:
        f_blnError()
    End Sub
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Centres grp horizontally at the top; for example, a client width of 1000 and grp width of
    ''' 600 give Left = 500 - 300 = 200. When the Buscar button is checked, the grid starts 4 pixels
    ''' below grp; with grp.Height 80 it gets Top 84 and height ClientHeight - 84. Otherwise the
    ''' grid fills the whole client area.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
        With grp
            .Top = 0
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With
        If tsb.Checked = False Then
            dgvNovedadAuxilio.SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        Else
            grp.Visible = True
            dgvNovedadAuxilio.SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
        End If
    End Sub
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged
        ' Only the box matching the checked radio button stays enabled, which is the same field
        ' Buscar_Novedad_Auxilio filters on.
        ActDes(Me.txtPersonal, Me.rbtTercero.Checked)
        ActDes(Me.txtIdentificacion, Me.rbtIdentificacion.Checked)
    End Sub
    ''' <summary>
    ''' True creates the Nuevo, Modificar, Eliminar, Buscar, Imprimir and Cerrar buttons and their
    ''' separators on ts, each wired to the matching menu handler. False disposes them by the names
    ''' given here, so the names in both branches must stay in step.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbNuevo"
                    .Text = "Nuevo"
                    .Image = My.Resources.Recursos.nuevo24
                    AddHandler .Click, AddressOf tsmNuevo_Click
                    ts.Items.Add(tsb)
                End With
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbModificar"
                    .Text = "Modificar"
                    .Image = My.Resources.Recursos.modificar24
                    AddHandler .Click, AddressOf tsmModificar_Click
                    ts.Items.Add(tsb)
                End With
                tsmModificar.Image = My.Resources.Recursos.modificar24
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbEliminar"
                    .Text = "Eliminar"
                    .Image = My.Resources.Recursos.eliminar24
                    AddHandler .Click, AddressOf tsmEliminar_Click
                    ts.Items.Add(tsb)
                End With
                tsmEliminar.Image = My.Resources.Recursos.eliminar24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbBuscar"
                    .Text = "Buscar"
                    .Image = My.Resources.Recursos.buscar24
                    ' The new Buscar button starts checked if the search panel is already showing,
                    ' so the toggle state survives the buttons being rebuilt on every activation.
                    .Checked = grp.Visible
                    AddHandler .Click, AddressOf tsmBuscar_Click
                    ts.Items.Add(tsb)
                End With
                tsmBuscar.Image = My.Resources.Recursos.buscar24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbImprimir"
                    .Text = "Imprimir"
                    .Image = My.Resources.Recursos.imprimir24
                    AddHandler .Click, AddressOf tsmImprimir_Click
                    ts.Items.Add(tsb)
                End With
                tsmImprimir.Image = My.Resources.Recursos.imprimir24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbCerrar"
                    .Text = "Cerrar"
                    .Image = My.Resources.Recursos.cerrar24
                    AddHandler .Click, AddressOf tsmCerrar_Click
                    ts.Items.Add(tsb)
                End With
                ' Leaves tsb on the Buscar button so frm_Resize and tsmBuscar_Click read and set
                ' the right Checked state.
                tsb = ts.Items("tsbBuscar")
            Else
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
                .Items.Item("tsbSep5").Dispose()
            End If
        End With
        tsmSalir.Image = My.Resources.Recursos.salir24
    End Sub
    ''' <summary>
    ''' Removes this form's buttons when another form takes focus, so each activation starts with a
    ''' fresh set from VisibleMenu(True).
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        VisibleMenu(False)
        ts.Visible = False
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        VisibleMenu(True)
        ts.Visible = True
        If m_blnMostrado Then
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.btnBuscar.Image = My.Resources.Recursos.buscar16
        ' Only the image assignment may fail silently; from here on, a missing grid column raises
        ' an error instead of being skipped.
        On Error GoTo 0
        Me.WindowState = FormWindowState.Maximized
        With dgvNovedadAuxilio
            .Columns("ide_novedad_auxilio").Visible = False
            .Columns("cod_ter").Visible = False
            .Columns("ide_auxilio").Visible = False
            .Columns("ide_periodo").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' g_blnEditando is cleared here and set to True in tsmModificar_Click before the same dialog
    ''' is shown, so the shared flag is what distinguishes a new entry from an edit.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoInsert = True Then
            g_blnEditando = False
            If frmNovedadAuxilioRegistro.ShowDialog() = DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New EventArgs())
            End If
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo Err_Renamed
        With frmNovedadAuxilioRegistro
            Dim dtt As DataTable
            Dim dttAuxilio As DataTable
            If f_ActBarraGeneral(f_Permiso("actualizar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoUpdate = False Then
                Exit Sub
            End If
            ' A row whose per_cerrado is "S" cannot be edited. With no current row,
            ' CurrentRow.Index raises an error that jumps to Err_Renamed.
            If dgvNovedadAuxilio.Item("per_cerrado", dgvNovedadAuxilio.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
            dtt = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_auxilio WHERE ide_novedad_auxilio ='" & dgvNovedadAuxilio.Item("ide_novedad_auxilio", dgvNovedadAuxilio.CurrentRow.Index).Value & "'", g_strConexion)
            If dtt.Rows.Count > 0 Then
                ' The person and section are locked while editing, so only the auxilio and its
                ' amount can change through the dialog.
                ActDes(.txtIdentificacion, False)
                .cboSeccion.Enabled = False
                .btnSeleccionarPersonal.Enabled = False
                f_intEncontrarObjetoLista(.cboSeccion, dtt.Rows(0)("ide_seccion"), 0)
                f_intEncontrarObjetoLista(.cboAuxilio, dtt.Rows(0)("ide_auxilio"), 0)
                dttAuxilio = f_dtDataTable("SELECT * FROM nom_auxilio WHERE ide_auxilio ='" & ItemData(.cboAuxilio, .cboAuxilio.SelectedIndex) & "'", g_strConexion)
                If dttAuxilio.Rows.Count > 0 Then
                    ' nom_auxilio.cod_depende decides which dialog box receives the stored amount.
                    ' With cod_depende 2, a val_novedad_auxilio of 150000 goes to
                    ' txtTotalPorcentajeAuxilio, shown as "150,000" under an en-US culture; a
                    ' value of 1 or less sends it to txtTotalValorAuxilio instead.
                    If dttAuxilio.Rows(0)("cod_depende") > 1 Then
                        .txtTotalPorcentajeAuxilio.Text = Format(f_Val(dtt.Rows(0)("val_novedad_auxilio")), "N0")
                    Else
                        .txtTotalValorAuxilio.Text = Format(f_Val(dtt.Rows(0)("val_novedad_auxilio")), "N0")
                    End If
                End If
                .txtIdentificacion.Text = dtt.Rows(0)("nit_ter")
                .txtCodigo.Text = dtt.Rows(0)("cod_ter")
                .txtPersonal.Text = dtt.Rows(0)("nom_ter")
            End If
            g_blnEditando = True
            If .ShowDialog() = DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New EventArgs())
            End If
        End With
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect = False Then
            Me.Close()
        End If
Err_Renamed:
        f_blnError()
    End Sub
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo Err_Renamed
        If dgvNovedadAuxilio.RowCount = 0 Then Exit Sub
        ' OrElse short-circuits, so the confirmation box only appears when delete permission is
        ' granted. DefaultButton2 makes No the default answer.
        If f_ActBarraGeneral(f_Permiso("delete", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoDelete = False OrElse MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If
        If dgvNovedadAuxilio.Item("per_cerrado", dgvNovedadAuxilio.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        ' The delete runs in its own transaction on cn. The row is then removed from the grid
        ' directly rather than by searching again, so the rest of the list stays as it was.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_novedad_auxilio WHERE ide_novedad_auxilio ='" & dgvNovedadAuxilio.Item("ide_novedad_auxilio", dgvNovedadAuxilio.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()
        dgvNovedadAuxilio.Rows.RemoveAt(dgvNovedadAuxilio.CurrentRow.Index)
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
Err_Renamed:
        ' The transaction is rolled back through DeshacerTransaccion only when f_blnError reports
        ' an error.
        If f_blnError() Then DeshacerTransaccion(g_Tran)
    End Sub
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        ' Toggles the search panel and keeps the Buscar button's check in step with it, then
        ' re-runs the layout so the grid makes room for the panel or reclaims it.
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        Me.frm_Resize(Me, New EventArgs())
        txtPersonal.Focus()
    End Sub
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo Err_Renamed
        With frmReporteNet
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
            ' The report file is read from a Reportes folder beside the executable. Header texts
            ' come from the configuration table and are wrapped in single quotes so the report
            ' formulas treat them as string literals.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_auxilio.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"

            ' Re-runs m_strSQL, so the report reflects the last search's filters but fetches
            ' current data.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Auxilios"
            .ShowDialog()
        End With
Err_Renamed:
        f_blnError()
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina, not just this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Changing the section clears the period list and unbinds the grid so results from the old
    ''' filter are not left showing. It then lists that section's periods, labelled as "from - to"
    ''' dates in dd - MMM - yyyy format and carrying ide_periodo.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim intCont As Integer
        Dim dtt As DataTable
        With cboPeriodo
            .Items.Clear()
        End With
        With dgvNovedadAuxilio
            .DataSource = Nothing
            .DataMember = ""
        End With
        If cboSeccion.SelectedIndex <> -1 Then
            dtt = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(Me.cboSeccion) & "'", g_strConexion)
            For intCont = 0 To dtt.Rows.Count - 1
                cboPeriodo.Items.Add(New ItemData(Format(dtt.Rows(intCont)("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtt.Rows(intCont)("per_hasta"), "dd - MMM - yyyy"), dtt.Rows(intCont)("ide_periodo")))
            Next
        End If
    End Sub

    ''' <summary>
    ''' The grid is only refilled through btnBuscar_Click, so a period change leaves it empty until
    ''' the next search.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        With dgvNovedadAuxilio
            .DataSource = Nothing
            .DataMember = ""
        End With
    End Sub
End Class
