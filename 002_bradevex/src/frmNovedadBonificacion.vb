' Windows form that lists bonus novelties from view_nom_tercero_novedad_bonificacion for one
' payroll section and pay period, and lets the user add, edit, delete and print them. The
' constructor fills the section list. Picking a section reloads its periods and clears the grid.
' The search button builds m_strSQL and binds the grid, and printing later reuses that same query.
' On activation the form adds its buttons to the shared toolbar ts and removes them on
' deactivation. Before each action it checks the user's permission through f_Permiso and
' f_ActBarraGeneral, and it closes itself when Select permission is denied.
Imports SySObjects.SqlFunctions
Imports SySObjects.Funciones_generales

Public Class frmNovedadBonificacion
    ''' <summary>
    ''' Set only in frm_Shown, so frm_Activated repeats the Select permission check only on
    ''' activations after the form has been shown, not on the first one that precedes Shown.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Last query built by a search; tsmImprimir_Click feeds it to the report, so the printout
    ''' covers the same rows the last search bound to the grid.
    ''' </summary>
    Private m_strSQL As String

    ''' <summary>
    ''' Points at whichever toolbar button was created last; once VisibleMenu and tsmBuscar_Click
    ''' have run it is the search toggle, whose Checked state frm_Resize reads to lay out the form.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Public Sub New()
        InitializeComponent()
        Llenar_Seccion()
    End Sub

    ''' <summary>
    ''' Fills cboSeccion with ItemData pairs of section name and section id. The success path also
    ''' falls through into EH, so f_blnError runs on every call, not only after an error.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo EH
        Dim dts As DataTable
        Dim intA As Integer

        ' Sections whose ide_clase_nomina equals 2 are left out, and ordering by name keeps the
        ' combo alphabetical.
        dts = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        For intA = 0 To dts.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(CStr(dts.Rows(intA)("nom_seccion")), CStr(dts.Rows(intA)("ide_seccion"))))
        Next
EH:
        If f_blnError() Then
        End If
    End Sub
    ''' <summary>
    ''' If neither radio button is checked, no WHERE clause is appended and the whole view is
    ''' queried. Single quotes in the typed text are doubled so that the text stays inside its SQL
    ''' literal. The section and period ids come from the selected combo items.
    ''' </summary>
    Private Sub Buscar_Novedad_Bonificacion()
        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_bonificacion "

        If rbtTercero.Checked = True Then
            m_strSQL &= "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked = True Then
            m_strSQL &= "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If

        With dgvNovedadBonificacion
            ' The result is loaded as a DataSet table named "c" on connection cn, and DataMember
            ' then picks that table for display.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn)
            .DataMember = "c"
        End With
        If f_blnError() Then
        End If
    End Sub


    ''' <summary>
    ''' The order of the two defaults matters. When no section is selected, the period list is
    ''' empty; setting cboSeccion to 0 fires cboSeccion_SelectedIndexChanged, which fills
    ''' cboPeriodo, and only then can period 0 be selected. If that section has no periods, the
    ''' assignment raises and control jumps to EH.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo EH
        'documento sin seleccionar fecha, se establecer el primer rango
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If
        If cboPeriodo.SelectedIndex = -1 Then
            cboPeriodo.SelectedIndex = 0
        End If

        Buscar_Novedad_Bonificacion()
        ' After the grid is rebound, the toolbar is refreshed for Select permission, and the form
        ' closes when that permission is denied.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, Me.dgvNovedadBonificacion, Me.dgvNovedadBonificacion), ts, tsmRegistro, Me.dgvNovedadBonificacion).PermisoSelect = False Then Me.Close()
EH:
        If f_blnError() Then
        End If
    End Sub

    ''' <summary>
    ''' The toolbar is shared with other forms, so it is hidden here rather than left showing this
    ''' form's state.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Centers the search group at the top, then sizes the grid: it fills the client area when the
    ''' search toggle is unchecked, and otherwise sits 4 px below the group. Example: an 800x600
    ''' client area with a 300x80 group gives grp.Left = 250, grid Top = 84 and grid height 516.
    ''' Errors here are swallowed.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With grp
            .Top = 0
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With

        If tsb.Checked = False Then
            With dgvNovedadBonificacion
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
            Exit Sub
        End If
        grp.Visible = True
        With dgvNovedadBonificacion
            .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
        End With
    End Sub

    ''' <summary>
    ''' Exactly one search box is meant to be active: each box is passed together with whether its
    ''' own radio button is checked.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles rbtIdentificacion.CheckedChanged, rbtTercero.CheckedChanged
        ActDes(txtPersonal, rbtTercero.Checked)
        ActDes(txtIdentificacion, rbtIdentificacion.Checked)
    End Sub

    ''' <summary>
    ''' Adds this form's buttons to the shared toolbar and wires them to the same handlers as the
    ''' menu items; with False it disposes them again by name. Errors are ignored, so a missing item
    ''' does not stop the rest.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        Dim tso As ToolStrip

        On Error Resume Next

        tso = ts

        If Visible = True Then
            'PONER ICONOS O PULSADORES
            tsb = New ToolStripButton
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = My.Resources.Recursos.nuevo24
            AddHandler tsb.Click, AddressOf tsmNuevo_Click
            'ADD
            tso.Items.Add(tsb)


            tsmNuevo.Image = My.Resources.Recursos.nuevo24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep1"
            tso.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = My.Resources.Recursos.modificar24
            AddHandler tsb.Click, AddressOf tsmModificar_Click
            'ADD
            tso.Items.Add(tsb)


            tsmModificar.Image = My.Resources.Recursos.modificar24

            tsb = New ToolStripButton
            tsb.Name = "tsbEliminar"
            tsb.Text = "Eliminar"
            tsb.Image = My.Resources.Recursos.eliminar24
            AddHandler tsb.Click, AddressOf tsmEliminar_Click
            'ADD
            tso.Items.Add(tsb)

            tsmEliminar.Image = My.Resources.Recursos.eliminar24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep2"
            tso.Items.Add(tsbSep)


            tsb = New ToolStripButton
            tsb.Name = "tsbBuscar"
            tsb.Text = "Buscar"
            tsb.Image = My.Resources.Recursos.buscar24
            ' Mirrors the search group's visibility, so the toggle keeps its state when the form
            ' is reactivated and its buttons are rebuilt.
            tsb.Checked = grp.Visible
            AddHandler tsb.Click, AddressOf tsmBuscar_Click
            'ADD
            tso.Items.Add(tsb)

            tsmBuscar.Image = My.Resources.Recursos.buscar24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep3"
            tso.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbImprimir"
            tsb.Text = "Imprimir"
            tsb.Image = My.Resources.Recursos.imprimir24
            AddHandler tsb.Click, AddressOf tsmImprimir_Click
            'ADD
            tso.Items.Add(tsb)

            tsmImprimir.Image = My.Resources.Recursos.imprimir24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep4"
            tso.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = My.Resources.Recursos.cerrar24
            AddHandler tsb.Click, AddressOf tsmCerrar_Click
            'ADD
            tso.Items.Add(tsb)

            ' tsb is left on the search button, whose Checked state frm_Resize reads.
            tsb = CType(tso.Items("tsbBuscar"), ToolStripButton)


        Else
            tso.Items("tsbNuevo").Dispose()
            tso.Items("tsbSep1").Dispose()
            tso.Items("tsbModificar").Dispose()
            tso.Items("tsbEliminar").Dispose()
            tso.Items("tsbSep2").Dispose()
            tso.Items("tsbBuscar").Dispose()
            tso.Items("tsbSep3").Dispose()
            tso.Items("tsbImprimir").Dispose()
            tso.Items("tsbSep4").Dispose()
            tso.Items("tsbCerrar").Dispose()
            tso.Items("tsbSep5").Dispose()
        End If

        ' Runs in both branches, so the exit menu item always carries its icon.
        tsmSalir.Image = My.Resources.Recursos.salir24

    End Sub
    ''' <summary>
    ''' Takes this form's buttons off the shared toolbar so that another active form can put its own
    ''' there.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        ts.Visible = False
    End Sub
    ''' <summary>
    ''' Rebuilds the toolbar on every activation. The permission check waits for m_blnMostrado
    ''' because frm_Shown does the first check.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        VisibleMenu()
        ts.Visible = True
        If m_blnMostrado = True Then
            'PERMISO SELECCIONAR
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, Me.dgvNovedadBonificacion, Me.dgvNovedadBonificacion), ts, tsmRegistro, Me.dgvNovedadBonificacion).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A failure to load the button image is ignored, and On Error GoTo 0 then restores normal
    ''' error handling. The id columns are only hidden; edit and delete still read
    ''' ide_novedad_bonificacion from the grid.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0

        With Me
            .WindowState = FormWindowState.Maximized
            With dgvNovedadBonificacion
                .Columns("ide_novedad_bonificacion").Visible = False
                .Columns("cod_ter").Visible = False
                .Columns("ide_bonificacion").Visible = False
                .Columns("ide_periodo").Visible = False
                .AutoGenerateColumns = False
            End With
        End With
    End Sub
    ''' <summary>
    ''' First Select permission check. Once m_blnMostrado is set, later activations repeat the
    ''' check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'PERMISO SELECCIONAR
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, Me.dgvNovedadBonificacion, Me.dgvNovedadBonificacion), ts, tsmRegistro, Me.dgvNovedadBonificacion).PermisoSelect = False Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Needs Insert permission. g_blnEditando is cleared before the dialog opens, whereas
    ''' tsmModificar_Click sets it, and an OK result re-runs the search so the new record shows up.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.NOVEDAD_BONIFICACION, g_strConexion, Me.dgvNovedadBonificacion), ts, tsmRegistro, Me.dgvNovedadBonificacion).PermisoInsert = False Then
            Exit Sub
        End If

        g_blnEditando = False

        With frmNovedadBonificacionRegistro
            If .ShowDialog = DialogResult.OK Then
                Me.btnBuscar_Click(Me.btnBuscar, New System.EventArgs)
            End If
        End With

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, Me.dgvNovedadBonificacion), ts, tsmRegistro, Me.dgvNovedadBonificacion).PermisoSelect = False Then Me.Close()
    End Sub
    ''' <summary>
    ''' Needs Update permission and refuses rows whose per_cerrado is "S". It reloads the row from
    ''' the view by id, fills the registration dialog with it, and locks the person and section
    ''' fields so that only the bonus data can change. With an empty grid CurrentRow is Nothing, the
    ''' lookup raises, and control goes to EH.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo EH
        Dim dtsNovedad_Bonificacion As DataTable
        Dim dtsBonificacion As DataTable

        With frmNovedadBonificacionRegistro
            If f_ActBarraGeneral(f_Permiso("actualizar", Variables.NOVEDAD_BONIFICACION, g_strConexion, Me.dgvNovedadBonificacion), ts, tsmRegistro, Me.dgvNovedadBonificacion).PermisoUpdate = False Then
                Exit Sub
            End If

            If Me.dgvNovedadBonificacion.Item("per_cerrado", Me.dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
                MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
            dtsNovedad_Bonificacion = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_bonificacion WHERE ide_novedad_bonificacion ='" & Me.dgvNovedadBonificacion.Item("ide_novedad_bonificacion", Me.dgvNovedadBonificacion.CurrentRow.Index).Value & "'", g_strConexion)

            If dtsNovedad_Bonificacion.Rows.Count > 0 Then
                ActDes(.txtIdentificacion, False)
                .btnSeleccionarPersonal.Enabled = False
                .cboSeccion.Enabled = False
                f_intEncontrarObjetoLista(.cboSeccion, CStr(dtsNovedad_Bonificacion.Rows(0)("ide_seccion")))
                f_intEncontrarObjetoLista(.cboBonificacion, CStr(dtsNovedad_Bonificacion.Rows(0)("ide_bonificacion")))
                ' This lookup reads cboBonificacion.SelectedIndex, so it depends on the preceding
                ' call having selected the stored bonus.
                dtsBonificacion = f_dtDataTable("SELECT * FROM nom_bonificacion WHERE ide_bonificacion ='" & ItemData(.cboBonificacion, .cboBonificacion.SelectedIndex) & "'", g_strConexion)
                If dtsBonificacion.Rows.Count > 0 Then
                    ' A cod_depende greater than 1 puts the stored value in the percentage box and
                    ' any other value puts it in the amount box. Example: cod_depende 2 with a
                    ' value of 15 shows "15" as a percentage. "N0" drops decimals and uses the
                    ' current culture's group separators.
                    If dtsBonificacion.Rows(0)("cod_depende") > 1 Then
                        .txtTotalPorcentajeBonificacion.Text = Format(f_Val(dtsNovedad_Bonificacion.Rows(0)("val_novedad_bonificacion")), "N0")
                    Else
                        .txtTotalValorBonificacion.Text = Format(f_Val(dtsNovedad_Bonificacion.Rows(0)("val_novedad_bonificacion")), "N0")
                    End If
                End If
                .txtIdentificacion.Text = CStr(dtsNovedad_Bonificacion.Rows(0)("nit_ter"))
                .txtCodigo.Text = CStr(dtsNovedad_Bonificacion.Rows(0)("cod_ter"))
                .txtPersonal.Text = CStr(dtsNovedad_Bonificacion.Rows(0)("nom_ter"))
            End If
            ' Set after the fields are filled and before ShowDialog, so the dialog opens in edit
            ' mode with the data already loaded.
            g_blnEditando = True
            If .ShowDialog = DialogResult.OK Then
                Me.btnBuscar_Click(Me.btnBuscar, New System.EventArgs)
            End If
        End With
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, Me.dgvNovedadBonificacion), ts, tsmRegistro, Me.dgvNovedadBonificacion).PermisoSelect = False Then Me.Close()
EH:
        If f_blnError() Then
        End If
    End Sub
    ''' <summary>
    ''' The steps run in this order: empty grid, Delete permission, a confirmation whose default
    ''' answer is No (DefaultButton2), and the closed-period check. Only then is the record deleted
    ''' inside a transaction. If any step raises, EH rolls back g_Tran through DeshacerTransaccion.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles tsmEliminar.Click
        On Error GoTo EH

        If dgvNovedadBonificacion.RowCount = 0 Then Exit Sub
        If f_ActBarraGeneral(f_Permiso("delete", Variables.NOVEDAD_BONIFICACION, g_strConexion, Me.dgvNovedadBonificacion), ts, tsmRegistro, Me.dgvNovedadBonificacion).PermisoDelete = False Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", _
          MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or _
          MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        If Me.dgvNovedadBonificacion.Item("per_cerrado", Me.dgvNovedadBonificacion.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        g_Tran = cn.BeginTransaction
        ' The key comes from the hidden ide_novedad_bonificacion column of the current row.
        f_intSQL("DELETE FROM nom_novedad_bonificacion WHERE ide_novedad_bonificacion ='" & Me.dgvNovedadBonificacion.Item("ide_novedad_bonificacion", Me.dgvNovedadBonificacion.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed from the grid directly, so the view stays in step without another
        ' query.
        Me.dgvNovedadBonificacion.Rows.RemoveAt(Me.dgvNovedadBonificacion.CurrentRow.Index)

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, Me.dgvNovedadBonificacion), ts, tsmRegistro, Me.dgvNovedadBonificacion).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
EH:
        If f_blnError() Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    ''' <summary>
    ''' Toggles the search group and fetches the toolbar button again by name, because tsb may point
    ''' at another button. It then re-runs the layout and puts focus on the name box.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        Me.grp.Visible = Not Me.grp.Visible
        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        tsb.Checked = Me.grp.Visible
        frm_Resize(Me, New System.EventArgs)
        Me.txtPersonal.Focus()

    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo EH
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.NOVEDAD_BONIFICACION, g_strConexion, Me.dgvNovedadBonificacion), ts, tsmRegistro, Me.dgvNovedadBonificacion).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
        With frmReporteNet
            ' The report file is read from a Reportes folder under the application directory. Each
            ' formula field is given a value wrapped in single quotes, so the report treats it as
            ' a string literal.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\novedad_bonificacion.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"
            ' Re-runs the last search query rather than reading the grid, so rows deleted since
            ' that search are left out.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Bonificaciones"
            .ShowDialog()
        End With
EH:
        If f_blnError() Then
        End If
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Changing the section clears the periods and unbinds the grid, so the old section's rows
    ''' never stay visible. Each period is listed as its start and end dates in "dd - MMM - yyyy"
    ''' form, with month names taken from the current culture.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim intA As Integer
        Dim dts As DataTable
        Me.cboPeriodo.Items.Clear()
        Me.dgvNovedadBonificacion.DataSource = Nothing
        Me.dgvNovedadBonificacion.DataMember = ""
        If cboSeccion.SelectedIndex <> -1 Then
            dts = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(Me.cboSeccion) & "'", g_strConexion)
            For intA = 0 To dts.Rows.Count - 1
                Me.cboPeriodo.Items.Add(New ItemData(Format(dts.Rows(intA)("per_desde"), "dd - MMM - yyyy") & " - " & Format(dts.Rows(intA)("per_hasta"), "dd - MMM - yyyy"), CStr(dts.Rows(intA)("ide_periodo"))))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Unbinds the grid so it shows nothing for the new period until the user searches again.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        Me.dgvNovedadBonificacion.DataSource = Nothing
        Me.dgvNovedadBonificacion.DataMember = ""
    End Sub
End Class
