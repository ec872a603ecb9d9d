''' <summary>
''' A Windows Forms screen that lists employer health contribution rows for the current year and the
''' chosen section in a grid, and adds, edits or deletes them through the
''' frmAportePatronalSaludRegistro dialog. While the form is active it puts its own buttons on the
''' shared toolbar ts, and it removes them when it loses focus. Most actions first get a clsPermiso
''' from SqlS.f_Permiso and pass it to f_ActBarraGeneral to refresh the toolbar. They then stop, or
''' close the form, when the needed permission is missing. Llenar_Aporte_Patronal reloads the grid
''' whenever the section changes or a dialog returns OK. m_blnMostrado holds back the permission
''' checks in Activated until Shown has run once.
''' </summary>
Public Class frmAportePatronalSalud
  ''' <summary>
  ''' Set True only at the end of frm_Shown. Until then frm_Activated skips its permission check,
  ''' because Shown does the first one.
  ''' </summary>
  Private m_blnMostrado As Boolean
  Private m_strSQL As String
  ''' <summary>
  ''' Used only as the RecordSelectionFormula of the printed report in tsmImprimir_Click.
  ''' </summary>
  Private m_strReporte As String
  ''' <summary>
  ''' Reused for every toolbar button created in VisibleMenu. Each button gets its handler through
  ''' AddHandler, so it keeps that handler after tsb points to the next button.
  ''' </summary>
  Private WithEvents tsb As ToolStripButton
  Private tsbSep As ToolStripSeparator

  Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
    '// Inhabilitar menu principal.
    ts.Visible = False
    ' Disposes the buttons this form added, so another form can fill the shared toolbar with its
    ' own.
    VisibleMenu(False)
  End Sub
  Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    Dim clsPer As clsPermiso

    '--------------------------------------------------------------------------------------------------------------------------
    '// Activar menu principal.
    ts.Visible = True
    VisibleMenu()

    '// Activar menu formulario
    If m_blnMostrado = True Then
      ' Runs only after the form has been shown once, so permissions are checked again each time
      ' the user returns to this form.
      clsPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, Me.dgvAportePatronal)
      clsPer = SqlS.f_ActBarraGeneral(clsPer, ts, tsmRegistro, dgvAportePatronal)
      If clsPer.PermisoSelect = False Then Me.Close()
    End If
  End Sub
  ''' <summary>
  ''' Binds the grid to the rows whose year is g_intAño and whose section is the selected one, then
  ''' checks select permission again. L0 is reached on both the normal path and the error path, so
  ''' pg.f_blnError runs every time.
  ''' </summary>
  Private Sub Llenar_Aporte_Patronal()
    Dim clsPer As clsPermiso

    On Error GoTo L0
    '--------------------------------------------------------------------------------------------------------------------------
    If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
    ' Clearing the source first makes the grid drop its old binding before the new dataset is
    ' attached.
    dgvAportePatronal.DataSource = Nothing
    With dgvAportePatronal
      ' The year and the section key from pg.ItemData are joined into the SQL text as quoted
      ' literals.
      .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_aporte_patronal_salud WHERE año_patronal_salud ='" & g_intAño & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", "nom_aporte_patronal", cn, Nothing)
      ' Must match the table name "nom_aporte_patronal" given to f_dsDataSet, or the grid binds to
      ' nothing.
      .DataMember = "nom_aporte_patronal"
      .Refresh()
    End With
    clsPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, Me.dgvAportePatronal)
    clsPer = SqlS.f_ActBarraGeneral(clsPer, ts, tsmRegistro, dgvAportePatronal)
    If clsPer.PermisoSelect = False Then Me.Close()

