''' <summary>
''' Lists payroll discount records from view_nom_tercero_novedad_descuento for a chosen section and
''' payment period, and lets the user add, edit, delete and print them. The constructor fills the
''' section list, a section change fills the period list, and a search builds m_strSQL and binds the
''' grid; printing reruns that same query. Toolbar buttons on ts are built on every Activated and
''' disposed on every Deactivate, and the tsb field is left pointing at the Buscar button, whose
''' Checked state frm_Resize reads to place the search panel. After every action the select
''' permission is checked again, and the form closes if it is denied.
''' </summary>
Public Class frmNovedadDescuento
    ''' <summary>
    ''' Set only at the end of frm_Shown, so frm_Activated skips its permission check on the first
    ''' display, because WinForms raises Activated before Shown and Shown does that check itself.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the last query built by Buscar_Novedad_Descuento, so the printout shows the same
    ''' filter as the grid.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reassigned to each new button while VisibleMenu builds the toolbar, and left on the Buscar
    ''' button at the end.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Call Llenar_Seccion()
    End Sub

    ''' <summary>
    ''' Loads every section, ordered by name, into cboSeccion as ItemData pairs of name and id. A
    ''' failure jumps to L0, but f_blnError runs on both the normal and the error path.
    ''' </summary>
    Private Sub Llenar_Seccion()
        Dim dt As DataTable
        On Error GoTo L0
        dt = f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dt.Rows(i)("nom_seccion"), dt.Rows(i)("ide_seccion")))
        Next
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Needs a period chosen. The name box or the identification box becomes a LIKE filter,
    ''' depending on which radio button is checked, and section and period ids are added as exact
    ''' matches. If neither radio is checked, the query has no WHERE clause.
    ''' </summary>
    Private Sub Buscar_Novedad_Descuento()
        If cboPeriodo.Text = "" Then
            MsgBox("Seleccione el periodo de pago para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_descuento "
        If rbtTercero.Checked Then
            ' Single quotes in the typed text are doubled before being put in the literal, so ab'c
            ' becomes LIKE '%ab''c%'.
            m_strSQL &= "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            m_strSQL &= "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If

        With dgvNovedadDescuento
            ' Binds through a DataSet table named "c" over the connection cn, where the lookups in
            ' this form use g_strConexion instead.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn)
            .DataMember = "c"
        End With
        f_blnError()
    End Sub

    ''' <summary>
    ''' Selects the first item in any combo left empty. Setting cboSeccion to 0 raises
    ''' cboSeccion_SelectedIndexChanged first, which reloads cboPeriodo, so the period default
    ''' applies to the new list. An empty combo makes the assignment fail, and control jumps to L0.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim p As clsPermiso
        On Error GoTo L0
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If
        If cboPeriodo.SelectedIndex = -1 Then
            cboPeriodo.SelectedIndex = 0
        End If
        Call Buscar_Novedad_Descuento()
        ' Runs after the search so the toolbar state matches the rows just loaded. If the select
        ' permission is denied, the form closes.
        p = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento, dgvNovedadDescuento)
        If Not f_ActBarraGeneral(p, ts, tsmRegistro, dgvNovedadDescuento).PermisoSelect Then Me.Close()
L0:
        f_blnError()
    End Sub
    ''' <summary>
    ''' Hides ts before disposing, so no toolbar is left visible for a form that no longer exists.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Dispose()
    End Sub

    ''' <summary>
    ''' Centers grp at the top and hides it. Unless the Buscar button is checked, the grid fills the
    ''' client area. When it is checked, grp shows and the grid starts 4 pixels below it: a
    ''' 600-pixel client with an 80-pixel grp gives a grid top of 84 and a height of 516. Errors are
    ''' ignored, so a resize before tsb exists does not stop the form.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With grp
            .Top = 0
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With
        If Not tsb.Checked Then
            With dgvNovedadDescuento
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
            Exit Sub
        End If
        grp.Visible = True
        With dgvNovedadDescuento
            .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
        End With
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler and pass their states to ActDes, so only the text box
    ''' that matches the chosen search mode is affected.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged
        ActDes(txtPersonal, rbtTercero.Checked)
        ActDes(txtIdentificacion, rbtIdentificacion.Checked)
    End Sub

    ''' <summary>
    ''' Called with True from frm_Activated and with False from frm_Deactivate, so the buttons exist
    ''' only while this form is active. Resume Next lets the build or teardown go on past any item
    ''' or resource that fails.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                ' Toolbar clicks go to the same handlers as the menu items, so both paths run the
                ' same permission checks.
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbNuevo"
                    .Text = "Nuevo"
                    .Image = My.Resources.Recursos.nuevo24
                    AddHandler .Click, AddressOf tsmNuevo_Click
                End With
                .Items.Add(tsb)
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
                End With
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbEliminar"
                    .Text = "Eliminar"
                    .Image = My.Resources.Recursos.eliminar24
                    AddHandler .Click, AddressOf tsmEliminar_Click
                End With
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbBuscar"
                    .Text = "Buscar"
                    .Image = My.Resources.Recursos.buscar24
                    ' Copies the current panel visibility, so a panel that was open before
                    ' deactivation shows as checked after the rebuild.
                    .Checked = grp.Visible
                    AddHandler .Click, AddressOf tsmBuscar_Click
                End With
                .Items.Add(tsb)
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
                End With
                .Items.Add(tsb)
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
                End With
                .Items.Add(tsb)
                ' Puts tsb back on the Buscar button, since the last button added was Cerrar and
                ' frm_Resize needs Buscar.
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)
            Else
                ' Removes the items by name, so the next activation builds a fresh set instead of
                ' adding to the old one.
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
    ''' Takes this form's buttons off ts and hides it.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        ts.Visible = False
    End Sub

    ''' <summary>
    ''' Builds the buttons before showing ts, then checks the permission again on later activations,
    ''' which can fire after returning from another window.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim p As clsPermiso
        VisibleMenu()
        ts.Visible = True
        If m_blnMostrado Then
            p = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento, dgvNovedadDescuento)
            If Not f_ActBarraGeneral(p, ts, tsmRegistro, dgvNovedadDescuento).PermisoSelect Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Resume Next covers only the button image. From On Error GoTo 0 onward, a hidden column named
    ''' here that is missing from the grid raises an error.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0
        With Me
            .WindowState = FormWindowState.Maximized
            With dgvNovedadDescuento
                .Columns("ide_novedad_descuento").Visible = False
                .Columns("cod_ter").Visible = False
                .Columns("ide_descuento").Visible = False
                .Columns("ide_periodo").Visible = False
                .AutoGenerateColumns = False
            End With
        End With
    End Sub

    ''' <summary>
    ''' Checks the select permission once at first display, then sets the flag that lets later
    ''' activations check it too.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim p As clsPermiso
        p = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento, dgvNovedadDescuento)
        If Not f_ActBarraGeneral(p, ts, tsmRegistro, dgvNovedadDescuento).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so only the Cerrar toolbar button created in VisibleMenu is wired to
    ''' it.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stops before opening the dialog if insert is not allowed. g_blnEditando is set False here,
    ''' while tsmModificar_Click sets it True before the same dialog opens.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim p As clsPermiso
        p = f_Permiso("Insertar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
        With f_ActBarraGeneral(p, ts, tsmRegistro, dgvNovedadDescuento)
            If Not .PermisoInsert Then Exit Sub
        End With
        g_blnEditando = False
        With frmNovedadDescuentoRegistro
            ' The grid is searched again only when the dialog returns OK.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs)
            End If
        End With
        p = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)

        If Not f_ActBarraGeneral(p, ts, tsmRegistro, dgvNovedadDescuento).PermisoSelect Then Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves the record unchanged if update is denied or its per_cerrado is "S". Otherwise it
    ''' loads the current row by id into the dialog and locks the person, section and discount
    ''' controls, so only the amounts can change.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim p As clsPermiso
        Dim dt As DataTable
        On Error GoTo L0
        With frmNovedadDescuentoRegistro
            p = f_Permiso("actualizar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
            With f_ActBarraGeneral(p, ts, tsmRegistro, dgvNovedadDescuento)
                If Not .PermisoUpdate Then Exit Sub
            End With
            If dgvNovedadDescuento("per_cerrado", dgvNovedadDescuento.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
            dt = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_descuento WHERE ide_novedad_descuento ='" & dgvNovedadDescuento("ide_novedad_descuento", dgvNovedadDescuento.CurrentRow.Index).Value & "'", g_strConexion)
            If dt.Rows.Count > 0 Then
                ActDes(.txtIdentificacion, False)
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False
                .cboDescuento.Enabled = False
                Call f_intEncontrarObjetoLista(.cboSeccion, dt.Rows(0).Item("ide_seccion"))
                Call f_intEncontrarObjetoLista(.cboDescuento, dt.Rows(0).Item("ide_descuento"))
                Call f_intEncontrarObjetoLista(.cboDepende, dt.Rows(0).Item("cod_depende"))
                ' The stored amount goes into the percentage box when the selected cboDepende id
                ' is above 1. Otherwise it fills both value boxes. Format "N0" rounds to a whole
                ' number with group separators, so 15000.6 shows as 15,001 in an en-US culture.
                If ItemData(.cboDepende, .cboDepende.SelectedIndex) > 1 Then
                    .txtTotalPorcentajeDescuento.Text = Format(f_Val(dt.Rows(0).Item("val_novedad_descuento")), "N0")
                Else
                    .txtTotalValorDescuento.Text = Format(f_Val(dt.Rows(0).Item("val_novedad_descuento")), "N0")
                    .txtValorDescuento.Text = Format(f_Val(dt.Rows(0).Item("val_novedad_descuento")), "N0")
                End If
                .txtIdentificacion.Text = dt.Rows(0).Item("nit_ter")
                .txtCodigo.Text = dt.Rows(0).Item("cod_ter")
                .txtPersonal.Text = dt.Rows(0).Item("nom_ter")
            End If
            g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                btnBuscar_Click(btnBuscar, New System.EventArgs)
            End If
        End With
        p = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
        If Not f_ActBarraGeneral(p, ts, tsmRegistro, dgvNovedadDescuento).PermisoSelect Then Me.Close()
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Exits on an empty grid, a denied delete permission, a No answer (No is the default button)
    ''' or a closed record. The delete runs in a transaction on cn, and the row is then removed from
    ''' the grid without searching again.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        Dim p As clsPermiso
        On Error GoTo L0
        If dgvNovedadDescuento.RowCount = 0 Then Exit Sub
        p = f_Permiso("delete", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
        With f_ActBarraGeneral(p, ts, tsmRegistro, dgvNovedadDescuento)
            If Not .PermisoDelete Then Exit Sub
        End With
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        If dgvNovedadDescuento("per_cerrado", dgvNovedadDescuento.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        g_Tran = cn.BeginTransaction
        ' The id of the current grid row decides the row deleted.
        Call f_intSQL("DELETE FROM nom_novedad_descuento WHERE ide_novedad_descuento ='" & dgvNovedadDescuento("ide_novedad_descuento", dgvNovedadDescuento.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()
        dgvNovedadDescuento.Rows.RemoveAt(dgvNovedadDescuento.CurrentRow.Index)
        p = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
        If Not f_ActBarraGeneral(p, ts, tsmRegistro, dgvNovedadDescuento).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
L0:
        ' f_blnError is also called on the normal path. DeshacerTransaccion runs only when it
        ' returns True.
        If f_blnError() Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        ' frm_Resize reads tsb.Checked, so tsb must point at the Buscar button before the resize
        ' call below. VisibleMenu also points it there after building the toolbar.
        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        tsb.Checked = grp.Visible
        ' Called directly because showing or hiding grp does not raise Resize, and the grid must
        ' be moved to match.
        frm_Resize(Me, New System.EventArgs)
        txtPersonal.Focus()
    End Sub

    ''' <summary>
    ''' Fills the report header formulas from the configuration table and feeds the report a new
    ''' DataTable from m_strSQL, so the printout follows the last search, not any later change in
    ''' the combos.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim p As clsPermiso
        On Error GoTo L0
        p = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
        If Not f_ActBarraGeneral(p, ts, tsmRegistro, dgvNovedadDescuento).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_descuento.rpt")
            ' Each value is wrapped in single quotes so the Crystal Reports formula reads it as a
            ' text literal.
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Descuento"
            .ShowDialog()
        End With
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Closes mdinomina, not this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Any section change empties the period list and the grid, then loads that section's periods
    ''' with each period's start and end shown in the form "dd - MMM - yyyy - dd - MMM - yyyy".
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dt As DataTable
        Dim i As Integer
        cboPeriodo.Items.Clear()
        dgvNovedadDescuento.DataSource = Nothing
        dgvNovedadDescuento.DataMember = ""
        If cboSeccion.SelectedIndex <> -1 Then
            dt = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
            For i = 0 To dt.Rows.Count - 1
                cboPeriodo.Items.Add(New ItemData(Format(dt.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dt.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), dt.Rows(i).Item("ide_periodo")))
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid so it never shows rows for a period that is no longer selected. Rows come
    ''' back only through Buscar.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        dgvNovedadDescuento.DataSource = Nothing
        dgvNovedadDescuento.DataMember = ""
    End Sub
End Class
