' A form that lists vacation novelty records, filtered by section, payroll period and either name
' or identification number, and from which records are added, edited, deleted and printed. The
' constructor fills the section combo, and picking a section loads its periods. A search builds
' m_strSQL and binds its result to the grid, and printing later reuses that same query. Toolbar
' buttons are added to the shared strip Variables.ts when the form is activated and disposed when
' it is deactivated. After Shown, and after each action, the select permission is checked again,
' and the form closes if it is missing.
Imports FirebirdSql.Data.FirebirdClient
Imports CrystalDecisions.CrystalReports.Engine
Imports SySObjects.SqlFunciones
Imports SySObjects.ControlesUsuario
Imports bradevex.pg
Imports SySComboBox = SySObjects.SySComboBox
Imports SySTextBox = SySObjects.SySTextBox


Public Class frmNovedadvacaciones

    ''' <summary>
    ''' Set once frm_Shown has done the first permission check, so that frm_Activated only re-checks
    ''' on later activations.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    ''' <summary>
    ''' Last search query built by Buscar_Novedad_Bonificacion; tsmImprimir_Click runs the same text
    ''' as the report's data source.
    ''' </summary>
    Dim m_strSQL As String
    ''' <summary>
    ''' Reused for every toolbar button VisibleMenu creates, so afterwards it holds the last one
    ''' added; tsmBuscar_Click re-points it at the tsbBuscar item because frm_Resize reads its
    ''' Checked state.
    ''' </summary>
    Dim WithEvents tsb As System.Windows.Forms.ToolStripButton
    Dim tsbSep As Windows.Forms.ToolStripSeparator

    Public Sub New()
        InitializeComponent()
        Llenar_Seccion()
    End Sub

    ''' <summary>
    ''' Loads every section whose ide_clase_nomina differs from 2, ordered by name, as ItemData
    ''' pairs of display name and ide_seccion.
    ''' </summary>
    Private Sub Llenar_Seccion()
        Dim E As Integer
        ' Any failure while querying or adding items jumps to L0, so the combo keeps whatever was
        ' added before the error.
        On Error GoTo L0
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", Variables.g_strConexion)
        For E = 0 To dt.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dt.Rows(E).Item("nom_seccion"), dt.Rows(E).Item("ide_seccion")))
        Next E
L0: f_blnError("")
    End Sub

    ''' <summary>
    ''' Builds a LIKE search on either the person's name or the nit_ter field, always narrowed to
    ''' the chosen period and section and ordered by name, then binds the resulting DataSet table
    ''' "c" to the grid. If neither radio button is checked, no WHERE clause is added and the whole
    ''' view is returned.
    ''' </summary>
    Private Sub Buscar_Novedad_Bonificacion()
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_vacaciones "
        If rbtTercero.Checked Then
            ' Single quotes in the search text are doubled so they stay inside the SQL string
            ' literal; the % on both sides makes it a substring match.
            m_strSQL &= "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            m_strSQL &= "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If
        With dgvNovedadBonificacion
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", Variables.cn, Nothing)
            .DataMember = "c"
        End With
        f_blnError("")
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        ' Falls back to the first section and first period when none is selected; if the period
        ' list is empty this assignment fails and control jumps to L0.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        If cboPeriodo.SelectedIndex = -1 Then cboPeriodo.SelectedIndex = 0
        Buscar_Novedad_Bonificacion()
        ' The grid is refreshed before the permission check; the form closes if select permission
        ' is denied.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
        End If
