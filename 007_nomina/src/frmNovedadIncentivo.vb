''' <summary>
''' A window that lists incentive entries for one payroll section and one period, and lets the user
''' add, edit, delete and print them. The constructor fills the section list. Picking a section
''' reloads its periods and clears the grid. The search button builds m_strSQL, binds the grid to
''' it, and the print action later reuses that same query. Toolbar buttons mirroring the menu items
''' are added to the shared ts strip when the form is activated and disposed when it is deactivated.
''' The tsb field is left pointing at the search button, whose Checked state drives the layout.
''' After most actions the select permission is checked again, and the form closes if it is denied.
''' </summary>
Public Class frmNovedadIncentivo
    ''' <summary>
    ''' Set True only at the end of frm_Shown, so frm_Activated skips its permission check on the
    ''' first activation, which frm_Shown already covers.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Last query built by Buscar_Novedad_Incentivo; tsmImprimir_Click feeds it to the report, so
    ''' printing reflects the most recent search rather than the grid's current contents.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reassigned for every button VisibleMenu creates, then repointed to the search button,
    ''' because frm_Resize and tsmBuscar_Click read its Checked state.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    ''' <summary>
    ''' Holds only the latest separator; separators are found again by name when the buttons are
    ''' disposed.
    ''' </summary>
    Private tsbSep As ToolStripSeparator

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent because it adds items to cboSeccion.
        Llenar_Seccion()
    End Sub

    ''' <summary>
    ''' Each item carries the section name for display and ide_seccion as its value, which
    ''' ItemData(cboSeccion) reads back in the queries. Adding items does not select one, so
    ''' cboPeriodo stays empty until a section is picked or btnBuscar_Click selects index 0.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo L0

        Dim dtaDatos As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & EnumClaseNova.Liquidacion & "' ORDER BY nom_seccion", g_strConexion)
        Dim k As Integer = 0

        For k = 0 To dtaDatos.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtaDatos.Rows(k).Item("nom_seccion"), dtaDatos.Rows(k).Item("ide_seccion")))
        Next

' L0 is reached after a normal run as well as after an error, so f_blnError is called either way.
L0:
        Dim blnError As String = ""
        f_blnError(blnError)
    End Sub

    ''' <summary>
    ''' Filters by name or by identification depending on the checked radio button, always with the
    ''' selected period and section. Single quotes are doubled, so typing O'Neil produces nom_ter
    ''' LIKE '%O''Neil%'. Empty text produces '%%', which matches every person in that period and
    ''' section. If neither radio button is checked, no WHERE clause is added.
    ''' </summary>
    Private Sub Buscar_Novedad_Incentivo()
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_incentivo "

        If rbtTercero.Checked = True Then
            m_strSQL &= "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked = True Then
            m_strSQL &= "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If

        ' DataMember must match the table name "c" given to f_dsDataSet, or the grid shows
        ' nothing.
        With dgvNovedadIncentivo
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With

        ' There is no On Error statement here, so a failure propagates to the handler of
        ' btnBuscar_Click.
        Dim blnError As String = ""
        f_blnError(blnError)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        On Error GoTo L0

        ' The section is defaulted first because setting its index fires
        ' cboSeccion_SelectedIndexChanged, which refills cboPeriodo before the period check runs.
        ' If that section has no periods, setting index 0 raises an error, control jumps to L0,
        ' and the search is skipped.
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If

        If cboPeriodo.SelectedIndex = -1 Then
            cboPeriodo.SelectedIndex = 0
        End If

        Buscar_Novedad_Incentivo()

        Dim objPermiso As clsPermiso
        ' Checks the select permission again with the freshly bound grid and closes the form when
        ' it is denied.
        objPermiso = SqlS.f_Permiso("Seleccionar", EnumVentanas.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo, dgvNovedadIncentivo)

        If SqlS.f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then Me.Close()