L0:
    pg.f_blnError()

  End Sub

  ''' <summary>
  ''' True creates Nuevo, a separator, Modificar, Eliminar, a separator and Cerrar. False disposes
  ''' buttons by name, including names this method never creates, such as tsbBuscar and tsbSep2. A
  ''' missing name gives Nothing, and Dispose on Nothing throws. On Error Resume Next skips that
  ''' error and moves to the next line.
  ''' </summary>
  Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
    On Error Resume Next

    With ts

      If Visible = True Then

        '// Opciones subregistro menu.
        tsb = New ToolStripButton
        ' Each toolbar button reuses the handler of the matching menu item, and the menu item gets
        ' the same icon.
        tsb.Name = "tsbNuevo" : tsb.Text = "Nuevo" : tsb.Image = My.Resources.Recursos.nuevo24 : AddHandler tsb.Click, AddressOf tsmNuevo_Click
        .Items.Add(tsb) : tsmNuevo.Image = My.Resources.Recursos.nuevo24

        tsbSep = New ToolStripSeparator
        tsbSep.Name = "tsbSep1"
        .Items.Add(tsbSep)

        tsb = New ToolStripButton
        tsb.Name = "tsbModificar" : tsb.Text = "Modificar" : tsb.Image = My.Resources.Recursos.modificar24 : AddHandler tsb.Click, AddressOf tsmModificar_Click
        .Items.Add(tsb) : tsmModificar.Image = My.Resources.Recursos.modificar24

        tsb = New ToolStripButton
        tsb.Name = "tsbEliminar" : tsb.Text = "Eliminar" : tsb.Image = My.Resources.Recursos.eliminar24 : AddHandler tsb.Click, AddressOf tsmEliminar_Click
        .Items.Add(tsb) : tsmEliminar.Image = My.Resources.Recursos.eliminar24

        tsbSep = New ToolStripSeparator
        tsbSep.Name = "tsbSep4"
        .Items.Add(tsbSep)

        tsb = New ToolStripButton
        tsb.Name = "tsbCerrar" : tsb.Text = "Cerrar" : tsb.Image = My.Resources.Recursos.cerrar24 : AddHandler tsb.Click, AddressOf tsmCerrar_Click
        .Items.Add(tsb)

      Else

        '// Opciones subregistro menu.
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
      ' Runs in both branches, so the exit item keeps its icon either way.
      tsmSalir.Image = My.Resources.Recursos.salir24
    End With
  End Sub

  Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    '--------------------------------------------------------------------------------------------------------------------------
    With dgvAportePatronal
      ' These columns must exist in the designer, or the lookup throws. Turning off
      ' AutoGenerateColumns keeps later bindings to the designer columns only.
      .Columns.Item("ide_patronal_salud").Visible = False
      .Columns.Item("año_patronal_salud").Visible = False
      .AutoGenerateColumns = False
    End With
  End Sub
  Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
    '--------------------------------------------------------------------------------------------------------------------------
    Dim clsPer As clsPermiso
    ' This is the first permission check. If it closes the form, the next lines still run on the
    ' closing form.
    clsPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, Me.dgvAportePatronal)
    clsPer = SqlS.f_ActBarraGeneral(clsPer, ts, tsmRegistro, dgvAportePatronal)
    If clsPer.PermisoSelect = False Then Me.Close()
    Me.WindowState = FormWindowState.Maximized
    ' Set last, so frm_Activated, which fires before Shown, does not repeat the check above.
    m_blnMostrado = True
  End Sub
  Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ts.Visible = False
    ' Hides the shared toolbar and releases the form, so a later use builds a fresh instance.
    Me.Dispose()
  End Sub

  Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
    Dim clsPer As clsPermiso

    clsPer = SqlS.f_Permiso("Insertar", Variables.APORTE_PATRONAL, g_strConexion, Me.dgvAportePatronal)
    clsPer = SqlS.f_ActBarraGeneral(clsPer, ts, tsmRegistro, dgvAportePatronal)
    ' Stops here without opening the dialog when insert permission is missing.
    If clsPer.PermisoInsert = False Then Exit Sub

    ' False here and True in tsmModificar_Click, so the dialog opens in add mode for a new record.
    Variables.g_blnEditando = False
    With frmAportePatronalSaludRegistro
      If .ShowDialog() = Windows.Forms.DialogResult.OK Then
        Llenar_Aporte_Patronal()
      End If

    End With
    clsPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, Me.dgvAportePatronal)
    clsPer = SqlS.f_ActBarraGeneral(clsPer, ts, tsmRegistro, dgvAportePatronal)
    If clsPer.PermisoSelect = False Then Me.Close()

  End Sub

  Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
    Dim clsPer As clsPermiso
    Dim dtbAportePatronal As DataTable
    Dim n As Integer

    On Error GoTo L0

    With frmAportePatronalSaludRegistro
      '--------------------------------------------------------------------------------------------------------------------------

      clsPer = SqlS.f_Permiso("actualizar", Variables.APORTE_PATRONAL, g_strConexion, Me.dgvAportePatronal)
      clsPer = SqlS.f_ActBarraGeneral(clsPer, ts, tsmRegistro, dgvAportePatronal)
      If clsPer.PermisoUpdate = False Then Exit Sub


      ' Reads the full record from the view by the id of the current grid row. On an empty grid,
      ' CurrentRow is Nothing, so this throws and control jumps to L0.
      dtbAportePatronal = SqlS.f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_salud WHERE ide_patronal_salud ='" & dgvAportePatronal.Item("ide_patronal_salud", dgvAportePatronal.CurrentRow.Index).Value & "'", g_strConexion)

      If dtbAportePatronal.Rows.Count > 0 Then
        pg.f_intEncontrarObjetoLista(.cboSeccion, dtbAportePatronal.Rows(0).Item("nom_seccion"))
        .cboEntidad.Text = dtbAportePatronal.Rows(0).Item("nom_tercero")
        ' N4 keeps four decimals, so 8.5 becomes "8.5000". N0 on the next line rounds to a whole
        ' number with digit grouping, so 1234567.6 becomes "1,234,568" under a comma-grouping
        ' culture.
        .txtPorcentajeAporte.Text = Format(dtbAportePatronal.Rows(0).Item("por_patronal_salud"), "N4")
        .txtValorAporte.Text = Format(dtbAportePatronal.Rows(0).Item("val_patronal_salud"), "N0")
        .txtCodigoPresupuesto.Text = dtbAportePatronal.Rows(0).Item("cod_cuenta_presupuesto")
        .txtCuentaPresupuesto.Text = dtbAportePatronal.Rows(0).Item("nom_cuenta_presupuesto")
        .txtCodigoDebitoCausacion.Text = dtbAportePatronal.Rows(0).Item("cod_cuenta_debito_causacion")
        .txtCuentaDebitoCausacion.Text = dtbAportePatronal.Rows(0).Item("nom_cuenta_debito_causacion")
        .txtCodigoCreditoCausacion.Text = dtbAportePatronal.Rows(0).Item("cod_cuenta_credito_causacion")
        .txtCuentaCreditoCausacion.Text = dtbAportePatronal.Rows(0).Item("nom_cuenta_credito_causacion")
        .txtCodigoBancoPago.Text = dtbAportePatronal.Rows(0).Item("cod_cuenta_banco_pago")
        .txtCuentaBancoPago.Text = dtbAportePatronal.Rows(0).Item("nom_cuenta_banco_pago")

        'Determinamos la posición del Indicador para el combo dependencia.
        For n = 0 To .cboDepende.Items.Count - 1
          ' Finds the combo index whose item data equals cod_depende. If nothing matches, the
          ' selection stays as it was.
          If dtbAportePatronal.Rows(0).Item("cod_depende") = pg.ItemData(.cboDepende, n) Then
            .cboDepende.SelectedIndex = n
            Exit For
          End If
        Next
        ' Entity and dependency are locked in edit mode, so only the other fields can change.
        .cboEntidad.Enabled = False
        .cboDepende.Enabled = False

      End If

      Variables.g_blnEditando = True
      If .ShowDialog() = Windows.Forms.DialogResult.OK Then
        Llenar_Aporte_Patronal()
      End If

    End With
    ' Reloads even when the dialog was cancelled, so an OK result loads the grid twice.
    Llenar_Aporte_Patronal()

    clsPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, Me.dgvAportePatronal)
    clsPer = SqlS.f_ActBarraGeneral(clsPer, ts, tsmRegistro, dgvAportePatronal)
    If clsPer.PermisoSelect = False Then Me.Close()

