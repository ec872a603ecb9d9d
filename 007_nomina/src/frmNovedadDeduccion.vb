' Lists payroll deduction entries for one section and pay period, searched by person name or
' identification, and opens a registration dialog to add or change them, deletes them, or prints
' them. The section combo drives the period combo, and either change empties the grid until Buscar
' runs again. m_strSQL holds the last search query, and printing reuses it, so the report matches
' what was searched. Toolbar buttons are added when the form is activated and disposed when it is
' deactivated. After most actions the select permission is checked again, and the form closes if
' that permission is missing.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data.Odbc
Imports nomina.FuncionesGenerales

Public Class frmNovedadDeduccion
  ''' <summary>
  ''' Set to True only in the Shown handler, so Activated skips its permission check on the first
  ''' activation, which comes before Shown and whose check Shown performs itself.
  ''' </summary>
  Dim m_blnMostrado As Boolean
  ''' <summary>
  ''' Last search query built by Buscar_Novedad_Deduccion; the print handler runs the same text
  ''' again as the report's data source.
  ''' </summary>
  Dim m_strSQL As String
  ''' <summary>
  ''' Reassigned for each toolbar button as VisibleMenu builds them; VisibleMenu and tsmBuscar_Click
  ''' leave it on the Buscar button, whose Checked state frm_Resize reads.
  ''' </summary>
  Private WithEvents tsb As ToolStripButton
  Dim tsbSep As ToolStripSeparator

  ''' <summary>
  ''' Sections are loaded here, after InitializeComponent, because cboSeccion must exist before
  ''' items can be added.
  ''' </summary>
  Sub New()

    ' Llamada necesaria para el diseñador.
    InitializeComponent()

    ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    Llenar_Seccion()

  End Sub
  Private Sub Llenar_Seccion()
    On Error GoTo Err_Renamed
    Dim rsSeccion As DataTable
    Dim i As Integer

    ' Sections whose ide_clase_nomina is not 2 are loaded, sorted by name; each item pairs the
    ' display name with ide_seccion, the value later compared in the period and search queries.
    rsSeccion = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
    With Me.cboSeccion
      For i = 0 To rsSeccion.Rows.Count - 1
        .Items.Add(New ItemData(rsSeccion.Rows(i).Item("nom_seccion"), rsSeccion.Rows(i).Item("ide_seccion")))
      Next
    End With

Err_Renamed:
    f_blnError()
  End Sub
  Private Sub Buscar_Novedad_Deduccion()
    ' If neither radio button is checked, no WHERE clause is appended and the query returns every
    ' row of the view.
    m_strSQL = "SELECT * FROM view_nom_tercero_novedad_deduccion "

    If rbtTercero.Checked Then
      ' Single quotes in the search text are doubled so a name such as O'Neil stays inside the SQL
      ' string literal; both branches also filter by the selected section and period and sort by
      ' name.
      m_strSQL += "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' ORDER BY nom_ter"
    ElseIf rbtIdentificacion.Checked Then
      m_strSQL += "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' ORDER BY nom_ter"
    End If
    With dgvNovedadDeduccion
      ' The dataset table is named "c", and DataMember must use the same name or the grid shows
      ' nothing.
      .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", cn)
      .DataMember = "c"
    End With

Err_Renamed:
    f_blnError()
  End Sub
  Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
    On Error GoTo Err_Renamed


    ' Section is defaulted before period because setting its index fires
    ' cboSeccion_SelectedIndexChanged, which refills cboPeriodo; if a combo has no items, setting
    ' index 0 raises an error and control jumps to the handler, skipping the search.
    If cboSeccion.SelectedIndex = -1 Then
      cboSeccion.SelectedIndex = 0
    End If
    If cboPeriodo.SelectedIndex = -1 Then
      cboPeriodo.SelectedIndex = 0
    End If

    Call Buscar_Novedad_Deduccion()

    ' The toolbar is refreshed for the new grid contents; without select permission the form
    ' closes.
    With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion, dgvNovedadDeduccion), ts, tsmRegistro, dgvNovedadDeduccion)
      If Not .PermisoSelect Then
        Me.Close()
      End If
    End With
