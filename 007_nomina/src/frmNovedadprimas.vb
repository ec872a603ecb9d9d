' Lists prima novelties (bonus entries) for one payroll section and period, and lets the user add,
' edit, delete and print them through a grid. The constructor loads the sections. Choosing a
' section loads its periods. A search builds a query in m_strSQL and binds its result to the grid,
' and printing feeds that same query to a report. Activated and Deactivate add and remove the
' form's buttons on ts. After each action the select permission is checked again, and the form
' closes when that permission is missing.
Imports SySObjects

Public Class frmNovedadprimas
    ''' <summary>
    ''' Set to True only at the end of frm_Shown, so frm_Activated runs its permission check only
    ''' after Shown has run its own first check.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the query from the last search. tsmImprimir_Click reuses it, so the report covers
    ''' exactly the rows that search returned.
    ''' </summary>
    Private m_strSQL As String
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Llenar_Seccion()
    End Sub

    Private Sub Llenar_Seccion()
        On Error GoTo L0
        ' CStr(2) yields "2", so sections whose ide_clase_nomina is 2 are left out. Ordering by
        ' nom_seccion gives the combo alphabetical order.
        Dim dt As DataTable = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & CStr(2) & "' ORDER BY nom_seccion", g_strConexion)
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            ' Each entry is built from the section name and its ide_seccion.
            cboSeccion.Items.Add(New ItemData(dt.Rows(i).Item("nom_seccion"), dt.Rows(i).Item("ide_seccion")))
        Next
' A normal finish also falls through into L0, so f_blnError is called on every path, with an empty
' NomSub.
L0:
        Dim NomSub As String = ""
        f_blnError(NomSub)
    End Sub


    ''' <summary>
    ''' The WHERE clause depends on which radio button is checked. Single quotes are doubled, so
    ''' typing O'Neil becomes LIKE '%O''Neil%'. If neither radio is checked, the view is queried
    ''' with no filter at all.
    ''' </summary>
    Private Sub Buscar_Novedad_Bonificacion()
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_primas "
        If rbtTercero.Checked = True Then
            m_strSQL &= "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & pg.ItemData(cboPeriodo) & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked = True Then
            m_strSQL &= "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & pg.ItemData(cboPeriodo) & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If
        With dgvNovedadBonificacion
            ' The dataset table is named "c", and DataMember must use that same name for the grid
            ' to show it.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
        Dim NomSub As String = ""
        f_blnError(NomSub)
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        ' Setting cboSeccion's index raises cboSeccion_SelectedIndexChanged, which clears and
        ' refills cboPeriodo. That is why the period default is applied afterwards, on the freshly
        ' loaded list. If a combo is empty, setting index 0 raises an error that jumps to L0.
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If
        If cboPeriodo.SelectedIndex = -1 Then
            cboPeriodo.SelectedIndex = 0
        End If
        Buscar_Novedad_Bonificacion()

        ' Checks the select permission again after the search, and closes the form when it is
        ' denied.
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoSelect Then
                Me.Close()
            End If
        End With