L0:
    pg.f_blnError()


  End Sub

  Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
    Dim clsPer As clsPermiso

    On Error GoTo L0
    ' An empty grid has no current row to delete.
    If dgvAportePatronal.RowCount = 0 Then Exit Sub

    clsPer = SqlS.f_Permiso("delete", Variables.APORTE_PATRONAL, g_strConexion, Me.dgvAportePatronal)
    clsPer = SqlS.f_ActBarraGeneral(clsPer, ts, tsmRegistro, dgvAportePatronal)
    If clsPer.PermisoDelete = False Then Exit Sub

    With Me.dgvAportePatronal

      ' DefaultButton2 makes No the default, so pressing Enter does not delete.
      If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Variables.g_strApp) = MsgBoxResult.No Then Exit Sub

      Variables.g_Tran = cn.BeginTransaction

      ' The delete runs inside g_Tran on cn. If it fails, control jumps to L0 before the commit.
      SqlS.f_intSQL("DELETE FROM nom_aporte_patronal_salud WHERE ide_patronal_salud ='" & .Item("ide_patronal_salud", .CurrentRow.Index).Value & "'", cn, Variables.g_Tran)

      Variables.g_Tran.Commit()

      ' Removes only the grid row instead of reloading, so the other rows keep their current
      ' state.
      dgvAportePatronal.Rows.RemoveAt(dgvAportePatronal.CurrentRow.Index)

      clsPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, Me.dgvAportePatronal)
      clsPer = SqlS.f_ActBarraGeneral(clsPer, ts, tsmRegistro, dgvAportePatronal)
      If clsPer.PermisoSelect = False Then Me.Close() : Exit Sub

    End With


