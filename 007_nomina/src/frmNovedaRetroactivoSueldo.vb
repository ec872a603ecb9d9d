' Lists the retroactive salary entries of one section and one payroll period in a grid, and lets
' the user add, edit, delete and print them. The constructor fills the section list. Choosing a
' section loads its periods and clears the grid. The search button builds the query into m_strSQL,
' and printing reuses that same text. Activating the form adds toolbar buttons to ts that call the
' menu handlers, and deactivating disposes them again. After most actions the Seleccionar
' permission is checked again, and the form closes when that check fails.
Imports System.Windows.Forms
Imports SySObjects
Imports SySObjects.SqlS
Imports CrystalDecisions.CrystalReports.Engine
Imports SySObjects.pg
Imports SySObjects.Variables
Public Class frmNovedaRetroactivoSueldo

    ''' <summary>
    ''' Becomes True only at the end of frm_Shown, so frm_Activated skips its permission check on
    ''' the first activation, which fires before Shown.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the last search query; tsmImprimir_Click runs this same text again for the report, so
    ''' the printout matches the latest search.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Points at whichever toolbar button was built last; after VisibleMenu and tsmBuscar_Click it
    ''' is the "tsbBuscar" button, whose Checked state frm_Resize reads.
    ''' </summary>
    Dim WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Sections are loaded here, after InitializeComponent creates cboSeccion, so the list is ready
    ''' before Load runs.
    ''' </summary>
    Public Sub New()

        MyBase.New()
        'TIP: Si se va a mostrar el formulario centrado en la pantalla utilizar: Me.AutoStartPosition = Windows.Forms.FormStartPosition.CenterScreen

        InitializeComponent()
        Llenar_Seccion()

    End Sub

    Private Sub Llenar_Seccion()

        On Error GoTo L0

        ' The concatenation gives the literal '2', so sections of ide_clase_nomina 2 are left out
        ' and the rest are sorted by name.
        Dim dtsSeccion As DataTable = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        Dim i As Integer

        For i = 0 To dtsSeccion.Rows.Count - 1 'Recorre el Datatable
            ' Each entry keeps the section name as its text and ide_seccion as a string, which
            ' ItemData(cboSeccion) later reads back for queries.
            cboSeccion.Items.Add(New ItemData(dtsSeccion.Rows(i).Item("nom_seccion"), CStr(dtsSeccion.Rows(i).Item("ide_seccion"))))
        Next
' The label is also reached on a normal run, so f_blnError is called on both success and failure.
L0:
        f_blnError()

    End Sub

    Private Sub Buscar_Novedad_Retroactivo_Sueldo()

        ' If neither radio button is checked, no WHERE clause is added and the query returns every
        ' row of the view without filters.
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_retroactivo_sueldo "

        If rbtTercero.Checked Then
            ' LIKE with % on both sides matches the typed text anywhere in the name, and single
            ' quotes are doubled so a name such as O'Neil stays inside the literal.
            m_strSQL = m_strSQL & "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND " _
                     & "ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            ' Same filter as the name search, but on nit_ter; results are still sorted by name.
            m_strSQL = m_strSQL & "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND " _
                     & "ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If

        With dgvNovedadSueldoRetroactivo
            ' The grid is bound to table "c" of a new DataSet from cn, so each search replaces the
            ' previous rows completely.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn)
            .DataMember = "c"
        End With
        f_blnError()

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        On Error GoTo L0

        ' Picks the first section and period when none is selected; if a list is empty, setting
        ' index 0 raises an error that jumps to L0.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        If cboPeriodo.SelectedIndex = -1 Then cboPeriodo.SelectedIndex = 0

        Buscar_Novedad_Retroactivo_Sueldo()

        ' Permissions are checked again after each search, and the form closes if select rights
        ' are no longer granted.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then
            Close()
        End If