L0:
        Dim blnError As String = ""
        f_blnError(blnError)
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the shared strip before the form is disposed.
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' grp is centred at the top and hidden first. When the search button is checked, grp is shown
    ''' and the grid is placed below it with a 4-pixel gap. For example, with a client height of 600
    ''' and grp height of 80, the grid gets top 84 and height 516. Errors such as tsb not yet being
    ''' set before the first activation are skipped.
    ''' </summary>
    Private Sub frm_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        On Error Resume Next

        With grp
            .Top = 0
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With

        If tsb.Checked = False Then
            With Me.dgvNovedadIncentivo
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
    ''' Both radio buttons share this handler, so a switch runs it twice, once for each button. Both
    ''' calls read the final checked states, so the text box for the active criterion ends up
    ''' enabled either way.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtIdentificacion.CheckedChanged, rbtTercero.CheckedChanged
        ActDes(txtPersonal, rbtTercero.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' Passing True adds toolbar buttons wired to the same tsm*_Click handlers as the menu items;
    ''' passing False disposes them by name. frm_Activated and frm_Deactivate pair these calls, so
    ''' each activation starts from a strip without this form's buttons.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With ts
            If Visible = True Then

                'ANEXO BOTONES DE NAVEGACION AL TOOLSTRIP
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbNuevo"
                    .Text = "Nuevo"
                    .Image = My.Resources.Recursos.nuevo24
                    AddHandler .Click, AddressOf tsmNuevo_Click
                End With
                .Items.Add(tsb)

                With Me.tsmNuevo
                    .Image = My.Resources.Recursos.nuevo24
                End With

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbModificar"
                    .Text = "Modificar"
                    .Image = My.Resources.Recursos.modificar24
                    AddHandler .Click, AddressOf tsmModificar_Click
                End With
                .Items.Add(tsb)

                With Me.tsmModificar
                    .Image = My.Resources.Recursos.modificar24
                End With

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbEliminar"
                    .Text = "Eliminar"
                    .Image = My.Resources.Recursos.eliminar24
                    AddHandler .Click, AddressOf tsmEliminar_Click
                End With
                .Items.Add(tsb)

                With Me.tsmEliminar
                    .Image = My.Resources.Recursos.eliminar24
                End With

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbBuscar"
                    .Text = "Buscar"
                    .Image = My.Resources.Recursos.buscar24
                    ' Starts checked if the search panel is already showing, so the toggle state
                    ' survives deactivation and reactivation.
                    .Checked = Me.grp.Visible
                    AddHandler .Click, AddressOf tsmBuscar_Click
                End With
                .Items.Add(tsb)

                With Me.tsmBuscar
                    .Image = My.Resources.Recursos.buscar24
                End With

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbImprimir"
                    .Text = "Imprimir"
                    .Image = My.Resources.Recursos.imprimir24
                    AddHandler .Click, AddressOf tsmImprimir_Click
                End With
                .Items.Add(tsb)

                With Me.tsmImprimir
                    .Image = My.Resources.Recursos.imprimir24
                End With

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbCerrar"
                    .Text = "Cerrar"
                    .Image = My.Resources.Recursos.cerrar24
                    AddHandler .Click, AddressOf tsmCerrar_Click
                End With
                .Items.Add(tsb)
                ' Leaves tsb on the search button for frm_Resize and tsmBuscar_Click.
                tsb = CType(.Items.Item("tsbBuscar"), ToolStripButton)
            Else
                ' Disposing each item removes it from the strip, undoing the additions made in the
                ' True branch.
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

            'OPCION PARA PERSONALIZAR EL ICONO DEL MENU SALIR -
            With Me.tsmSalir
                .Image = My.Resources.Recursos.salir24
            End With
        End With
    End Sub

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Removes this form's buttons before another form takes over the shared strip.
        VisibleMenu(False)
        ts.Visible = False
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        VisibleMenu()
        ts.Visible = True

        If m_blnMostrado = True Then
            Dim objPermiso As clsPermiso
            objPermiso = SqlS.f_Permiso("Seleccionar", EnumVentanas.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo, dgvNovedadIncentivo)

            If SqlS.f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' On Error Resume Next covers only the button image. Handling is then turned off, so a missing
    ''' grid column raises an error.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        Me.btnBuscar.Image = My.Resources.Recursos.buscar16

        On Error GoTo 0
        Me.WindowState = FormWindowState.Maximized

        With dgvNovedadIncentivo
            .Columns("ide_novedad_incentivo").Visible = False
            .Columns("cod_ter").Visible = False
            .Columns("ide_incentivo").Visible = False
            .Columns("ide_periodo").Visible = False
            ' Set after the columns are hidden, so later binding fills the existing columns
            ' instead of generating new ones.
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim objPermiso As clsPermiso
        ' Performs the first permission check; m_blnMostrado is set only after it passes, which
        ' enables the rechecks in frm_Activated.
        objPermiso = SqlS.f_Permiso("Seleccionar", EnumVentanas.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo, dgvNovedadIncentivo)

        If SqlS.f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then Me.Close()

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub


    ''' <summary>
    ''' Has no Handles clause; it is reached only through the AddHandler on the toolbar's Cerrar
    ''' button.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        'VALIDA EL PERMISO PARA EL NUEVO
        Dim objPermiso As clsPermiso
        objPermiso = SqlS.f_Permiso("Insertar", EnumVentanas.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
        If SqlS.f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoInsert = True Then

            ' Cleared before the dialog opens, the opposite of tsmModificar_Click, which sets it
            ' True.
            g_blnEditando = False

            If frmNovedadIncentivoRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Re-runs the search only when the dialog returns OK, so cancelling leaves the
                ' grid untouched.
                btnBuscar_Click(btnBuscar, New System.EventArgs())
            End If

            objPermiso = SqlS.f_Permiso("Seleccionar", EnumVentanas.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
            If SqlS.f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Prepares frmNovedadIncentivoRegistro with the selected row's data before showing it.
    ''' Identification, personal selection and section are locked, so only the incentive and its
    ''' amount can change. An empty grid leaves CurrentRow as Nothing, which raises an error and
    ''' jumps to L0.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0

        Dim objPermiso As clsPermiso
        With frmNovedadIncentivoRegistro
            objPermiso = SqlS.f_Permiso("actualizar", EnumVentanas.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
            If SqlS.f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoUpdate = False Then Exit Sub

            ' A per_cerrado value of "S" blocks editing.
            If dgvNovedadIncentivo.Item("per_cerrado", dgvNovedadIncentivo.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If

            ' Reloads the row from the view by its id instead of trusting the grid values.
            Dim dtaDatos As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_incentivo WHERE ide_novedad_incentivo ='" & dgvNovedadIncentivo.Item("ide_novedad_incentivo", dgvNovedadIncentivo.CurrentRow.Index).Value & "'", g_strConexion)

            If dtaDatos.Rows.Count > 0 Then
                ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False

                f_intEncontrarObjetoLista(.cboSeccion, dtaDatos.Rows(0).Item("ide_seccion"), 0)

                f_intEncontrarObjetoLista(.cboIncentivo, dtaDatos.Rows(0).Item("ide_incentivo"), 0)

                Dim dtaIncentivo As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_incentivo WHERE ide_incentivo ='" & ItemData(.cboIncentivo, .cboIncentivo.SelectedIndex) & "'", g_strConexion)

                If dtaIncentivo.Rows.Count > 0 Then
                    ' A cod_depende greater than 1 puts the stored value in the percentage box;
                    ' otherwise it goes in the value box. For example, 2 fills
                    ' txtTotalPorcentajeIncentivo and 1 fills txtTotalValorIncentivo. N0 rounds to
                    ' whole units, so 1234.6 displays as 1,235 under a culture that uses comma
                    ' grouping.
                    If dtaIncentivo.Rows(0).Item("cod_depende") > 1 Then
                        .txtTotalPorcentajeIncentivo.Text = Format(f_Val(dtaDatos.Rows(0).Item("val_novedad_incentivo")), "N0")
                    Else
                        .txtTotalValorIncentivo.Text = Format(f_Val(dtaDatos.Rows(0).Item("val_novedad_incentivo")), "N0")
                    End If
                End If

                .txtIdentificacion.Text = dtaDatos.Rows(0).Item("nit_ter")
                .txtCodigo.Text = dtaDatos.Rows(0).Item("cod_ter")
                .txtPersonal.Text = dtaDatos.Rows(0).Item("nom_ter")
            End If

            ' Set just before ShowDialog, after all fields are filled.
            g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs())
            End If
        End With
        objPermiso = SqlS.f_Permiso("Seleccionar", EnumVentanas.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
        If SqlS.f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then Me.Close()

L0:
        Dim blnError As String = ""
        f_blnError(blnError)
    End Sub

    ''' <summary>
    ''' An empty grid exits immediately. Otherwise the steps run in this order: delete permission, a
    ''' confirmation that defaults to No, the closed-period check, then the DELETE inside a
    ''' transaction on cn. If the L0 handler's f_blnError returns True, g_Tran is passed to
    ''' DeshacerTransaccion.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0

        Dim objPermiso As clsPermiso

        If dgvNovedadIncentivo.RowCount = 0 Then
            Exit Sub
        Else
            objPermiso = SqlS.f_Permiso("delete", EnumVentanas.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)

            If SqlS.f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoDelete = True Then
                If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, g_strApp) = vbNo Then Exit Sub

                If dgvNovedadIncentivo.Item("per_cerrado", dgvNovedadIncentivo.CurrentRow.Index).Value = "S" Then
                    MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                    Exit Sub
                End If

                ' The transaction begins only after every check has passed, so an early Exit Sub
                ' never leaves one open.
                g_Tran = cn.BeginTransaction

                SqlS.f_intSQL("DELETE FROM nom_novedad_incentivo WHERE ide_novedad_incentivo ='" & dgvNovedadIncentivo.Item("ide_novedad_incentivo", dgvNovedadIncentivo.CurrentRow.Index).Value & "'", cn, g_Tran)

                g_Tran.Commit()

                ' The row is removed locally after the commit rather than searching again, so the
                ' grid matches the database without a new query.
                dgvNovedadIncentivo.Rows.RemoveAt(dgvNovedadIncentivo.CurrentRow.Index)

                objPermiso = SqlS.f_Permiso("Seleccionar", EnumVentanas.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
                If SqlS.f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then
                    Me.Close()
                End If
            End If
        End If

L0:
        Dim blnError As String = ""
        If f_blnError(blnError) = True Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Xor True flips grp.Visible. frm_Resize is then called directly to lay the grid out again for
    ''' the new state.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = grp.Visible Xor True

        ' Points tsb at the search button, as VisibleMenu also leaves it, since frm_Resize reads
        ' tsb.Checked.
        tsb = CType(ts.Items.Item("tsbBuscar"), ToolStripButton)
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs())
        Me.txtPersonal.Focus()
    End Sub

    ''' <summary>
    ''' Prints the rows returned by m_strSQL with the novedad_incentivo.rpt report from the Reportes
    ''' folder beside the executable. The select permission is checked first, and the form closes if
    ''' it is denied.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0

        'VALIDA EL PERMISO PARA EL IMPRIMIR
        Dim objPermiso As clsPermiso
        objPermiso = SqlS.f_Permiso("Seleccionar", EnumVentanas.NOVEDAD_INCENTIVO, g_strConexion, dgvNovedadIncentivo)
        If SqlS.f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvNovedadIncentivo).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_incentivo.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Each header value is wrapped in single quotes so Crystal Reports reads it as a
            ' string literal in the formula field.
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(SqlS.f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"

            ' The data is queried again with m_strSQL rather than taken from the grid.
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Incentivos"
            .ShowDialog()
        End With

L0:
        Dim blnError As String = ""
        f_blnError(blnError)
    End Sub


    ''' <summary>
    ''' Closes mdinomina rather than only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Any section change clears the period list and unbinds the grid, so results from the previous
    ''' section never remain visible. Each period is shown as its start and end dates, both
    ''' formatted "dd - MMM - yyyy" and joined by " - ", with ide_periodo as the item value used in
    ''' the search.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Me.cboPeriodo.Items.Clear()

        dgvNovedadIncentivo.DataSource = Nothing
        dgvNovedadIncentivo.DataMember = ""

        If cboSeccion.SelectedIndex <> -1 Then
            Dim dtaDatos As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
            Dim k As Integer = 0

            For k = 0 To dtaDatos.Rows.Count - 1
                cboPeriodo.Items.Add(New ItemData(Format(dtaDatos.Rows(k).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtaDatos.Rows(k).Item("per_hasta"), "dd - MMM - yyyy"), dtaDatos.Rows(k).Item("ide_periodo")))
            Next
        End If
    End Sub

    Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        ' Unbinds the grid so results from the previous period are not shown until btnBuscar is
        ' pressed again.
        dgvNovedadIncentivo.DataSource = Nothing
        dgvNovedadIncentivo.DataMember = ""
    End Sub

End Class
