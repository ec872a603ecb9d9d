''' <summary>
''' A screen for searching, adding, modifying, deleting and printing incentive novelties, filtered
''' by section, payment period and a name or identification fragment. Sections load once at
''' construction. Picking a section reloads its periods, and picking either combo clears the grid
''' until the next search. The search builds m_strSQL and binds the grid, and printing reuses that
''' same query. Toolbar buttons are added to ts on activation and disposed on deactivation, and tsb
''' is left pointing at the Buscar button, which frm_Resize reads to lay out the filter group. New
''' and modify open frmNovedadIncentivoRegistro and re-run the search when it returns OK, and most
''' actions re-check the select permission, closing the form when it is denied.
''' </summary>
Public Class frmNovedadIncentivo
    ''' <summary>
    ''' Set True only at the end of frm_Shown. Until then frm_Activated skips its permission check,
    ''' because frm_Shown makes that check itself on first display.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the last query built by Buscar_Novedad_Incentivo. tsmImprimir_Click feeds it to the
    ''' report, so a printout matches the latest search rather than the current combo selections.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Used as a cursor while VisibleMenu creates each button, then left on the Buscar button.
    ''' frm_Resize depends on its Checked state.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Reused for each separator created in VisibleMenu. Separators are later found by name, not
    ''' through this field.
    ''' </summary>
    Private tsbSep As System.Windows.Forms.ToolStripSeparator

    Public Sub New()
        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        ' Runs after InitializeComponent because cboSeccion must exist. Sections are therefore
        ' loaded once per form instance, not on each activation.
        Llenar_Seccion()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub
    ''' <summary>
    ''' Fills cboSeccion with ItemData pairs of section name and id, sorted by name, for every
    ''' section whose class differs from 2. A failure in the query or the loop jumps to L0.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo L0

        Dim dtTable As DataTable
        ' The concatenation turns the number into the quoted literal '2', so the comparison is
        ' made as text.
        dtTable = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        For k As Integer = 0 To dtTable.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtTable.Rows(k).Item("nom_seccion"), dtTable.Rows(k).Item("ide_seccion")))
        Next