Err_Renamed:
    f_blnError()
  End Sub
  Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ' The toolbar is hidden before the form is disposed, so its buttons are not left showing.
    ts.Visible = False
    Me.Dispose()
  End Sub

  Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    ' Errors are ignored so layout continues even when tsb is not yet set, as happens before
    ' VisibleMenu first runs.
    On Error Resume Next
    With Me.grp
      .Top = 0
      ' Centers the search panel: with a client width of 1000 and a panel width of 400, Left is
      ' 300.
      .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
      .Visible = False
    End With

    ' Here tsb must point at the Buscar button; VisibleMenu and tsmBuscar_Click set it to that
    ' button.
    If Not tsb.Checked Then
      ' Search panel hidden: the grid fills the whole client area.
      With DirectCast(Me.Controls("dgvNovedadDeduccion"), DataGridView)
        .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
      End With
    Else
      Me.grp.Visible = True
      With DirectCast(Me.Controls("dgvNovedadDeduccion"), DataGridView)
        ' Grid sits 4 pixels below the panel: with a client height of 600 and a panel height of
        ' 80, it starts at 84 and is 516 high.
        .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
      End With
    End If
  End Sub

  Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged
    ' Only the text box that matches the checked search mode stays enabled.
    ActDes(txtPersonal, rbtTercero.Checked)
    ActDes(txtIdentificacion, rbtIdentificacion.Checked)
  End Sub
  ''' <summary>
  ''' Each toolbar button calls the same handler as its menu item. Items are named so the removal
  ''' branch can find and dispose them by name.
  ''' </summary>
  Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
    On Error Resume Next
    With ts
      If Visible Then
        tsb = New ToolStripButton
        tsb.Name = "tsbNuevo"
        tsb.Text = "Nuevo"
        tsb.Image = My.Resources.Recursos.nuevo24
        AddHandler tsb.Click, AddressOf tsmNuevo_Click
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
        ' Buscar's checked state is copied from the panel's visibility, so a panel left open
        ' before deactivation still shows as checked once the buttons are rebuilt.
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
        ' tsb points at Cerrar after the loop, so it is reset to Buscar for frm_Resize.
        tsb = .Items("tsbBuscar")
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
      ' Runs in both branches, after the buttons are added or disposed.
      tsmSalir.Image = My.Resources.Recursos.salir24
    End With
  End Sub
  Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
    ' Removing the buttons here keeps the next Activated from adding a second set.
    Call VisibleMenu(False)
    ts.Visible = False
  End Sub
  Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    Call VisibleMenu(True)
    ts.Visible = True

    ' Before Shown has run, Shown performs this check, so it is skipped here.
    If m_blnMostrado Then
      With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion, dgvNovedadDeduccion), ts, tsmRegistro, dgvNovedadDeduccion)
        If Not .PermisoSelect Then
          Me.Close()
        End If
      End With
    End If

  End Sub
  Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    On Error Resume Next
    ' A missing image is ignored, and On Error GoTo 0 then restores normal error raising for the
    ' rest of Load.
    btnBuscar.Image = My.Resources.Recursos.buscar16
    On Error GoTo 0

    Me.WindowState = FormWindowState.Maximized
    With dgvNovedadDeduccion
      .Columns("ide_novedad_deduccion").Visible = False
      .Columns("cod_ter").Visible = False
      .Columns("ide_deduccion").Visible = False
      .Columns("ide_periodo").Visible = False
      ' Set after the designer columns are configured, so later rebinds keep them and their hidden
      ' state instead of generating new columns.
      .AutoGenerateColumns = False
    End With
  End Sub
  Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
    ' First permission check; the flag set below then turns on the check in Activated.
    With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion, dgvNovedadDeduccion), ts, tsmRegistro, dgvNovedadDeduccion)
      If Not .PermisoSelect Then
        Me.Close()
      End If
    End With
    Me.WindowState = FormWindowState.Maximized
    m_blnMostrado = True
  End Sub

  Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
    Me.Close()
  End Sub
  Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
    With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion), ts, tsmRegistro, dgvNovedadDeduccion)
      If .PermisoInsert Then
        ' Cleared before the dialog opens because the Modificar path sets it to True.
        g_blnEditando = False
        If frmNovedadDeduccionRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
          ' On OK the search runs again so the new entry appears in the grid.
          Call btnBuscar_Click(btnBuscar, New System.EventArgs)
        End If
        With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion), ts, tsmRegistro, dgvNovedadDeduccion)
          If Not .PermisoSelect Then
            Me.Close()
          End If
        End With
      End If
    End With
  End Sub
  Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
    On Error GoTo Err_Renamed
    Dim rsData As DataTable

    With frmNovedadDeduccionRegistro
      With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion), ts, tsmRegistro, dgvNovedadDeduccion)
        ' Exits quietly without update permission; with an empty grid, CurrentRow is Nothing and
        ' the lookups below raise an error that goes to the handler.
        If Not .PermisoUpdate Then Exit Sub
      End With

      ' Entries whose period is closed ("S") cannot be edited.
      If dgvNovedadDeduccion.Item("per_cerrado", dgvNovedadDeduccion.CurrentRow.Index).Value = "S" Then
        MsgBox("La novedad no puede ser modificada, ya se canceló.", vbInformation, g_strApp)
        Exit Sub
      End If

      rsData = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_deduccion WHERE ide_novedad_deduccion ='" & dgvNovedadDeduccion.Item("ide_novedad_deduccion", dgvNovedadDeduccion.CurrentRow.Index).Value & "'", g_strConexion)
      If rsData.Rows.Count > 0 Then
        ' The person and section are locked, so an edit can change only the deduction and its
        ' value.
        ActDes(.txtIdentificacion, False)
        .btnSeleccionarPersonal.Enabled = False
        .cboSeccion.Enabled = False

        ' Selecting the deduction by id must come before the next query, which reads the selected
        ' deduction from cboDeduccion.
        f_intEncontrarObjetoLista(.cboSeccion, rsData.Rows(0).Item("ide_seccion"), 0)
        f_intEncontrarObjetoLista(.cboDeduccion, rsData.Rows(0).Item("ide_deduccion"), 0)

        Dim rsDataTemp As DataTable
        rsDataTemp = SqlS.f_dtDataTable("SELECT * FROM nom_deduccion WHERE ide_deduccion ='" & ItemData(.cboDeduccion, .cboDeduccion.SelectedIndex) & "'", g_strConexion)
        If rsDataTemp.Rows.Count > 0 Then
          ' cod_depende above 1 puts the stored value in the percentage box (for example 2);
          ' otherwise, as with 1, it goes in the value box. N0 shows it with no decimals, for
          ' example 150000 as 150,000 under an English culture.
          If rsDataTemp.Rows(0).Item("cod_depende") > 1 Then
            .txtTotalPorcentajeDeduccion.Text = Format(f_Val(rsData.Rows(0).Item("val_novedad_deduccion")), "N0")
          Else
            .txtTotalValorDeduccion.Text = Format(f_Val(rsData.Rows(0).Item("val_novedad_deduccion")), "N0")
          End If
        End If


        .txtIdentificacion.Text = rsData.Rows(0).Item("nit_ter")
        .txtCodigo.Text = rsData.Rows(0).Item("cod_ter")
        .txtPersonal.Text = rsData.Rows(0).Item("nom_ter")
      End If

      ' Set just before ShowDialog so the dialog opens in edit mode with the fields filled above.
      g_blnEditando = True
      If frmNovedadDeduccionRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
        Call btnBuscar_Click(btnBuscar, New System.EventArgs)
      End If
    End With
    With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion), ts, tsmRegistro, dgvNovedadDeduccion)
      If Not .PermisoSelect Then
        Me.Close()
      End If
    End With