L0:
    ' Rolls back g_Tran when f_blnError returns True. The early Exit Sub paths above never reach
    ' this line.
    If pg.f_blnError Then SqlS.DeshacerTransaccion(Variables.g_Tran)


  End Sub

  Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
    '---------------------------------------------------------------------------------------------------------
    mdiNomina.Close()
  End Sub
  ''' <summary>
  ''' Wired through AddHandler to the tsbCerrar toolbar button.
  ''' </summary>
  Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    '---------------------------------------------------------------------------------------------------------
    Me.Close()
  End Sub
  Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim clsPer As clsPermiso

    clsPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, Me.dgvAportePatronal)
    clsPer = SqlS.f_ActBarraGeneral(clsPer, ts, tsmRegistro, dgvAportePatronal)
    If clsPer.PermisoSelect = False Then Me.Close() : Exit Sub

    '--------------------------------------------------------------------------------------------------------------
    On Error GoTo L0
    Dim rpt As frmReporteNet
    rpt = frmReporteNet
    ' Loads APORTE_PATRONAL.rpt from the Reportes folder under the application directory, filters
    ' it with m_strReporte, and shows it modally in the default frmReporteNet instance.
    rpt.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_PATRONAL.rpt")
    rpt.g_Reporte.RecordSelectionFormula = m_strReporte

    '//---------------------------------------------------------------------------------------------------------------
    Dim DD As CrystalDecisions.CrystalReports.Engine.DataDefinition
    '//---------------------------------------------------------------------------------------------------------------
    DD = rpt.g_Reporte.DataDefinition
    DD = Nothing
    rpt.Text = "Auxulios"
    rpt.ShowDialog()
    rpt = Nothing

L0:
    '---------------------------------------------------------------------------------------------------------------------------
    Dim strError As String : strError = ""
    pg.f_blnError(strError)
    '---------------------------------------------------------------------------------------------------------------------------
  End Sub
  ''' <summary>
  ''' Fills cboSeccion from nom_nomina_seccion, showing nom_seccion and keying by ide_seccion,
  ''' before Load hides the grid columns.
  ''' </summary>
  Public Sub New()
    '// Llamada necesaria para el Diseñador Windows Forms.
    InitializeComponent()

    '// Agregue cualquier inicialización después de la llamada a InitializeComponent().
    SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
  End Sub

  Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
    ' Every change of section reloads the grid for that section.
    Llenar_Aporte_Patronal()
  End Sub
End Class
