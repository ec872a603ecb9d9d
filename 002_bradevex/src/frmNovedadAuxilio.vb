''' <summary>
''' Lists the allowance novelties stored in view_nom_tercero_novedad_auxilio for one section and
''' payment period, filtered by person name or identification, and lets the user add, edit, delete
''' or print them. The constructor fills cboSeccion; picking a section refills cboPeriodo and
''' unbinds the grid; Buscar builds the query into m_strSQL, and Imprimir later reuses that same
''' query for the report. Activated and Deactivate add and remove the toolbar buttons on ts, and the
''' tsb field is shared by VisibleMenu, tsmBuscar_Click and frm_Resize to track whether the search
''' panel grp is shown. Every action re-checks the user's select permission afterwards and closes
''' the form when it is lost.
''' </summary>
Public Class frmNovedadAuxilio
    'variables control de rutina
    Private m_blnMostrado As Boolean                         'mostrado
    ''' <summary>
    ''' Filled by Buscar_Novedad_Auxilio and read again by tsmImprimir_Click, so the report prints
    ''' the rows of the last search.
    ''' </summary>
    Private m_strSQL As String                               'vista nov. auxilios tercero
    ''' <summary>
    ''' Reassigned to each button VisibleMenu creates and left pointing at the Buscar button, whose
    ''' Checked state frm_Resize uses to choose the layout.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton               'barra
    ''' <summary>
    ''' Reused for every separator; the separators are later removed by name, not through this
    ''' field.
    ''' </summary>
    Private tsbSep As ToolStripSeparator                     'separador menú

    ''' <summary>
    ''' The sections are loaded right after InitializeComponent because cboSeccion only exists once
    ''' the designer code has run.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()

        'Iniciar objetos
        Llenar_Seccion()
    End Sub

    Private Sub Llenar_Seccion()
        On Error GoTo L0
        ' Takes every section whose ide_clase_nomina is not 2, ordered by name, and stores each
        ' one as an ItemData of display name and ide_seccion; later queries read that id back
        ' through cboSeccion.ItemData.
        Dim ldtb_Seccion = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        For i = 0 To ldtb_Seccion.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(ldtb_Seccion.Rows(i).Item("nom_seccion"), ldtb_Seccion.Rows(i).Item("ide_seccion")))
        Next
' No Exit Sub comes before the label, so f_blnError runs on the success path too, not only after a
' jump from On Error.
L0:     Call f_blnError("")
    End Sub

    Private Sub Buscar_Novedad_Auxilio()

        'Cargar lista de novedades
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_auxilio "
        If rbtTercero.Checked Then
            ' Quotes in the search text are doubled, so O'Neil becomes O''Neil; for example, "ana"
            ' yields WHERE nom_ter LIKE '%ana%' plus the selected period and section ids. If
            ' neither radio button is checked, no WHERE clause is added and the whole view is
            ' listed.
            m_strSQL &= "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & cboPeriodo.ItemData() & "' AND ide_seccion ='" & cboSeccion.ItemData() & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            m_strSQL &= "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & cboPeriodo.ItemData() & "' AND ide_seccion ='" & cboSeccion.ItemData() & "' ORDER BY nom_ter"
        End If
        ' The dataset table is named "c" in the f_dsDataSet call, and DataMember must use the same
        ' name for the grid to find it.
        With dgvNovedadAuxilio
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
        ' This routine sets no On Error of its own, so a failing query goes to the caller's L0
        ' handler.
        Call f_blnError("")
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L0 'Toda rutina debe tener un error que indique el lugar del error

        ' The section is defaulted first because changing its index rebuilds cboPeriodo; only then
        ' can the period get a valid default of index 0.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        If cboPeriodo.SelectedIndex = -1 Then cboPeriodo.SelectedIndex = 0

        Call Buscar_Novedad_Auxilio()
        ' Permissions are read again after every search; if select rights are gone, the form
        ' closes.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect() Then
            Me.Close()
        End If