Err_Renamed:
    f_blnError()
  End Sub
  Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
    On Error GoTo Err_Renamed

    ' The checks run in order: empty grid, delete permission, user confirmation (default No), then
    ' closed period; any failure exits before the database is touched.
    If dgvNovedadDeduccion.RowCount = 0 Then Exit Sub

    With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion), ts, tsmRegistro, dgvNovedadDeduccion)
      If Not .PermisoDelete Then Exit Sub
    End With

    If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbYesNo + vbDefaultButton2, g_strApp) = vbNo Then Exit Sub

    If dgvNovedadDeduccion.Item("per_cerrado", dgvNovedadDeduccion.CurrentRow.Index).Value = "S" Then
      MsgBox("La novedad no puede ser eliminada, ya se canceló.", vbInformation, g_strApp)
      Exit Sub
    End If

    ' The delete runs in a transaction; if f_blnError returns True, the handler below rolls it
    ' back.
    g_Tran = cn.BeginTransaction

    SqlS.f_intSQL("DELETE FROM nom_novedad_deduccion WHERE ide_novedad_deduccion ='" & dgvNovedadDeduccion.Item("ide_novedad_deduccion", dgvNovedadDeduccion.CurrentRow.Index).Value & "'", cn, g_Tran)
    g_Tran.Commit()
    ' The row is removed from the grid directly instead of searching again, so the rest of the
    ' list stays as it is.
    dgvNovedadDeduccion.Rows.RemoveAt(dgvNovedadDeduccion.CurrentRow.Index)

    With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion), ts, tsmRegistro, dgvNovedadDeduccion)
      If Not .PermisoSelect Then
        Me.Close()
        Exit Sub
      End If
    End With