L0:
        f_blnError()

    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' ts is hidden before the form is disposed, so its buttons do not stay visible after the
        ' form is gone.
        ts.Visible = False

        Me.Dispose()

    End Sub

    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        On Error Resume Next
        'Parametros del grupo
        With grp
            .Top = 0
            ' Centers grp horizontally; for example, a client width of 1000 and a group width of
            ' 400 give Left = 500 - 200 = 300.
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            ' The group starts hidden, and only the checked branch below shows it again.
            .Visible = False
        End With

        'Parametros del grid
        If Not tsb.Checked Then
            ' With the search panel off, the grid fills the whole client area.
            Me.dgvNovedadSueldoRetroactivo.SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        Else
            grp.Visible = True
            ' The grid starts 4 pixels below the group; with a client height of 600 and a group
            ' height of 100, Top is 104 and Height is 496.
            dgvNovedadSueldoRetroactivo.SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
        End If

    End Sub

    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged

        ' ActDes gets each text box together with its radio state, so the box that matches the
        ' chosen search mode is treated differently from the other.
        ActDes(txtPersonal, rbtTercero.Checked)
        ActDes(txtIdentificacion, rbtIdentificacion.Checked)

    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        ' Resume Next lets the rest of the sequence run even if a name lookup or image load fails,
        ' for example when a button is already gone.
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                ' Each button calls the same handler as its menu item, so toolbar and menu follow
                ' one code path and its permission checks.
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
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
                ' The new Buscar button copies the current visibility of grp, so the toggle state
                ' survives each deactivate and reactivate cycle.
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
                ' tsb is set back to the Buscar button, because frm_Resize and tsmBuscar_Click
                ' read its Checked state.
                tsb = .Items("tsbBuscar")
            Else
                ' Disposing a ToolStripItem also removes it from its owner's Items, so the next
                ' activation can add the same names again without duplicates.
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
            ' This line runs in both branches, so the Salir image is set on every activation and
            ' on every deactivation.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With

    End Sub

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' The dynamic buttons are removed when focus leaves, so another form can put its own
        ' buttons on the shared ts.
        VisibleMenu(False)
        ts.Visible = False
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' The buttons are rebuilt on every activation, matching their removal in frm_Deactivate.
        Call VisibleMenu()
        ts.Visible = True

        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then
                Close()
                Exit Sub
            End If
        End If

    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16

        ' GoTo 0 ends the Resume Next scope, so a missing column name below raises an error
        ' instead of being skipped.
        On Error GoTo 0

        Me.WindowState = FormWindowState.Maximized

        With dgvNovedadSueldoRetroactivo
            ' These key columns stay hidden, but their cells can still be read, as the edit and
            ' delete handlers do with ide_novedad_retroactivo.
            .Columns("ide_novedad_retroactivo").Visible = False
            .Columns("cod_ter").Visible = False
            .Columns("ide_retroactivo").Visible = False
            .Columns("ide_periodo").Visible = False
            ' Turning auto-generation off keeps later bindings on the grid's defined columns, so
            ' the hidden key columns are not created again as visible ones.
            .AutoGenerateColumns = False
        End With

    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' This is the first permission check, done after the form is on screen; Activated only
        ' repeats it once m_blnMostrado is set.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then
            Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoInsert Then
            ' The register form reads g_blnEditando, so it must be False before opening the form
            ' for a new entry.
            g_blnEditando = False
            If frmNovedadRetroactivoSueldoRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only a dialog result of OK refreshes the list, by running the same search as the
                ' button.
                btnBuscar_Click(btnBuscar, New System.EventArgs)
            End If
            'Reelimite de los permisos, cuando los cambiaron en esta sesión
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then
                Me.Close()
            End If
        End If

    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click

        On Error GoTo L0

        Dim dtsNovedades As DataTable
        With frmNovedadRetroactivoSueldoRegistro
            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoUpdate Then Exit Sub

            ' Rows whose period is closed ("S") cannot be edited; if no row is current,
            ' CurrentRow.Index raises an error that jumps to L0.
            If dgvNovedadSueldoRetroactivo("per_cerrado", dgvNovedadSueldoRetroactivo.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If

            ' The row is read again from the view by its key, so the dialog shows stored values
            ' and not possibly stale grid cells.
            dtsNovedades = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_novedad_retroactivo ='" & dgvNovedadSueldoRetroactivo("ide_novedad_retroactivo", dgvNovedadSueldoRetroactivo.CurrentRow.Index).Value & "'", g_strConexion)

            If dtsNovedades.Rows.Count > 0 Then

                ' The person and section fields are locked while editing, so only the retroactive
                ' type and its amount can change.
                ActDes(.txtIdentificacion, False)
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False
                f_intEncontrarObjetoLista(.cboSeccion, dtsNovedades.Rows(0).Item("ide_seccion"))
                f_intEncontrarObjetoLista(.cboRetroactivo, dtsNovedades.Rows(0).Item("ide_retroactivo"))
                Dim dtsRetroactivos As DataTable = f_dtDataTable("SELECT * FROM nom_retroactivo_sueldo WHERE ide_retroactivo ='" & ItemData(.cboRetroactivo, .cboRetroactivo.SelectedIndex) & "'", g_strConexion)

                If dtsRetroactivos.Rows.Count > 0 Then
                    ' A cod_depende greater than 1 puts the amount in the percentage box as a
                    ' plain number; any other value puts it in the value box with "N0", so 1500000
                    ' shows as 1,500,000 with the current culture's separators.
                    If dtsRetroactivos.Rows(0).Item("cod_depende") > 1 Then
                        .txtTotalPorcentajeRetroactivo.Text = CStr(f_Val(dtsNovedades.Rows(0).Item("val_novedad_retroactivo")))
                    Else
                        .txtTotalValorRetroactivo.Text = Format(f_Val(dtsNovedades.Rows(0).Item("val_novedad_retroactivo")), "N0")
                    End If

                End If

                .txtIdentificacion.Text = dtsNovedades.Rows(0).Item("nit_ter")
                .txtCodigo.Text = dtsNovedades.Rows(0).Item("cod_ter")
                .txtPersonal.Text = dtsNovedades.Rows(0).Item("nom_ter")
            End If

            'Editando = variable utilizada en el formulario "frmNovedadRetroactivoSueldoRegistro",bloquea algunos campos
            g_blnEditando = True

            ' If the view returned no row, the dialog still opens in edit mode with whatever
            ' values the fields already had.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                Call btnBuscar_Click(btnBuscar, New System.EventArgs)

            End If

        End With

        'Reelimite de los permisos, cuando los cambiaron en esta sesión
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then
            Me.Close()
        End If
L0:
        f_blnError()

    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click

        On Error GoTo L0

        If dgvNovedadSueldoRetroactivo.RowCount = 0 Then Exit Sub

        ' OrElse makes the confirmation box appear only when delete rights are granted;
        ' DefaultButton2 puts the focus on No.
        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoDelete OrElse
        MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        If dgvNovedadSueldoRetroactivo("per_cerrado", dgvNovedadSueldoRetroactivo.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        ' The delete runs inside a transaction on cn; if it fails, the handler at L0 passes g_Tran
        ' to DeshacerTransaccion.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_novedad_retroactivo WHERE ide_novedad_retroactivo ='" & dgvNovedadSueldoRetroactivo("ide_novedad_retroactivo", dgvNovedadSueldoRetroactivo.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed from the grid directly, without running the search again, so the view
        ' stays in step with the deleted record.
        dgvNovedadSueldoRetroactivo.Rows.RemoveAt(dgvNovedadSueldoRetroactivo.CurrentRow.Index)

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

L0:
        ' DeshacerTransaccion runs only when f_blnError returns True, which ties the rollback to
        ' the error path.
        If f_blnError() Then DeshacerTransaccion(g_Tran)

    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click

        ' Switches the search panel on or off and keeps the Buscar button's checked state in step
        ' with it.
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible

        ' Resize is called by hand to lay out grp and the grid again for the new panel state.
        Call frm_Resize(Me, New System.EventArgs)
        txtPersonal.Focus()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        With frmReporteNet
            ' The report file is loaded from the Reportes folder under the application directory.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_retroactivo.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Each header value is wrapped in single quotes so the formula field receives it as a
            ' string literal.
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"
            ' The report data comes from running m_strSQL again through g_strConexion, not from
            ' the grid's current rows.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Retroactivos"
            .ShowDialog()
        End With
L0:
        f_blnError()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' This closes mdinomina, not just this form.
        mdinomina.Close()
    End Sub


    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged

        ' Changing the section clears the old periods and unbinds the grid, so rows of another
        ' section are never shown under the new selection.
        cboPeriodo.Items.Clear()
        dgvNovedadSueldoRetroactivo.DataSource = Nothing
        dgvNovedadSueldoRetroactivo.DataMember = ""

        If cboSeccion.SelectedIndex <> -1 Then
            Dim dtsPeriodos As DataTable = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
            Dim i As Integer
            For i = 0 To dtsPeriodos.Rows.Count - 1
                ' The period text joins per_desde and per_hasta, each formatted "dd - MMM - yyyy",
                ' while ide_periodo is kept as the value.
                cboPeriodo.Items.Add(New ItemData(Format(dtsPeriodos.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtsPeriodos.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), CStr(dtsPeriodos.Rows(i).Item("ide_periodo"))))
            Next
        End If

    End Sub

    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged

        ' Only DataSource is cleared, so the grid stays empty until the next search binds it
        ' again.
        dgvNovedadSueldoRetroactivo.DataSource = Nothing

    End Sub
End Class
