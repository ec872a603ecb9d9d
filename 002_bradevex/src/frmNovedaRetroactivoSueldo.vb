''' <summary>
''' Lists the salary-retroactive novelties of one section and pay period, and lets the user add,
''' change, delete and print them. Sections load when the form is built, and picking a section loads
''' its periods. Buscar runs a query on the view, binds the grid and keeps the query text in
''' m_strSQL, which printing runs again. Toolbar buttons are added to ts each time the form is
''' activated and disposed when it deactivates, and each toolbar button calls the same handler as
''' its menu item. Most actions check permissions through SqlS.f_ActBarraGeneral, and the form
''' closes when the select permission is refused.
''' </summary>
Public Class frmNovedaRetroactivoSueldo
    ''' <summary>
    ''' Set only at the end of frm_Shown, so frm_Activated repeats the select-permission check only
    ''' after the first check in frm_Shown has run.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    ''' <summary>
    ''' Written only by Buscar_Novedad_Retroactivo_Sueldo and run again by tsmImprimir_Click, so the
    ''' report holds the rows of the last search, not whatever the grid shows now.
    ''' </summary>
    Dim m_strSQL As String
    ''' <summary>
    ''' frm_Resize decides the layout from tsb.Checked, so tsb must point at the Buscar button when
    ''' a resize runs. VisibleMenu points it back at Buscar after creating the buttons, and
    ''' tsmBuscar_Click does the same.
    ''' </summary>
    Dim WithEvents tsb As ToolStripButton
    ''' <summary>
    ''' Holds only the separator created most recently; VisibleMenu finds separators again by the
    ''' Name it gives each one.
    ''' </summary>
    Dim tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Llenar_Seccion runs after InitializeComponent because cboSeccion exists only once the
    ''' designer code has built it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Llenar_Seccion()
    End Sub

    ''' <summary>
    ''' Fills cboSeccion with ItemData entries that pair the section name shown to the user with
    ''' ide_seccion, which later queries read back through ItemData(cboSeccion).
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo Err

        Dim dtDatos As DataTable
        Dim i As Integer

        ' Concatenating 2 produces the literal '2', so only sections whose ide_clase_nomina
        ' differs from '2' are loaded, ordered by name.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)

        For i = 0 To dtDatos.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtDatos.Rows(i)("nom_seccion"), dtDatos.Rows(i)("ide_seccion")))
        Next

Err:
        Dim strMessage As String = ""
        f_blnError(strMessage)
    End Sub

    ''' <summary>
    ''' Builds the search from the radio button that is checked, with a contains-match on the typed
    ''' text plus the selected period and section ids, then binds the result to the grid.
    ''' </summary>
    Private Sub Buscar_Novedad_Retroactivo_Sueldo()

        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_retroactivo_sueldo "

        ' When neither radio button is checked no WHERE clause is appended, so the query returns
        ' the whole view.
        If rbtTercero.Checked Then
            ' Apostrophes in the typed text are doubled so they stay inside the SQL literal; for
            ' example O'Neil becomes O''Neil and matches through LIKE '%O''Neil%'.
            m_strSQL = m_strSQL & "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            m_strSQL = m_strSQL & "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If

        With dgvNovedadSueldoRetroactivo
            ' The DataSet table is named "c", and DataMember must name the same table for the grid
            ' to show its rows.
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With

        Dim strMessage As String = ""
        f_blnError(strMessage)
    End Sub

    ''' <summary>
    ''' Both combos are given a selection before the search, because the query reads the id from
    ''' each of them.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo Err

        ' The section is set first: changing it fires cboSeccion_SelectedIndexChanged, which
        ' rebuilds cboPeriodo, so the period default must be chosen after that rebuild.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        If cboPeriodo.SelectedIndex = -1 Then cboPeriodo.SelectedIndex = 0

        Buscar_Novedad_Retroactivo_Sueldo()

        ' The grid is passed to the permission check after it is rebound, so the toolbar and the
        ' menu follow the new rows; without select permission the form closes.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then Me.Close()