' Normal completion also falls through to L0, so f_blnError is called on every exit path.
L0:
        Dim Err As String = ""
        f_blnError(Err)
    End Sub
    ''' <summary>
    ''' Builds the query from whichever radio button is checked, always adding the selected period
    ''' and section ids. Single quotes in the typed text are doubled, so O'Neil is sent as O''Neil.
    ''' If neither radio button is checked, no WHERE clause is added and the whole view is queried.
    ''' </summary>
    Private Sub Buscar_Novedad_Incentivo()
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_incentivo "
        If rbtTercero.Checked = True Then
            m_strSQL = m_strSQL & "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & _
                        "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked = True Then
            m_strSQL = m_strSQL & "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & _
                        "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If
        ' Binds through a DataSet whose table is named "c", so DataMember must use the same name.
        ' This uses the connection cn, whereas the lookups elsewhere pass g_strConexion.
        With dgvNovedadIncentivo
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
        ' There is no On Error here, so a failing query is raised to the caller's handler, such as
        ' L0 in btnBuscar_Click.
        Dim Err As String = ""
        f_blnError(Err)
    End Sub
    ''' <summary>
    ''' Also called directly by tsmNuevo_Click and tsmModificar_Click to refresh the grid after the
    ''' registration form returns OK.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L0

        ' Setting the section first fires cboSeccion_SelectedIndexChanged, which refills
        ' cboPeriodo. The period default therefore has to come after it. An empty combo makes the
        ' assignment fail and jumps to L0.
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If

        If cboPeriodo.SelectedIndex = -1 Then
            cboPeriodo.SelectedIndex = 0
        End If

        Buscar_Novedad_Incentivo()
        ' The permission check runs after the grid is filled. A denied select closes the form.
        Dim intResultPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo, dgvNovedadIncentivo)
        If f_ActBarraGeneral(intResultPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then
            Me.Close()
        End If
L0:
        Dim Err As String = ""
        f_blnError(Err)
    End Sub
    ''' <summary>
    ''' Hides the toolbar before disposing, so the toolbar no longer shows after this form closes.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Centres grp at the top. For example, a client width of 1000 and a grp width of 400 give Left
    ''' = 500 - 200 = 300. With Buscar unchecked the grid fills the client area. Otherwise the grid
    ''' starts grp.Height + 4 down and shrinks by the same amount. Errors here are ignored, and tsb
    ''' is Nothing until VisibleMenu or tsmBuscar_Click assigns it.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With grp
            .Top = 0
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With
        If tsb.Checked = False Then
            With dgvNovedadIncentivo
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvNovedadIncentivo
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Both radio events pass each button's Checked state to ActDes for its own text box, so the
    ''' enabled filter box follows the selected search mode.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged
        ActDes(txtPersonal, rbtTercero.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    ''' <summary>
    ''' With True, adds Nuevo, Modificar, Eliminar, Buscar, Imprimir and Cerrar to ts, with
    ''' separators between groups. Each button is wired to the same handler as its menu item, and
    ''' the matching menu item gets the same icon. With False, the items are disposed by name, so
    ''' those names must match the ones created here. On Error Resume Next skips any lookup or
    ''' disposal that fails.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' Copies the current filter visibility, so the Buscar toggle keeps its state
                ' across a deactivate and reactivate.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf Me.tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recursos.imprimir24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
                ' Leaves tsb on the Buscar button, not on Cerrar, which was the last button
                ' created.
                tsb = .Items("tsbBuscar")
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
            ' Runs on both branches, so the exit menu item always has its icon.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub
    ''' <summary>
    ''' Removes this form's buttons when focus leaves. The next activation can then add them again
    ''' without duplicates.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        ts.Visible = False
    End Sub
    ''' <summary>
    ''' Rebuilds the buttons on each activation. After the first Shown it also re-checks the select
    ''' permission and closes the form if it is denied.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        VisibleMenu(True)
        ts.Visible = True
        If m_blnMostrado = True Then
            Dim intResultPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo, dgvNovedadIncentivo)
            If f_ActBarraGeneral(intResultPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Icon loading is allowed to fail silently. On Error GoTo 0 then restores normal exceptions
    ''' for the column setup. The id columns stay bound but hidden. AutoGenerateColumns = False
    ''' stops later binding from adding a column for every field of the view.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0

        With Me
            .WindowState = FormWindowState.Maximized
            With dgvNovedadIncentivo
                .Columns("ide_novedad_incentivo").Visible = False
                .Columns("cod_ter").Visible = False
                .Columns("ide_incentivo").Visible = False
                .Columns("ide_periodo").Visible = False
                .AutoGenerateColumns = False
            End With
        End With

    End Sub
    ''' <summary>
    ''' Checks the permission on first display and then marks the form as shown. From that point
    ''' frm_Activated performs the check on each later activation.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim intResultPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo, dgvNovedadIncentivo)
        If f_ActBarraGeneral(intResultPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    ''' <summary>
    ''' Has no Handles clause. It is reached only through the toolbar button wired in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#Region "Menu"
    ''' <summary>
    ''' Requires insert permission before opening the registration dialog. g_blnEditando is False on
    ''' this path and True on the modify path. After the dialog closes, the select permission is
    ''' checked again.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim intResultPermiso As clsPermiso = f_Permiso("Insertar", Variables.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
        If f_ActBarraGeneral(intResultPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoInsert = False Then
            Exit Sub
        End If
        g_blnEditando = False
        With frmNovedadIncentivoRegistro
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs())
            End If
        End With
        intResultPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
        If f_ActBarraGeneral(intResultPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Requires update permission and refuses periods marked closed. It then reloads the row from
    ''' the view by its id and fills the registration form's default instance before showing it. The
    ''' identification, person selector and section controls are locked, so only the incentive data
    ''' can change.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0


        With frmNovedadIncentivoRegistro
            Dim intResultPermiso As clsPermiso = f_Permiso("actualizar", Variables.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
            If f_ActBarraGeneral(intResultPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoUpdate = False Then
                Exit Sub
            End If

            ' CurrentRow is Nothing when the grid has no rows. The resulting error jumps to L0.
            If dgvNovedadIncentivo.Item("per_cerrado", dgvNovedadIncentivo.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If

            Dim dtTable As DataTable
            dtTable = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_incentivo WHERE ide_novedad_incentivo ='" & dgvNovedadIncentivo.Item("ide_novedad_incentivo", dgvNovedadIncentivo.CurrentRow.Index).Value & "'", g_strConexion)

            If dtTable.Rows.Count > 0 Then
                ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False

                f_intEncontrarObjetoLista(.cboSeccion, dtTable.Rows(0).Item("ide_seccion"), 0)
                f_intEncontrarObjetoLista(.cboIncentivo, dtTable.Rows(0).Item("ide_incentivo"), 0)

                Dim dtTable1 As DataTable
                dtTable1 = f_dtDataTable("SELECT * FROM nom_incentivo WHERE ide_incentivo ='" & ItemData(.cboIncentivo, .cboIncentivo.SelectedIndex) & "'", g_strConexion)
                If dtTable1.Rows.Count > 0 Then
                    ' The incentive's cod_depende picks the target box. For example, a value of 2
                    ' with val_novedad_incentivo 1500 puts 1500, formatted with no decimals by
                    ' "N0", into the percentage total. A value of 1 or less sends it to the value
                    ' total.
                    If dtTable1.Rows(0).Item("cod_depende") > 1 Then
                        .txtTotalPorcentajeIncentivo.Text = Format(f_Val(dtTable.Rows(0).Item("val_novedad_incentivo")), "N0")
                    Else
                        .txtTotalValorIncentivo.Text = Format(f_Val(dtTable.Rows(0).Item("val_novedad_incentivo")), "N0")
                    End If
                End If
                .txtIdentificacion.Text = dtTable.Rows(0).Item("nit_ter")
                .txtCodigo.Text = dtTable.Rows(0).Item("cod_ter")
                .txtPersonal.Text = dtTable.Rows(0).Item("nom_ter")
            End If

            g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs())
            End If
        End With

        Dim intResultPermiso1 As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
        If f_ActBarraGeneral(intResultPermiso1, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then
            Me.Close()
        End If
L0:
        Dim Err As String = ""
        f_blnError(Err)
    End Sub
    ''' <summary>
    ''' The steps run in order: empty grid, delete permission, confirmation (defaulting to No), then
    ''' the closed-period check. Only after all of these does the delete run inside a transaction.
    ''' On success, the row is removed from the grid instead of re-running the search.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If dgvNovedadIncentivo.RowCount = 0 Then
            Exit Sub
        End If
        Dim intResultPermiso As clsPermiso = f_Permiso("delete", Variables.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
        If f_ActBarraGeneral(intResultPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoDelete = False Then
            Exit Sub
        End If
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        If dgvNovedadIncentivo.Item("per_cerrado", dgvNovedadIncentivo.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        ' The transaction is kept in g_Tran so the error path at L0 can roll it back.
        g_Tran = cn.BeginTransaction

        f_intSQL("DELETE FROM nom_novedad_incentivo WHERE ide_novedad_incentivo ='" & dgvNovedadIncentivo.Item("ide_novedad_incentivo", dgvNovedadIncentivo.CurrentRow.Index).Value & "'", cn, g_Tran)

        g_Tran.Commit()

        ' Runs only after Commit, so the grid drops the row only when the delete succeeded.
        dgvNovedadIncentivo.Rows.RemoveAt(dgvNovedadIncentivo.CurrentRow.Index)
        Dim intResultPermiso1 As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
        If f_ActBarraGeneral(intResultPermiso1, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
L0:
        Dim Err As String = ""
        ' A rollback through DeshacerTransaccion is attempted only when f_blnError returns True.
        If f_blnError(Err) = True Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    ''' <summary>
    ''' Toggles the filter group, mirrors the state on the Buscar button and re-lays out the form.
    ''' Focus then goes to the name box.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        ' Points tsb at the toolbar's Buscar button, as VisibleMenu also does. frm_Resize reads
        ' tsb.Checked.
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs())
        txtPersonal.Focus()
    End Sub
    ''' <summary>
    ''' Requires select permission. It loads novedad_incentivo.rpt from the Reportes folder beside
    ''' the executable and sets the header formulas from configuration, then shows the rows of the
    ''' last search.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0
        Dim intResultPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
        If f_ActBarraGeneral(intResultPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_incentivo.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

            ' Each value is wrapped in single quotes so the Crystal Reports formula evaluates it
            ' as a string literal.
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"

            ' The report uses the rows of m_strSQL, not the rows currently displayed in the grid.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))

            .Text = "Novedades en Incentivos"
            .ShowDialog()
        End With
L0:
        Dim Err As String = ""
        f_blnError(Err)
    End Sub
    ''' <summary>
    ''' Closes mdinomina, not just this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Clears the periods and the grid before any early exit, so results from a previous section
    ''' never remain visible. Periods for the new section are listed only when a section is
    ''' selected.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        cboPeriodo.Items.Clear()
        dgvNovedadIncentivo.DataSource = Nothing
        dgvNovedadIncentivo.DataMember = ""

        If cboSeccion.SelectedIndex = -1 Then
            Exit Sub
        End If

        Dim dtTable As DataTable
        dtTable = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
        For k As Integer = 0 To dtTable.Rows.Count - 1
            ' Each entry shows the period start and end, both in "dd - MMM - yyyy" form and joined
            ' by " - ", and carries ide_periodo as its value.
            cboPeriodo.Items.Add(New ItemData(Format(dtTable.Rows(k).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtTable.Rows(k).Item("per_hasta"), "dd - MMM - yyyy"), dtTable.Rows(k).Item("ide_periodo")))
        Next
    End Sub
    ''' <summary>
    ''' Unbinds the grid so old results are not shown against a newly chosen period until Buscar
    ''' runs again.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        dgvNovedadIncentivo.DataSource = Nothing
        dgvNovedadIncentivo.DataMember = ""
    End Sub
End Class