L0:
        Dim NomSub As String = ""
        f_blnError(NomSub)
    End Sub


    ''' <summary>
    ''' ts is hidden when the form closes, and the form is then disposed.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Centres grp horizontally; a client width of 1000 and a grp width of 400 give Left = 300.
    ''' Errors are skipped here; tsb is Nothing until VisibleMenu has run.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With grp
            .Top = 0
            .Left = CInt((Me.ClientRectangle.Width / 2) - (.Width / 2))
            .Visible = False
        End With
        ' When the Buscar button is unchecked, the grid fills the whole client area. Otherwise grp
        ' is shown and the grid starts 4 pixels below it.
        If tsb.Checked = False Then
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
    ''' Both radio buttons share this handler. Each text box gets its own radio's Checked state, so
    ''' only the field for the chosen search mode is switched on.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtIdentificacion.CheckedChanged, rbtTercero.CheckedChanged
        ActDes(txtPersonal, rbtTercero.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub


    ''' <summary>
    ''' Used as a scratch reference while buttons are created. It ends up pointing at the Buscar
    ''' button, whose Checked state frm_Resize and tsmBuscar_Click read.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Passing True creates the buttons and separators. Passing False disposes them by name, so
    ''' those names must match the ones used at creation. Under On Error Resume Next, a name that is
    ''' not found just moves on to the next line.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' The buttons reuse the menu handlers, so a toolbar click behaves exactly like the
                ' matching menu item.
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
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
                ' The new Buscar button takes grp's current visibility, so its checked state
                ' survives each deactivate and reactivate cycle.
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
                ' Points tsb back at the Buscar button after the loop of creations, because later
                ' code reads tsb.Checked.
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
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    ''' <summary>
    ''' Removing the buttons here pairs with recreating them in frm_Activated. Without this step,
    ''' every activation would add another set.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        ts.Visible = False
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        VisibleMenu(True)
        ts.Visible = True
        ' Skipped on the first activation, because frm_Shown performs that first check itself.
        If m_blnMostrado Then
            With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
                If Not .PermisoSelect Then
                    Me.Close()
                End If
            End With
        End If
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        ' Error handling is reset after the image load, so a failure in the rest of Load is not
        ' silently skipped.
        On Error GoTo 0

        Me.WindowState = FormWindowState.Maximized

        With dgvNovedadBonificacion
            ' Id columns stay hidden from the user, but their values remain readable by name in
            ' the edit and delete handlers.
            .Columns("ide_novedad_primas").Visible = False
            .Columns("cod_ter").Visible = False
            .Columns("ide_primas").Visible = False
            .Columns("ide_periodo").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoSelect Then
                Me.Close()
            End If
        End With
        Me.WindowState = FormWindowState.Maximized
        ' From here on, frm_Activated repeats the permission check every time the form is
        ' reactivated.
        m_blnMostrado = True
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        With f_ActBarraGeneral(f_Permiso("Insertar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If .PermisoInsert Then
                ' g_blnEditando False opens frmNovedadprimasRegistro for a new record. After OK,
                ' the search runs again to refresh the grid.
                g_blnEditando = False
                If frmNovedadprimasRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
                    btnBuscar_Click(btnBuscar, New System.EventArgs)
                End If

                With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
                    If Not .PermisoSelect Then
                        Me.Close()
                    End If
                End With
            End If
        End With
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        With frmNovedadprimasRegistro
            With f_ActBarraGeneral(f_Permiso("actualizar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
                If Not .PermisoUpdate Then
                    Exit Sub
                End If
            End With

            ' A per_cerrado value of "S" blocks editing. Otherwise the full row is reloaded from
            ' the view by ide_novedad_primas.
            If Not dgvNovedadBonificacion.Item("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
                Dim dt As DataTable = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_primas WHERE ide_novedad_primas ='" & dgvNovedadBonificacion.Item("ide_novedad_primas", dgvNovedadBonificacion.CurrentRow.Index).Value & "'", g_strConexion)
                Dim dtBon As DataTable
                If dt.Rows.Count > 0 Then

                    ' The identification, the person picker and the section are locked, so an edit
                    ' can change only the bonus data.
                    ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
                    .btnSeleccionarPersonal.Enabled = False
                    .cboSeccion.Enabled = False

                    f_intEncontrarObjetoLista(.cboSeccion, dt.Rows(0).Item("ide_seccion"), 0)
                    f_intEncontrarObjetoLista(.cboBonificacion, dt.Rows(0).Item("ide_primas"), 0)
                    ' Reads the bonus definition for the item just selected in cboBonificacion. A
                    ' cod_depende above 1 (for example 2) fills the percentage box from
                    ' por_primas; 1 or lower fills the value box from val_novedad_primas. Both are
                    ' formatted with no decimals.
                    dtBon = f_dtDataTable("SELECT * FROM nom_primas WHERE ide_primas ='" & pg.ItemData(.cboBonificacion, .cboBonificacion.SelectedIndex) & "'", g_strConexion)
                    If dtBon.Rows.Count > 0 Then
                        If dtBon.Rows(0).Item("cod_depende") > 1 Then
                            .txtTotalPorcentajeBonificacion.Text = Format(f_Val(dt.Rows(0).Item("por_primas")), "N0")
                        Else
                            .txtTotalValorBonificacion.Text = Format(f_Val(dt.Rows(0).Item("val_novedad_primas")), "N0")
                        End If
                    End If
                    .txtIdentificacion.Text = dt.Rows(0).Item("nit_ter")
                    .txtCodigo.Text = dt.Rows(0).Item("cod_ter")
                    .txtPersonal.Text = dt.Rows(0).Item("nom_ter")
                End If
                ' Edit mode is set even when the view returned no row, in which case the dialog
                ' opens with the fields left as they were.
                g_blnEditando = True
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    btnBuscar_Click(btnBuscar, New System.EventArgs)
                End If
            Else
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoSelect Then
                Me.Close()
            End If
        End With
L0:
        Dim NomSub As String = ""
        f_blnError(NomSub)
    End Sub


    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' Nothing can be deleted from an empty grid, so the handler exits before any permission or
        ' confirmation step.
        If Me.dgvNovedadBonificacion.RowCount = 0 Then
            Exit Sub
        End If
        With f_ActBarraGeneral(f_Permiso("delete", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoDelete Then
                Exit Sub
            End If
        End With


        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + vbYesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        If Not dgvNovedadBonificacion.Item("per_cerrado", dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
            ' The delete runs inside g_Tran. If an error reaches L0 and f_blnError returns True,
            ' g_Tran is passed to DeshacerTransaccion.
            g_Tran = cn.BeginTransaction
            f_intSQL("DELETE FROM nom_novedad_primas WHERE ide_novedad_primas ='" & Me.dgvNovedadBonificacion.Item("ide_novedad_primas", Me.dgvNovedadBonificacion.CurrentRow.Index).Value & "'", cn, g_Tran)
            g_Tran.Commit()
            ' Removes the row locally instead of running the search again.
            dgvNovedadBonificacion.Rows.RemoveAt(dgvNovedadBonificacion.CurrentRow.Index)
            With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
                If Not .PermisoSelect Then
                    Me.Close()
                    Exit Sub
                End If
            End With
        Else
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
L0:
        Dim NomSub As String = ""
        If f_blnError(NomSub) Then
            DeshacerTransaccion(g_Tran)
        End If

    End Sub

    ''' <summary>
    ''' Toggles the search panel and keeps the Buscar button's check in step with it. It then calls
    ''' frm_Resize to lay out the grid again and moves focus to the name box.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
        txtPersonal.Focus()
    End Sub


    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, dgvNovedadBonificacion), ts, tsmRegistro, dgvNovedadBonificacion)
            If Not .PermisoSelect Then
                Me.Close()
                Exit Sub
            End If
        End With
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_bonificacion.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Each header value is wrapped in single quotes, so the Crystal formula field receives
            ' it as a string literal.
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"
            ' Runs m_strSQL again, so the report matches the last search rather than any later
            ' change to the filters.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Bonificaciones"
            .ShowDialog()
        End With
L0:
        Dim NomSub As String = ""
        f_blnError(NomSub)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina, not just this form.
        mdinomina.Close()
    End Sub
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Clearing the periods and unbinding the grid prevents results from another section from
        ' staying on screen.
        Me.cboPeriodo.Items.Clear()
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""

        If cboSeccion.SelectedIndex <> -1 Then
            Dim dt As DataTable = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "'", g_strConexion)
            Dim r As Integer
            For r = 0 To dt.Rows.Count - 1
                ' Each entry shows the period as "dd - MMM - yyyy - dd - MMM - yyyy", from
                ' per_desde to per_hasta, and is built with ide_periodo.
                Me.cboPeriodo.Items.Add(New ItemData(Format(dt.Rows(r).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dt.Rows(r).Item("per_hasta"), "dd - MMM - yyyy"), dt.Rows(r).Item("ide_periodo")))
            Next
        End If
    End Sub

    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        ' Changing the period unbinds the grid, so the user must search again to see its rows.
        dgvNovedadBonificacion.DataSource = Nothing
        dgvNovedadBonificacion.DataMember = ""
    End Sub
    Private Sub dgvNovedadBonificacion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNovedadBonificacion.CellContentClick

    End Sub
End Class