Err:
        Dim strMessage As String = ""
        f_blnError(strMessage)
    End Sub

    ''' <summary>
    ''' Hides the toolbar ts as well, because its buttons belong to this form's workflow.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Centers grp at the top and gives the grid the rest of the client area. For a client area of
    ''' 1000 by 600 and grp of 400 by 100, grp.Left = Round(500 - 200) = 300, and the grid gets Top
    ''' 104 and Height 600 - 100 - 4 = 496.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next

        With grp
            .Top = 0
            .Left = System.Math.Round((Me.ClientRectangle.Width / 2) - (.Width / 2), 0)
            ' grp is hidden here and shown again only in the Checked branch, so its visibility
            ' always follows the Buscar button.
            .Visible = False
        End With

        ' With Buscar unchecked, the grid takes the whole client area.
        If Not tsb.Checked Then
            With dgvNovedadSueldoRetroactivo
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvNovedadSueldoRetroactivo
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both radio buttons, so each text box is enabled only while its own radio
    ''' button is checked.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged
        ActDes(txtPersonal, rbtTercero.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' Called with True from frm_Activated to add the buttons and with False from frm_Deactivate to
    ''' dispose them, so ts holds these buttons only while this form is active.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                ' tsb is reused as the variable for each new button; AddHandler connects each
                ' button's Click to the handler of its matching menu item.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                ' Each menu item gets the same 24-pixel image as its toolbar button, so the two
                ' look the same.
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
                ' A Buscar button created again after reactivation starts with the same checked
                ' state as the search panel.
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
                tsb = .Items("tsbBuscar")
            Else
                ' Buttons are found by the Name given when they were created; under On Error
                ' Resume Next any lookup that fails is skipped and the remaining disposals still
                ' run.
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

            ' Runs in both branches, so tsmSalir keeps its image whichever way the menu is
            ' toggled.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    Private Sub frm_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        ts.Visible = False
    End Sub

    ''' <summary>
    ''' Adds the toolbar buttons again and shows ts before the permission check, so
    ''' f_ActBarraGeneral finds the buttons present.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        VisibleMenu()
        ts.Visible = True

        If m_blnMostrado Then
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The button image is set under On Error Resume Next so a missing resource cannot stop Load;
    ''' On Error GoTo 0 then restores normal error handling for the column setup.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16

        On Error GoTo 0
        Me.WindowState = FormWindowState.Maximized

        With dgvNovedadSueldoRetroactivo
            ' Key columns stay in the grid, where the modify and delete handlers read them by
            ' name, but they are hidden from the user.
            .Columns("ide_novedad_retroactivo").Visible = False
            .Columns("cod_ter").Visible = False
            .Columns("ide_retroactivo").Visible = False
            .Columns("ide_periodo").Visible = False

            ' With AutoGenerateColumns off, later bindings fill only the grid's existing columns
            ' and add none.
            .AutoGenerateColumns = False
        End With
    End Sub

    ''' <summary>
    ''' The permission check runs before the form is maximized and before m_blnMostrado is set, so a
    ''' refused user never reaches the activation checks.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        '------------------------------------------------------------
        'Determiana si tiene permiso en la Aplicación
        '------------------------------------------------------------
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Requires insert permission, clears the shared g_blnEditando flag (tsmModificar_Click sets
    ''' it) and opens the default registration form as a modal dialog.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoInsert Then Exit Sub

        g_blnEditando = False
        '-------------------------------------
        Dim frmNovedadRetroactivoSueldoRegistro As frmNovedadRetroactivoSueldoRegistro = My.Forms.frmNovedadRetroactivoSueldoRegistro
        '-----------------------------------------------------
        'Cuando se oprime al botón Aceptar en la ventana modal
        'Recargma la susulta
        '-----------------------------------------------------
        If frmNovedadRetroactivoSueldoRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Calling btnBuscar_Click again after OK reloads the grid so the new record appears.
            Me.btnBuscar_Click(btnBuscar, New System.EventArgs)
        End If
        frmNovedadRetroactivoSueldoRegistro = Nothing

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the selected novelty again from the view by its id, fills the registration form, locks
    ''' the person and the section, and opens it in edit mode.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo Err

        Dim frmNovedadRetroactivoSueldoRegistro As frmNovedadRetroactivoSueldoRegistro = My.Forms.frmNovedadRetroactivoSueldoRegistro

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoUpdate Then Exit Sub

        ' A row whose per_cerrado is "S" is refused before any query runs.
        If dgvNovedadSueldoRetroactivo.Item("per_cerrado", dgvNovedadSueldoRetroactivo.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        Dim dtNomina As DataTable
        '--------------------------------------------
        'Consulta la novedad a modificar.
        '--------------------------------------------
        dtNomina = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_novedad_retroactivo ='" & dgvNovedadSueldoRetroactivo.Item("ide_novedad_retroactivo", dgvNovedadSueldoRetroactivo.CurrentRow.Index).Value & "'", g_strConexion)
        '-------------------------------------
        With frmNovedadRetroactivoSueldoRegistro
            '-------------------------------------------------------------------
            'Carga la información nómina en el formulario de modificaciones
            '-------------------------------------------------------------------
            If dtNomina.Rows.Count > 0 Then
                ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False
                ' The retroactive combo must be positioned here, because the
                ' nom_retroactivo_sueldo query below reads its SelectedIndex.
                f_intEncontrarObjetoLista(.cboSeccion, dtNomina.Rows(0)("ide_seccion"), 0)
                f_intEncontrarObjetoLista(.cboRetroactivo, dtNomina.Rows(0)("ide_retroactivo"), 0)

                Dim dtRetroactivo As DataTable

                dtRetroactivo = SqlS.f_dtDataTable("SELECT * FROM nom_retroactivo_sueldo WHERE ide_retroactivo ='" & ItemData(.cboRetroactivo, .cboRetroactivo.SelectedIndex) & "'", g_strConexion)

                If dtRetroactivo.Rows.Count > 0 Then
                    ' cod_depende picks the target box: a value above 1 (for example 2) puts the
                    ' amount in the percentage box, and 1 or less puts it in the value box; N0
                    ' formats it without decimals.
                    If dtRetroactivo.Rows(0)("cod_depende") > 1 Then
                        .txtTotalPorcentajeRetroactivo.Text = Format(f_Val(dtNomina.Rows(0)("val_novedad_retroactivo")), "N0")
                    Else
                        .txtTotalValorRetroactivo.Text = Format(f_Val(dtNomina.Rows(0)("val_novedad_retroactivo")), "N0")
                    End If
                End If

                .txtIdentificacion.Text = dtNomina.Rows(0)("nit_ter")
                .txtCodigo.Text = dtNomina.Rows(0)("cod_ter")
                .txtPersonal.Text = dtNomina.Rows(0)("nom_ter")
            End If

            ' Set after the fields are loaded and just before ShowDialog, so the registration form
            ' opens in edit mode.
            g_blnEditando = True
            '-----------------------------------------------------
            'Cuando se oprime al botón Aceptar en la ventana modal
            'Recargma la susulta
            '-----------------------------------------------------
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.btnBuscar_Click(btnBuscar, New System.EventArgs)
            End If
        End With
        frmNovedadRetroactivoSueldoRegistro = Nothing

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then Me.Close()

Err:
        Dim strMessage As String = ""
        f_blnError(strMessage)
    End Sub

    ''' <summary>
    ''' Deletes the selected novelty inside a transaction and removes its grid row without running
    ''' the search again.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo Err

        ' An empty grid exits here, before any later line reads CurrentRow.
        If dgvNovedadSueldoRetroactivo.RowCount = 0 Then Exit Sub

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoDelete Then Exit Sub
        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, g_strApp) = vbNo Then Exit Sub

        If dgvNovedadSueldoRetroactivo.Item("per_cerrado", dgvNovedadSueldoRetroactivo.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        ' When a later step raises an error, control goes to Err, and when f_blnError returns
        ' True, DeshacerTransaccion rolls back g_Tran.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM nom_novedad_retroactivo WHERE ide_novedad_retroactivo ='" & dgvNovedadSueldoRetroactivo.Item("ide_novedad_retroactivo", dgvNovedadSueldoRetroactivo.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()

        ' Removing the row from the grid keeps it in step with the database without querying
        ' again.
        dgvNovedadSueldoRetroactivo.Rows.RemoveAt(dgvNovedadSueldoRetroactivo.CurrentRow.Index)

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then Me.Close() : Exit Sub

Err:
        Dim strMessage As String = ""
        If f_blnError(strMessage) Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Toggles the search panel, sets tsb back to the Buscar button so its check mark matches the
    ''' panel, and calls frm_Resize directly, since the layout changes only there.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible

        frm_Resize(Me, New System.EventArgs)

        txtPersonal.Focus()
    End Sub

    ''' <summary>
    ''' Prints the report with the rows of the last search, after checking the select permission.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo Err

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_RETROACTIVO_SUELDO, g_strConexion, dgvNovedadSueldoRetroactivo), ts, tsmRegistro, dgvNovedadSueldoRetroactivo).PermisoSelect Then Me.Close() : Exit Sub

        '--------------------------------------------------------------------------
        'Carga los encabezados que se imprimiran en el reporte y visualización
        '--------------------------------------------------------------------------
        With frmReporteNet
            With .g_Reporte
                ' The report file is loaded from the Reportes folder under the application
                ' directory.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_retroactivo.rpt")
                ' Each header value is wrapped in single quotes so the report formula treats it as
                ' a string literal.
                .DataDefinition.FormulaFields("encabezado_1").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
                .DataDefinition.FormulaFields("encabezado_2").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
                .DataDefinition.FormulaFields("encabezado_3").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(SqlS.f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"

                ' Runs m_strSQL again through g_strConexion, so the report gets fresh data for the
                ' same filter.
                .SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
            End With
            .Text = "Novedades en Retroactivos"
            .ShowDialog()
        End With

Err:
        Dim strMessage As String = ""
        f_blnError(strMessage)
    End Sub

    ''' <summary>
    ''' Closes mdinomina, not only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Clears the periods and unbinds the grid before loading the new section's periods, so rows
    ''' from the old section never stay on screen.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        cboPeriodo.Items.Clear()
        dgvNovedadSueldoRetroactivo.DataSource = Nothing
        dgvNovedadSueldoRetroactivo.DataMember = ""

        If cboSeccion.SelectedIndex <> -1 Then
            Dim dtDatos As DataTable
            Dim i As Integer

            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)

            For i = 0 To dtDatos.Rows.Count - 1
                ' Each period shows as per_desde and per_hasta in dd - MMM - yyyy form, joined by
                ' " - ", and carries ide_periodo for the queries.
                cboPeriodo.Items.Add(New ItemData(Format(dtDatos.Rows(i)("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtDatos.Rows(i)("per_hasta"), "dd - MMM - yyyy"), dtDatos.Rows(i)("ide_periodo")))
            Next
        End If
    End Sub

    ''' <summary>
    ''' A new period unbinds the grid, so rows appear again only after a new search.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        dgvNovedadSueldoRetroactivo.DataSource = Nothing
    End Sub

End Class