L0: f_blnError("")
    End Sub

    ''' <summary>
    ''' Hides the shared toolstrip, because it belongs to the parent window and would otherwise keep
    ''' showing this form's buttons.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Variables.ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Centres the search group at the top, then either lets the grid fill the client area or
    ''' pushes the grid below the group. For example, with a client width of 1000 and a group 600
    ''' wide, Left is 200; with a group height of 80, the grid starts at 84 and is 84 shorter than
    ''' the client area.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize can fire before tsb has been created, so errors are ignored here.
        On Error Resume Next
        With grp
            .Top = 0
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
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
    ''' Passes each text box with the checked state of its own radio button, so the box for the
    ''' chosen search mode follows that option.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged
        ActDes(txtPersonal, rbtTercero.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' Adds this form's buttons and separators to the shared strip, or disposes them by name when
    ''' Visible is False. Each toolbar button is wired to the same handler as its menu item, and the
    ''' menu items get matching images.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With Variables.ts

            If Visible Then
                tsb = New Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                tsb = New Windows.Forms.ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New Windows.Forms.ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' The Buscar button starts checked only if the search group is already showing.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24

                tsbSep = New Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New Windows.Forms.ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recursos.imprimir24

                tsbSep = New Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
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
    ''' Removes this form's buttons when another window takes focus, so forms sharing Variables.ts
    ''' don't pile up their own buttons.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        Variables.ts.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the buttons on every activation, which pairs with their removal in frm_Deactivate.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        VisibleMenu()
        Variables.ts.Visible = True
        If m_blnMostrado Then
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Image loading may fail without stopping the form, but errors are re-enabled before the grid
    ''' setup.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0
        With Me
            .WindowState = FormWindowState.Maximized
            With dgvNovedadBonificacion
                ' Hides the key columns so the grid shows only readable fields while keeping the
                ' ids for edit and delete.
                .Columns("ide_novedad_vacaciones").Visible = False
                .Columns("cod_ter").Visible = False
                .Columns("ide_vacaciones").Visible = False
                .Columns("ide_periodo").Visible = False
                .AutoGenerateColumns = False
            End With
        End With
    End Sub

    ''' <summary>
    ''' First permission check, done after the form is shown; m_blnMostrado then lets later
    ''' activations repeat it.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the shared editing flag before opening the register dialog (tsmModificar_Click sets
    ''' it to True), and re-runs the search only when the dialog returns OK.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion), Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoInsert Then Exit Sub
        Variables.g_blnEditando = False
        With bradevex.frmNovedadvacacionesRegistro
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs())
            End If
        End With
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion), Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected record into the register dialog's default instance and opens it in edit
    ''' mode. Records whose per_cerrado value is "S" are refused.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dt, dtVacaciones As DataTable
        With bradevex.frmNovedadvacacionesRegistro
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion), Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoUpdate Then Exit Sub
            If dgvNovedadBonificacion.Item("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, Variables.g_strApp)
                Exit Sub
            End If
            ' Reads the full row again from the view by ide_novedad_vacaciones rather than relying
            ' on the grid's cells.
            dt = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_vacaciones WHERE ide_novedad_vacaciones ='" & dgvNovedadBonificacion.Item("ide_novedad_vacaciones", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", Variables.g_strConexion)
            If dt.Rows.Count > 0 Then
                ' The person and section can't change during an edit, so their controls are locked
                ' before the values are set.
                ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False
                f_intEncontrarObjetoLista(.cboSeccion, dt.Rows(0).Item("ide_seccion"), 0)
                f_intEncontrarObjetoLista(.cboBonificacion, dt.Rows(0).Item("ide_vacaciones"), 0)

                ' Looks up the selected vacation type to decide which amount field the stored
                ' record fills.
                dtVacaciones = SqlS.f_dtDataTable("SELECT * FROM nom_vacaciones WHERE ide_vacaciones ='" & ItemData(.cboBonificacion, .cboBonificacion.SelectedIndex) & "'", Variables.g_strConexion)
                If dtVacaciones.Rows.Count > 0 Then
                    ' A cod_depende above 1 shows the stored percentage; otherwise the fixed value
                    ' is shown. For example, cod_depende 2 with por_vacaciones 15 puts "15" in the
                    ' percentage box. N0 formatting drops the decimals.
                    If dtVacaciones.Rows(0).Item("cod_depende") > 1 Then
                        .txtTotalPorcentajeBonificacion.Text = Format(f_Val(dt.Rows(0).Item("por_vacaciones")), "N0")
                    Else
                        .txtTotalValorBonificacion.Text = Format(f_Val(dt.Rows(0).Item("val_novedad_vacaciones")), "N0")
                    End If
                End If

                .txtIdentificacion.Text = dt.Rows(0).Item("nit_ter")
                .txtCodigo.Text = dt.Rows(0).Item("cod_ter")
                .txtPersonal.Text = dt.Rows(0).Item("nom_ter")
            End If

            Variables.g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs())
            End If
        End With
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion), Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
        End If
