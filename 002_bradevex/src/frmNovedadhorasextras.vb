' Lists overtime-pay records of personnel for a chosen section and pay period, and lets the user
' add, edit, delete and print them. The constructor fills the section combo. Choosing a section
' reloads the period combo, and choosing either clears the grid. Buscar builds m_strSQL from the
' active radio-button filter and binds the grid, and printing reuses that same query, so the
' report shows the last search. Each activation adds this form's buttons to the shared
' Variables.ts strip and each deactivation disposes them. After most actions, permissions are
' checked through f_ActBarraGeneral, and the form closes when select permission is missing.
Imports CrystalDecisions.CrystalReports.Engine
Imports SySObjects.SQLs
Imports SySObjects.SQLI
Public Class frmNovedadhorasextras
    ''' <summary>
    ''' Set only in frm_Shown. Until then, frm_Activated skips its permission check, because
    ''' frm_Shown performs that check itself.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the last query built by Buscar_Novedad_Bonificacion, which tsmImprimir_Click passes to
    ''' the report, so printing depends on a prior search having set it.
    ''' </summary>
    Private m_strSQL As String
    'Barra de herramientas
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator


    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Llenar_Seccion()
    End Sub


    ''' <summary>
    ''' Each item pairs the section name shown to the user with its ide_seccion, which
    ''' ItemData(cboSeccion) reads back later. L0 follows the loop, so f_blnError runs on both the
    ''' normal path and the error path.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo L0
        Dim i, f As Integer
        Dim rsDatos As DataTable
        ' The number 2 is concatenated inside quotes, so the filter compares ide_clase_nomina
        ' against the text '2'.
        rsDatos = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        ' With no rows f is -1, and the loop body never runs.
        f = rsDatos.Rows.Count - 1

        For i = 0 To f
            cboSeccion.Items.Add(New ItemData(CStr(rsDatos.Rows(i).Item("nom_seccion")), CStr(rsDatos.Rows(i).Item("ide_seccion"))))
        Next
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Filters by name when rbtTercero is checked, or by identification number when
    ''' rbtIdentificacion is checked. Single quotes are doubled, so typing O'Neil searches for
    ''' O''Neil. If neither radio button is checked, no WHERE clause is appended.
    ''' </summary>
    Private Sub Buscar_Novedad_Bonificacion()
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_horasextras "
        If rbtTercero.Checked Then
            m_strSQL = m_strSQL & "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            m_strSQL = m_strSQL & "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If

        With dgvNovedadBonificacion
            ' The DataSet table is named "c", and DataMember must use the same name for the grid
            ' to show its rows.
            .DataSource = f_dsDataSet(m_strSQL, "c", Variables.cn, Nothing)
            .DataMember = "c"
        End With
        ' This method has no On Error of its own, so errors raised here go to the caller's handler
        ' in btnBuscar_Click.
        f_blnError()
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        ' Falls back to the first entry so ItemData reads a real item. Setting the section index
        ' fires cboSeccion_SelectedIndexChanged, which refills the periods, so the period default
        ' must come after it. An empty combo raises an error, which goes to L0.
        If (cboSeccion.SelectedIndex = -1) Then cboSeccion.SelectedIndex = 0
        If (cboPeriodo.SelectedIndex = -1) Then cboPeriodo.SelectedIndex = 0

        Buscar_Novedad_Bonificacion()
        ' Permissions are re-evaluated after each search, and the form closes if select permission
        ' is missing.
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not (.PermisoSelect) Then
                Me.Close()
            End If
        End With
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Hides the shared toolbar so this form's buttons are not left showing after it closes.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Centres grp at the top and hides it. The grid fills the whole client area unless the Buscar
    ''' button is checked; then it sits 4 px below grp. For example, with client height 600 and grp
    ''' height 100, the grid gets top 104 and height 496. Errors are ignored, so resizing never
    ''' raises.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With grp
            .Top = 0
            ' Dividing with / gives a Double, which is converted to Integer when assigned to Left.
            .Left = ((Me.ClientRectangle.Width / 2) - (.Width / 2))
            .Visible = False
        End With

        If (tsb.Checked = False) Then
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
    ''' Passes each text box with the Checked state of its own radio button, so only the field used
    ''' by the current filter is active.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtIdentificacion.CheckedChanged, rbtTercero.CheckedChanged
        ActDes(txtPersonal, rbtTercero.Checked)
        ActDes(txtIdentificacion, rbtIdentificacion.Checked)

    End Sub
    ''' <summary>
    ''' With True, adds the Nuevo, Eliminar, Buscar, Imprimir and Cerrar buttons, with separators,
    ''' to the shared strip. Each button is wired to the same handler as its menu item. With False,
    ''' the items are looked up by name and disposed. On Error Resume Next lets each step continue
    ''' if an earlier one fails.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With Variables.ts
            If Visible Then
                'Nuevo
                tsb = New Windows.Forms.ToolStripButton()
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                'Separador
                tsbSep = New Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'Modificar
                tsmModificar.Image = My.Resources.Recursos.modificar24
                'Eliminar
                tsb = New Windows.Forms.ToolStripButton()
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24
                'Separador
                tsbSep = New Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                'Buscar
                tsb = New Windows.Forms.ToolStripButton()
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' The Buscar button's checked state starts out matching whether the filter panel
                ' is visible.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24
                'Separador
                tsbSep = New Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                'Imprimir
                tsb = New Windows.Forms.ToolStripButton()
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recursos.imprimir24
                'Separador
                tsbSep = New Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                'Cerrar
                tsb = New Windows.Forms.ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' Points tsb back at the Buscar button, because frm_Resize reads tsb.Checked.
                tsb = .Items.Item("tsbBuscar")
            Else
                ' Disposing a ToolStripItem takes it out of its owner's Items collection, so the
                ' strip is left without this form's buttons.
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
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    ''' <summary>
    ''' Paired with frm_Activated, so the shared strip only carries this form's buttons while the
    ''' form is active.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        Variables.ts.Visible = False
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        VisibleMenu()
        Variables.ts.Visible = True
        ' On the first activation m_blnMostrado is still False, and frm_Shown performs the check
        ' instead.
        If (m_blnMostrado = True) Then
            With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
                If Not (.PermisoSelect) Then
                    Me.Close()
                End If
            End With
        End If
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing image is ignored. On Error GoTo 0 then restores normal errors, so a wrong
        ' column name below still raises.
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0

        With Me
            .WindowState = FormWindowState.Maximized
            With dgvNovedadBonificacion
                ' Hides the id columns that other handlers read through
                ' dgvNovedadBonificacion.Item but the user does not need to see.
                .Columns("ide_novedad_horasextras").Visible = False
                .Columns("cod_ter").Visible = False
                .Columns("ide_horasextras").Visible = False
                .Columns("ide_periodo").Visible = False
                ' Keeps the designer's columns and stops later bindings from adding columns for
                ' every field of the view.
                .AutoGenerateColumns = False
            End With
        End With
    End Sub

    ''' <summary>
    ''' Performs the first permission check, then marks the form as shown so later activations
    ''' repeat the check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not (.PermisoSelect) Then
                Me.Close()
            End If
        End With
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub


    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        With f_ActBarraGeneral(f_Permiso("Insertar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not (.PermisoInsert) Then
                Exit Sub
            End If
        End With
        ' Cleared before opening the registration dialog. tsmModificar_Click sets it to True
        ' instead.
        g_blnEditando = False
        With frmNovedadhorasextrasRegistro
            ' A search is rerun only when the dialog returns OK, which refreshes the grid with the
            ' new record.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then btnBuscar_Click(btnBuscar, New EventArgs)
        End With

        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not (.PermisoSelect) Then
                Me.Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Requires update permission and refuses records whose per_cerrado is "S". It reloads the
    ''' selected record by id and prefills the registration dialog, with identification, personnel
    ''' selection and section disabled so only the amount can change.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim rsDatos, rsHoras As DataTable
        With frmNovedadhorasextrasRegistro
            With f_ActBarraGeneral(f_Permiso("actualizar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
                If Not (.PermisoUpdate) Then
                    Exit Sub
                End If
            End With

            ' When the grid is empty, CurrentRow is Nothing and this line raises an error, which
            ' goes to L0.
            If (dgvNovedadBonificacion.Item("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S") Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If

            ' Reloads the record from the view by its ide_novedad_horasextras, instead of trusting
            ' the values in the grid row.
            rsHoras = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_horasextras WHERE ide_novedad_horasextras ='" & dgvNovedadBonificacion.Item("ide_novedad_horasextras", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", g_strConexion)

            With frmNovedadhorasextrasRegistro
                If (rsHoras.Rows.Count > 0) Then
                    ActDes(.txtIdentificacion, False)
                    With .btnSeleccionarPersonal
                        .Enabled = False
                    End With
                    With .cboSeccion
                        .Enabled = False
                    End With

                    f_intEncontrarObjetoLista(.cboSeccion, CStr(rsHoras.Rows(0).Item("ide_seccion")), 0)

                    ' The next query uses cboBonificacion's current selection, so it depends on
                    ' this call having matched the stored ide_horasextras.
                    f_intEncontrarObjetoLista(.cboBonificacion, CStr(rsHoras.Rows(0).Item("ide_horasextras")), 0)

                    rsDatos = f_dtDataTable("SELECT * FROM nom_horasextras WHERE ide_horasextras ='" & ItemData(.cboBonificacion, .cboBonificacion.SelectedIndex) & "'", g_strConexion)
                    If (rsDatos.Rows.Count > 0) Then
                        ' A cod_depende above 1 fills the percentage field from por_horasextras;
                        ' otherwise the value field is filled from val_novedad_horasextras. For
                        ' example, cod_depende 2 fills the percentage field. "N0" gives group
                        ' separators and no decimals, so 15000 shows as 15,000 in an English
                        ' culture.
                        If (rsDatos.Rows(0).Item("cod_depende") > 1) Then 'Evaluación para saber si la bonificación sobre que otra se calcula
                            .txtTotalPorcentajeBonificacion.Text = Format(f_Val(rsHoras.Rows(0).Item("por_horasextras")), "N0")
                        Else
                            .txtTotalValorBonificacion.Text = Format(f_Val(rsHoras.Rows(0).Item("val_novedad_horasextras")), "N0")
                        End If

                    End If

                    .txtIdentificacion.Text = rsHoras.Rows(0).Item("nit_ter")
                    .txtCodigo.Text = rsHoras.Rows(0).Item("cod_ter")
                    .txtPersonal.Text = rsHoras.Rows(0).Item("nom_ter")

                End If
            End With

            ' Set right before ShowDialog so the dialog opens in edit mode, after its fields have
            ' been filled.
            g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then btnBuscar_Click(btnBuscar, New EventArgs)
        End With
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not (.PermisoSelect) Then
                Me.Close()
            End If
        End With
L0:
        f_blnError()

    End Sub

    ''' <summary>
    ''' An empty grid exits early. The user confirms with No as the default button, and
    ''' closed-period records are refused. Only after these checks does the delete run inside a
    ''' transaction.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0

        If (dgvNovedadBonificacion.RowCount = 0) Then Exit Sub

        With f_ActBarraGeneral(f_Permiso("delete", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not (.PermisoDelete) Then
                Exit Sub
            End If
        End With

        ' MsgBoxStyle.DefaultButton2 makes No the default, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If
        If (dgvNovedadBonificacion.Item("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S") Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        g_Tran = cn.BeginTransaction()
        f_intSQL("DELETE FROM nom_novedad_horasextras WHERE ide_novedad_horasextras ='" & dgvNovedadBonificacion.Item("ide_novedad_horasextras", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed locally after the commit, so no new search is needed to update the
        ' grid.
        dgvNovedadBonificacion.Rows.RemoveAt(dgvNovedadBonificacion.CurrentRow.Index)

        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not (.PermisoSelect) Then
                Me.Close()
                Exit Sub
            End If
        End With

' L0 is also reached after a successful commit. g_Tran goes to DeshacerTransaccion only when
' f_blnError returns True.
L0:
        If (f_blnError()) Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click

        grp.Visible = Not grp.Visible
        ' Points tsb at the Buscar button, since frm_Resize reads tsb.Checked.
        tsb = ts.Items.Item("tsbBuscar")
        tsb.Checked = grp.Visible
        ' Calling frm_Resize directly applies the new layout at once, without waiting for a resize
        ' event.
        frm_Resize(Me, New EventArgs)

        txtPersonal.Focus()
    End Sub

    ''' <summary>
    ''' Permissions are checked first. The report file is loaded from the Reportes folder beside the
    ''' executable, and the grid's last query is used as its data source.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0

        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not (.PermisoSelect) Then
                Me.Close()
                Exit Sub
            End If
        End With

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_bonificacion.rpt")
            ' Wrapping each value in single quotes turns it into a string literal in the Crystal
            ' formula; without them, the text would be read as a formula expression.
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            ' The entity data is upper-cased before it goes into the report's informacion field.
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Bonificaciones"
            .ShowDialog()

        End With
L0:
        f_blnError()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes bradevex.mdinomina rather than only this form.
        bradevex.mdinomina.Close()
    End Sub
    ''' <summary>
    ''' Clears the periods and the grid so results for a different section are not left on screen,
    ''' then loads the periods of the chosen section. Each item shows the start and end dates in "dd
    ''' - MMM - yyyy" form and carries ide_periodo as its value.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        cboPeriodo.Items.Clear()
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
        If (cboSeccion.SelectedIndex <> -1) Then
            Dim i As Integer
            Dim rsDatos As DataTable
            rsDatos = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
            For i = 0 To (rsDatos.Rows.Count - 1)
                cboPeriodo.Items.Add(New ItemData(Format(rsDatos.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(rsDatos.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), CStr(rsDatos.Rows(i).Item("ide_periodo"))))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Clears the grid so it never shows results for a period other than the selected one; a new
    ''' search is needed to fill it.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
    End Sub

End Class