L0:     Call f_blnError("")
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The toolbar is shared, so it is hidden when this form closes, and the form is then
        ' disposed.
        ts.Visible = False 'Ocultar barra menú
        Me.Dispose()       'Liberar formulario de la memoria
    End Sub

    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next

        ' grp is pinned to the top and centred; for example, a client width of 1000 and a grp
        ' width of 400 give Left = 300.
        With grp
            .Top = 0
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With

        ' With Buscar unchecked the grid fills the whole client area; otherwise it starts 4 pixels
        ' below grp and loses that height.
        If Not tsb.Checked Then
            With dgvNovedadAuxilio
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvNovedadAuxilio
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub

    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged
        'Habilitar o deshabilitar cajas de texto
        ActDes(txtPersonal, rbtTercero.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' True adds the Nuevo, Modificar, Eliminar, Buscar, Imprimir and Cerrar buttons with
    ''' separators, all wired to the same handlers as the menu items; False disposes them by the
    ''' names given here, so any name change must be made in both branches.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With ts
            If Visible Then
                'Agregar tsControl a la barra
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbNuevo"
                    .Text = "Nuevo"
                    .Image = My.Resources.Recursos.nuevo24
                    AddHandler .Click, AddressOf tsmNuevo_Click
                    ts.Items.Add(tsb)
                End With

                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                ts.Items.Add(tsbSep)

                'Agregar tsControl a la barra
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbModificar"
                    .Text = "Modificar"
                    .Image = My.Resources.Recursos.modificar24
                    AddHandler .Click, AddressOf tsmModificar_Click
                    ts.Items.Add(tsb)
                End With
                tsmModificar.Image = My.Resources.Recursos.modificar24

                'Agregar tsControl a la barra
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbEliminar"
                    .Text = "Eliminar"
                    .Image = My.Resources.Recursos.eliminar24
                    AddHandler .Click, AddressOf tsmEliminar_Click
                    ts.Items.Add(tsb)
                End With
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                ts.Items.Add(tsbSep)

                'Agregar tsControl a la barra
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbBuscar"
                    .Text = "Buscar"
                    .Image = My.Resources.Recursos.buscar24
                    ' The Buscar button starts checked to match the current visibility of grp, so
                    ' toggling stays in sync after the form is reactivated.
                    .Checked = grp.Visible
                    AddHandler .Click, AddressOf tsmBuscar_Click
                    ts.Items.Add(tsb)
                End With
                tsmBuscar.Image = My.Resources.Recursos.buscar24

                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                ts.Items.Add(tsbSep)

                'Agregar tsControl a la barra
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbImprimir"
                    .Text = "Imprimir"
                    .Image = My.Resources.Recursos.imprimir24
                    AddHandler .Click, AddressOf tsmImprimir_Click
                    ts.Items.Add(tsb)
                End With
                tsmImprimir.Image = My.Resources.Recursos.imprimir24

                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                ts.Items.Add(tsbSep)

                'Agregar tsControl a la barra
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbCerrar"
                    .Text = "Cerrar"
                    .Image = My.Resources.Recursos.cerrar24
                    AddHandler .Click, AddressOf tsmCerrar_Click
                    ts.Items.Add(tsb)
                End With
                ' tsb ends on the Buscar button, which frm_Resize and tsmBuscar_Click rely on.
                tsb = ts.Items("tsbBuscar")
            Else
                'Desactivar botones de la barra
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

            ' This runs on both branches, so the Salir menu item keeps its image whether the
            ' buttons are added or removed.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' The buttons exist only while this form is active, so another form can build its own set
        ' on the same toolbar.
        VisibleMenu(False)            'desactivar menú
        ts.Visible = False 'Ocultar barra menú
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        VisibleMenu() 'activar menú
        ts.Visible = True
        ' The first activation comes before Shown, whose own check covers it; later activations
        ' re-check select permission here.
        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect() Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure loading the image is ignored, and On Error GoTo 0 then restores normal error
        ' raising for the column setup.
        On Error Resume Next

        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0

        With Me
            'configuracion form limites
            .WindowState = FormWindowState.Maximized
            With dgvNovedadAuxilio
                ' These columns are hidden by name, so they must already be defined in the grid at
                ' load time.
                .Columns("ide_novedad_auxilio").Visible = False
                .Columns("cod_ter").Visible = False
                .Columns("ide_auxilio").Visible = False
                .Columns("ide_periodo").Visible = False

                ' With generation off, later bindings in Buscar_Novedad_Auxilio only fill the
                ' columns already defined and add none for the other fields of the view.
                .AutoGenerateColumns = False
            End With
        End With
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' This is the first permission check; m_blnMostrado is set only after it, so frm_Activated
        ' starts checking on later activations.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect() Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' There is no Handles clause; this handler is attached only to the Cerrar toolbar button in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not f_ActBarraGeneral(f_Permiso("Insertar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoInsert() Then Exit Sub
        ' False tells the shared registration dialog that it is inserting; tsmModificar_Click sets
        ' it to True before opening the same dialog.
        g_blnEditando = False

        ' The grid is refreshed only when the dialog returns OK, by running the normal search
        ' again.
        If frmNovedadAuxilioRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then Call btnBuscar_Click(btnBuscar, New System.EventArgs)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect() Then Me.Close()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0

        With frmNovedadAuxilioRegistro
            'validar permisos usuario
            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoUpdate Then Exit Sub

            ' A novelty whose period is closed (per_cerrado = "S") cannot be edited.
            If dgvNovedadAuxilio.Item("per_cerrado", dgvNovedadAuxilio.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If

            'obtener datos novedad
            Dim ldrw_TerceroNovedadAuxilio = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_auxilio WHERE ide_novedad_auxilio ='" & dgvNovedadAuxilio.Item("ide_novedad_auxilio", dgvNovedadAuxilio.CurrentRow.Index).Value & "'", g_strConexion)

            ' The dialog is filled from a fresh read of the view by ide_novedad_auxilio;
            ' identification, section and the personnel picker are locked so the person and
            ' section of the novelty stay as they are.
            If ldrw_TerceroNovedadAuxilio.Rows.Count > 0 Then
                ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
                .cboSeccion.Enabled = False
                .btnSeleccionarPersonal.Enabled = False

                ' The section and allowance combos are positioned on the stored ids; the next
                ' query reads cboAuxilio.SelectedIndex and depends on that selection.
                f_intEncontrarObjetoLista(.cboSeccion, ldrw_TerceroNovedadAuxilio.Rows(0).Item("ide_seccion"), 0)

                f_intEncontrarObjetoLista(.cboAuxilio, ldrw_TerceroNovedadAuxilio.Rows(0).Item("ide_auxilio"), 0)

                Dim ldtb As DataTable = f_dtDataTable("SELECT * FROM nom_auxilio WHERE ide_auxilio ='" & .cboAuxilio.ItemData(.cboAuxilio.SelectedIndex) & "'", g_strConexion)
                If ldtb.Rows.Count > 0 Then
                    ' A cod_depende above 1 puts the stored value in the percentage box, and 0 or
                    ' 1 puts it in the value box; "N0" formats it with thousands separators and no
                    ' decimals.
                    If ldtb.Rows(0).Item("cod_depende") > 1 Then
                        .txtTotalPorcentajeAuxilio.Text = Format(f_Val(ldrw_TerceroNovedadAuxilio.Rows(0).Item("val_novedad_auxilio")), "N0")
                    Else
                        .txtTotalValorAuxilio.Text = Format(f_Val(ldrw_TerceroNovedadAuxilio.Rows(0).Item("val_novedad_auxilio")), "N0")
                    End If
                End If

                .txtIdentificacion.Text = ldrw_TerceroNovedadAuxilio.Rows(0).Item("nit_ter")
                .txtCodigo.Text = ldrw_TerceroNovedadAuxilio.Rows(0).Item("cod_ter")
                .txtPersonal.Text = ldrw_TerceroNovedadAuxilio.Rows(0).Item("nom_ter")
            End If

            ' This is set just before ShowDialog so the dialog treats the save as an update.
            g_blnEditando = True 'Variable para diferenciar si se edita o ingresa datos
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then Call btnBuscar_Click(btnBuscar, New System.EventArgs) 'Sí DialogResult = Ok, entonces se hizo change a los datos y se requiere volver a cargar los datos
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect() Then Me.Close()
        End With
L0:     Call f_blnError("")
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' The checks run in order: rows exist, delete permission, a confirmation that defaults to
        ' No, then the closed-period check.
        If dgvNovedadAuxilio.RowCount = 0 Then Exit Sub
        'validar permisos usuario
        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoDelete Then Exit Sub
        'Verificación
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        If dgvNovedadAuxilio.Item("per_cerrado", dgvNovedadAuxilio.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        ' The delete runs inside g_Tran so the L0 handler can roll it back when f_blnError reports
        ' an error.
        g_Tran = cn.BeginTransaction()

        f_intSQL("DELETE FROM nom_novedad_auxilio WHERE ide_novedad_auxilio ='" & dgvNovedadAuxilio.Item("ide_novedad_auxilio", dgvNovedadAuxilio.CurrentRow.Index).Value & "'", cn, g_Tran)

        'Aplicar todos los cambios
        g_Tran.Commit()

        ' The row is removed from the grid directly instead of running the search again.
        dgvNovedadAuxilio.Rows.RemoveAt(dgvNovedadAuxilio.CurrentRow.Index)

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect() Then
            Me.Close()
            Exit Sub
        End If
' DeshacerTransaccion runs only when f_blnError returns True.
L0:     If f_blnError("") Then
            'deshacer la transacción en caso de error
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        ' This toggles the search panel and mirrors the new state on the Buscar button before
        ' relaying out.
        grp.Visible = Not grp.Visible
        ' frm_Resize decides the layout from tsb.Checked, so tsb must point at the Buscar toolbar
        ' button before the resize call, as VisibleMenu also leaves it.
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
        txtPersonal.Focus()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_AUXILIO, g_strConexion, dgvNovedadAuxilio), ts, tsmRegistro, dgvNovedadAuxilio).PermisoSelect() Then
            Me.Close()
            Exit Sub
        End If

        'instanciar reporte
        With frmReporteNet
            'cargar reporte
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_auxilio.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

            'cargar formulas
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"

            ' Running m_strSQL again gives the report the same filter as the grid's last search.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))

            'Llenar datos formulario
            .Text = "Novedades en Auxilios"

            'visualizar reporte
            .ShowDialog()
        End With
L0:     Call f_blnError("")
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Salir closes mdinomina rather than just this form.
        mdinomina.Close()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Clearing the periods and unbinding the grid keeps rows from the old section from being
        ' shown under the new one.
        cboPeriodo.Items.Clear()
        dgvNovedadAuxilio.DataSource = Nothing
        dgvNovedadAuxilio.DataMember = ""
        If cboSeccion.SelectedIndex <> -1 Then
            Dim ldtb As DataTable = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & cboSeccion.ItemData & "'", g_strConexion)
            Dim i As Integer
            For i = 0 To ldtb.Rows.Count - 1
                ' Each period is shown as its start and end dates in "dd - MMM - yyyy" format,
                ' while the stored ide_periodo is what the search sends.
                cboPeriodo.Items.Add(New ItemData(Format(ldtb.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(ldtb.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), ldtb.Rows(i).Item("ide_periodo")))
            Next
        End If
    End Sub

    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        ' Changing the period only unbinds the grid; new rows appear when Buscar is pressed.
        dgvNovedadAuxilio.DataSource = Nothing
        dgvNovedadAuxilio.DataMember = ""
    End Sub
End Class