L0: f_blnError("")
    End Sub

    ''' <summary>
    ''' Deletes the selected record after checking that rows exist, checking delete permission,
    ''' asking for confirmation (No is the default button) and refusing closed records.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If dgvNovedadBonificacion.RowCount = 0 Then Exit Sub
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion), Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoDelete Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, Variables.g_strApp) = MsgBoxResult.No Then Exit Sub
        If dgvNovedadBonificacion.Item("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, Variables.g_strApp)
            Exit Sub
        End If
        ' The delete runs in its own transaction on the shared connection and is committed
        ' immediately.
        Variables.g_Tran = Variables.cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM nom_novedad_vacaciones WHERE ide_novedad_vacaciones ='" & dgvNovedadBonificacion.Item("ide_novedad_vacaciones", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", Variables.cn, Variables.g_Tran)
        Variables.g_Tran.Commit()
        ' Removes the row from the grid directly instead of re-querying, so the list keeps the
        ' current filter.
        dgvNovedadBonificacion.Rows.RemoveAt(dgvNovedadBonificacion.CurrentRow.Index)

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion), Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
' L0 is also reached on success; the rollback runs only when f_blnError reports True.
L0: If f_blnError("") Then SqlS.DeshacerTransaccion(Variables.g_Tran)
    End Sub

    ''' <summary>
    ''' Toggles the search group, keeps the toolbar button's checked state in step with it, and
    ''' re-lays out the form so the grid moves.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        tsb = Variables.ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        Call frm_Resize(Me, New System.EventArgs())
        txtPersonal.Focus()
    End Sub

    ''' <summary>
    ''' Fills the report's header formulas from the configuracion table, wrapped in single quotes so
    ''' the report sees string literals. The report's data comes from m_strSQL, so it matches the
    ''' last search.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim r As bradevex.frmReporteNet
        On Error GoTo L0
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, Variables.g_strConexion, dgvNovedadBonificacion), Variables.ts, tsmRegistro, dgvNovedadBonificacion).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        r = My.Forms.frmReporteNet
        With r.g_Reporte
            .Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_bonificacion.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            .DataDefinition.FormulaFields.Item("encabezado_1").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_1", Variables.g_strConexion) & "'"
            .DataDefinition.FormulaFields.Item("encabezado_2").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_2", Variables.g_strConexion) & "'"
            .DataDefinition.FormulaFields.Item("encabezado_3").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_3", Variables.g_strConexion) & "'"
            .DataDefinition.FormulaFields.Item("informacion").Text = "'" & UCase(SqlS.f_strCampo("configuracion", "dat_entidad", Variables.g_strConexion)) & "'"
            .SetDataSource(SqlS.f_dtDataTable(m_strSQL, Variables.g_strConexion))
        End With
        r.Text = "Novedades en Bonificaciones"
        r.ShowDialog()
        r = Nothing
L0: f_blnError("")
    End Sub

    ''' <summary>
    ''' Closes the main parent window, not just this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        bradevex.mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Changing the section clears the period list and the grid, then loads the periods that belong
    ''' to the new section. Each entry is shown as "dd - MMM - yyyy - dd - MMM - yyyy" and keeps
    ''' ide_periodo as its value.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dt As DataTable
        cboPeriodo.Items.Clear()
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
        If cboSeccion.SelectedIndex <> -1 Then
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", Variables.g_strConexion)
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                cboPeriodo.Items.Add(New ItemData(Format(dt.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dt.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), dt.Rows(i).Item("ide_periodo")))
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid so it never shows results for a period other than the one selected.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
    End Sub

    Private Sub dgvNovedadBonificacion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNovedadBonificacion.CellContentClick

    End Sub
End Class