Err_Renamed:
    If f_blnError() Then
      Call SqlS.DeshacerTransaccion(g_Tran)
    End If
  End Sub
  Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
    ' Toggles the search panel, keeps Buscar's checked state in step with it, and lays the form
    ' out again at once.
    grp.Visible = Not grp.Visible
    tsb = ts.Items("tsbBuscar")
    tsb.Checked = grp.Visible
    frm_Resize(Me, New System.EventArgs)
    txtPersonal.Focus()
  End Sub
  Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click

    On Error GoTo Err_Renamed
    ' Printing needs select permission; without it the form closes and nothing is printed.
    With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.NOVEDAD_DEDUCCION, g_strConexion, dgvNovedadDeduccion), ts, tsmRegistro, dgvNovedadDeduccion)
      If Not .PermisoSelect Then
        Me.Close()
        Exit Sub
      End If
    End With


    With frmReporteNet
      .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\" & "novedad_deduccion.rpt")
      ' Each header value is wrapped in single quotes so the report formula reads it as a string
      ' literal.
      .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
      .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
      .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & SqlS.f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
      .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(SqlS.f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"

      ' Runs the last search query again, so the report lists the same filter as the last Buscar.
      .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
      .Text = "Novedades en Deducciones"
      .ShowDialog()
    End With

Err_Renamed:
    f_blnError()
  End Sub
  Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
    ' Closes mdinomina rather than only this form.
    mdinomina.Close()
  End Sub
  Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
    ' Periods and grid are cleared first, so stale periods from the previous section cannot be
    ' picked.
    cboPeriodo.Items.Clear()
    Dim rsData As DataTable

    dgvNovedadDeduccion.DataSource = Nothing
    dgvNovedadDeduccion.DataMember = ""

    If cboSeccion.SelectedIndex <> -1 Then
      ' Only periods of the selected section that start in the year g_intAñoTrabajo are listed;
      ' each one shows its start and end dates, for example "01 - Jan - 2020 - 31 - Jan - 2020"
      ' under an English culture.
      rsData = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' and YEAR(per_desde)='" & g_intAñoTrabajo & "'", g_strConexion)

      For i As Integer = 0 To rsData.Rows.Count - 1
        cboPeriodo.Items.Add(New ItemData(Format(rsData.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(rsData.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), rsData.Rows(i).Item("ide_periodo")))
      Next

    End If
  End Sub

  Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
    ' Clears the grid so results from the previous period are not shown until Buscar runs again.
    dgvNovedadDeduccion.DataSource = Nothing
    dgvNovedadDeduccion.DataMember = ""
  End Sub
End Class
