' Lets the user pick one of several issue-order reports, collect filters from a tabbed set of
' controls, check them, and show the chosen report on the view view_alm_orden_egreso in
' frmReporteNet as a modal dialog. Each report radio button sets which tab pages are enabled.
' f_blnDatosCorrectos and f_strDonde both read filters only from enabled pages, so the three must
' stay in step when pages or filters change. Code text boxes look up their names on each text
' change, and validation treats an empty name box as proof that the code was not found.
' btnAceptar_Click checks permission first, then validates, then dispatches to one report method.
Imports SySObjects

Public Class frmOrdenEgresoImprimir
  Public Sub New()
    MyBase.New()
    InitializeComponent()
    ' The value member cod_tipo_egreso is what f_strDonde later reads back through pg.ItemData to
    ' filter by movement type.
    SqlS.LlenarObjeto("alm_orden_egreso_tipo", "nom_tipo_egreso", "cod_tipo_egreso", "", "", cboTipoMovimiento, g_strConexion, -1)
    ' Each group shows as "code -> name" while its item data keeps the bare cod_grupo. f_strDonde
    ' and the subgroup loader both read that item data.
    SqlS.LlenarObjeto("alm_grupo", "cod_grupo + ' -> ' + nom_grupo", "cod_grupo", "", "nom_grupo", cboGrupo, g_strConexion, -1)
    ' The blank first item lets cboGrupo.Text be empty. f_strDonde then adds no group condition,
    ' and f_blnDatosCorrectos rejects it when chkGrupo is checked.
    cboGrupo.Items.Insert(0, New ItemData("", ""))
  End Sub

  Private Sub chkNumOrden_CheckedChanged(sender As Object, e As EventArgs) Handles chkNumOrden.CheckedChanged
    ' Both ends of the order-number range follow the one checkbox through ActDes, matching
    ' f_strDonde, which needs both txtDesde and txtHasta when chkNumOrden is checked.
    ActDes(txtDesde, chkNumOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    ActDes(txtHasta, chkNumOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
  End Sub

  Private Sub chkFechaOrden_CheckedChanged(sender As Object, e As EventArgs) Handles chkFechaOrden.CheckedChanged
    ' The two date boxes are switched together because f_strDonde always builds the BETWEEN
    ' condition from both of them.
    ActDes(mskFechaDesde, chkFechaOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    ActDes(mskFechaHasta, chkFechaOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
  End Sub

  Private Sub chkArticulo_CheckedChanged(sender As Object, e As EventArgs) Handles chkArticulo.CheckedChanged
    ActDes(txtCodigoArticulo, chkArticulo.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    ' The picker button is tied to the same check state as the code box, so an article can be
    ' picked only when the article filter is on.
    btnSeleccionarArticulo.Enabled = (chkArticulo.CheckState = CheckState.Checked)
  End Sub

  Private Sub chkTodosProveedores_CheckedChanged(sender As Object, e As EventArgs) Handles chkTodosProveedores.CheckedChanged
    ' The logic is inverted here: the identification box and picker are active only while "all" is
    ' unchecked, which is exactly when f_strDonde filters by nit_ter.
    ActDes(txtIdentificacionTercero, chkTodosProveedores.CheckState = CheckState.Unchecked, Nothing, "Vacio", "Vacio")
    btnSeleccionarTercero.Enabled = (chkTodosProveedores.CheckState = CheckState.Unchecked)
  End Sub

  Private Sub mskFechaHasta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles mskFechaHasta.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then
      ' Pressing Enter on the last date field moves to the next tab page and focuses the article
      ' checkbox. The keyboard path assumes the article page follows the order page.
      tbc.SelectedIndex = tbc.SelectedIndex + 1
      chkArticulo.Focus()
    End If
  End Sub

  Private Sub txtCodigoArticulo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoArticulo.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then
      ' An empty name means BuscarArticulo found no match, so Enter sends focus to the picker
      ' instead of moving on.
      If txtArticulo.Text = "" Then
        btnSeleccionarArticulo.Focus()
      Else
        tbc.SelectedIndex = tbc.SelectedIndex + 1
        chkTodosProveedores.Focus()
      End If
    End If
  End Sub

  Private Sub txtIdentificacionTercero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdentificacionTercero.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then
      ' The same pattern applies to providers: an unresolved identification sends focus to the
      ' picker, and a resolved one goes straight to the accept button.
      If txtTercero.Text = "" Then
        btnSeleccionarTercero.Focus()
      Else
        btnAceptar.Focus()
      End If
    End If
  End Sub

  Private Sub txtCodigoArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoArticulo.TextChanged
    ' The name is cleared before each lookup so a name from an earlier code never stays on screen.
    ' The lookup then runs on every keystroke.
    txtArticulo.Text = ""
    If txtCodigoArticulo.Text <> "" Then
      BuscarArticulo()
    End If
  End Sub
  Private Sub BuscarArticulo()
    ' Both normal completion and any runtime error reach L0, where f_blnError is called. An error
    ' therefore leaves txtArticulo as it was cleared by the caller.
    On Error GoTo L0
    Dim Dta As DataTable
    ' Single quotes in the code are doubled to stay inside the SQL literal. For example, A'1
    ' becomes 'A''1'.
    Dta = SqlS.f_dtDataTable("SELECT * FROM view_alm_articulo WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'", g_strConexion)
    If Dta.Rows.Count > 0 Then
      ' Only the first row is used. An empty txtArticulo after this call is what
      ' f_blnDatosCorrectos reads as "article not registered".
      txtArticulo.Text = Dta.Rows(0).Item("nom_articulo")
    Else
      txtArticulo.Text = ""
    End If
L0:
    f_blnError("")
  End Sub


  Private Sub txtIdentificacionTercero_TextChanged(sender As Object, e As EventArgs) Handles txtIdentificacionTercero.TextChanged
    txtTercero.Text = ""
    If txtIdentificacionTercero.Text <> "" Then
      BuscarTercero()
    End If
  End Sub
  Public Sub BuscarTercero()
    On Error GoTo L0
    Dim Dta As DataTable
    Dta = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'", g_strConexion)
    If Dta.Rows.Count > 0 Then
      ' Every asterisk is stripped from nom_ter before display, so a stored name like *ACME* shows
      ' as ACME.
      txtTercero.Text = Replace(Dta.Rows(0).Item("nom_ter"), "*", "")
    Else
      txtTercero.Text = ""
    End If
L0:
    f_blnError("")
  End Sub

  Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
    ' A user without select permission on mdlVariable.ORDEN_COMPRA has the form closed rather than
    ' only the click refused.
    If SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion).PermisoSelect = False Then Me.Close() : Exit Sub
    ' Validation must pass first because the report methods and f_strDonde call CDate on the date
    ' boxes, and IsDate in f_blnDatosCorrectos is what guards those conversions.
    If f_blnDatosCorrectos() = False Then Exit Sub
    ' Exactly one branch runs, for the first checked radio button. If none is checked, the click
    ' does nothing after validation.
    If rbtOrdenEgreso.Checked Then
      OrdenEgreso()
    ElseIf rbtResumen.Checked Then
      OrdenEgresoResumen()
    ElseIf rbtResumenProveedor.Checked Then
      OrdenEgresoProveedor()
    ElseIf rbtResumenArticulo.Checked Then
      OrdenEgresoArticulo()
    ElseIf rbtResumenTipoMovimiento.Checked Then
      OrdenEgresoTipoMovimiento()
    ElseIf rbtGrupoSubgrupo.Checked Then
      OrdenEgresoResumenGrupoSubgrupo()
    End If
  End Sub

  Private Sub OrdenEgresoResumenGrupoSubgrupo()
    ' frmReporteNet is used through the form's default instance. Setting frm to Nothing at the end
    ' only clears this local reference.
    Dim frm As frmReporteNet = frmReporteNet
    Cursor.Current = Cursors.WaitCursor
    frm.Text = "Resumen orden de egreso por grupo/subgrupo"
    ' chkDetalles chooses between the detailed and the summary group/subgroup layout. The rest of
    ' the setup is shared.
    If chkDetalles.CheckState = CheckState.Checked Then
      frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\orden_egreso_grupo_subgrupo_detalles.rpt")
    Else
      frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\orden_egreso_grupo_subgrupo.rpt")
    End If
    ' Formula values are wrapped in single quotes so the report receives them as string literals.
    frm.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"

    If chkFechaOrden.CheckState = CheckState.Checked Then
      ' Unlike the other reports, this one gets separate "desde" and "hasta" fields in dd/MM/yyyy,
      ' and no Departamento field.
      frm.g_Reporte.DataDefinition.FormulaFields("desde").Text = "'" & Format(CDate(mskFechaDesde.Text), "dd/MM/yyyy") & "'"
      frm.g_Reporte.DataDefinition.FormulaFields("hasta").Text = "'" & Format(CDate(mskFechaHasta.Text), "dd/MM/yyyy") & "'"
    End If
    ' The whole view is loaded with only the WHERE clause from f_strDonde. Any grouping or totals
    ' come from the .rpt layout.
    frm.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_egreso " & f_strDonde(), g_strConexion))
    Cursor.Current = Cursors.WaitCursor
    frm.ShowDialog()
    frm = Nothing
  End Sub

  Private Sub OrdenEgreso()
    Dim frm As frmReporteNet = frmReporteNet
    Cursor.Current = Cursors.WaitCursor
    frm.Text = "Orden de Egreso"
    ' The detailed order report gets no range captions. Only the SQL filter reflects the order and
    ' date choices.
    frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Egreso.rpt")
    frm.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
    frm.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_egreso " & f_strDonde(), g_strConexion))
    Cursor.Current = Cursors.WaitCursor
    frm.ShowDialog()
    frm = Nothing
  End Sub

  Private Sub OrdenEgresoTipoMovimiento()
    Dim frm As frmReporteNet = frmReporteNet
    Cursor.Current = Cursors.WaitCursor
    frm.Text = "Resumen orden de egreso por tipo de movimiento"
    frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Egreso_Tipo_Movimiento.rpt")
    frm.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
    If chkNumOrden.CheckState = CheckState.Checked Then
      ' The caption uses the raw text of both boxes, while the SQL uses Val. For input 10 and 20
      ' the header reads Desde: 10 Hasta: 20.
      frm.g_Reporte.DataDefinition.FormulaFields("orden_egreso").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
    End If

    If chkFechaOrden.CheckState = CheckState.Checked Then
      frm.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
    End If
    frm.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_egreso " & f_strDonde(), g_strConexion))
    Cursor.Current = Cursors.WaitCursor
    frm.ShowDialog()
    frm = Nothing
  End Sub

  Private Sub OrdenEgresoArticulo()
    Dim frm As frmReporteNet = frmReporteNet
    Cursor.Current = Cursors.WaitCursor
    frm.Text = "Resumen orden de egreso por artículo"
    ' This setup matches OrdenEgresoResumen except for the title and layout file. A change to the
    ' formula fields likely belongs in both.
    frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Egreso_Articulo.rpt")
    frm.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
    If chkNumOrden.CheckState = CheckState.Checked Then
      frm.g_Reporte.DataDefinition.FormulaFields("orden_egreso").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
    End If

    If chkFechaOrden.CheckState = CheckState.Checked Then
      frm.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
    End If
    frm.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_egreso " & f_strDonde(), g_strConexion))
    Cursor.Current = Cursors.WaitCursor
    frm.ShowDialog()
    frm = Nothing
  End Sub

  Private Sub OrdenEgresoResumen()
    Dim frm As frmReporteNet = frmReporteNet
    Cursor.Current = Cursors.WaitCursor
    frm.Text = "Resumen orden de egreso"
    frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Egreso_Resumen.rpt")
    frm.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
    If chkNumOrden.CheckState = CheckState.Checked Then
      frm.g_Reporte.DataDefinition.FormulaFields("orden_egreso").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
    End If

    If chkFechaOrden.CheckState = CheckState.Checked Then
      frm.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
    End If
    frm.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_egreso " & f_strDonde(), g_strConexion))
    Cursor.Current = Cursors.WaitCursor
    frm.ShowDialog()
    frm = Nothing
  End Sub

  Private Sub OrdenEgresoProveedor()
    Dim frm As frmReporteNet = frmReporteNet
    Cursor.Current = Cursors.WaitCursor
    frm.Text = "Resumen orden de egreso por proveedor"
    ' The provider summary uses the layout that also groups by cost center, fed by the same view
    ' and filter.
    frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\orden_egreso_proveedor_centro_costo.rpt")
    frm.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
    frm.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"

    If chkNumOrden.CheckState = CheckState.Checked Then
      frm.g_Reporte.DataDefinition.FormulaFields("orden_egreso").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
    End If

    If chkFechaOrden.CheckState = CheckState.Checked Then
      frm.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
    End If

    frm.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_egreso " & f_strDonde(), g_strConexion))
    Cursor.Current = Cursors.WaitCursor
    frm.ShowDialog()
    frm = Nothing
  End Sub

  ''' <summary>
  ''' Builds the WHERE clause one condition at a time. The first condition brings " WHERE " and each
  ''' later one brings " AND ". For example, orders 10 to 20 with article A1 give WHERE
  ''' view_alm_orden_egreso.Num_Egreso &gt;= 10 AND view_alm_orden_egreso.num_egreso &lt;= 20 AND
  ''' view_alm_orden_egreso.cod_articulo = 'A1'. An empty result means no filter, so the whole view
  ''' is returned.
  ''' </summary>
  Private Function f_strDonde() As String
    Dim strWhere As String = ""
    If tbc.TabPages(0).Enabled = True Then
      ' Val turns the text into a number without quotes. Non-numeric text gives 0, and "12abc"
      ' gives 12.
      If chkNumOrden.CheckState = CheckState.Checked Then strWhere = "WHERE view_alm_orden_egreso.Num_Egreso >= " & Val(txtDesde.Text) & " AND view_alm_orden_egreso.num_egreso <= " & Val(txtHasta.Text)

      If chkFechaOrden.CheckState = CheckState.Checked Then
        If strWhere <> "" Then
          strWhere = strWhere & " AND "
        Else
          strWhere = strWhere & " WHERE "
        End If
        ' CDate reads the box in the current culture, and yyyyMMdd turns it into a digit-only
        ' string literal. BETWEEN includes both end dates.
        strWhere = strWhere & "view_alm_orden_egreso.fec_egreso BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "'"
      End If
    End If

    If tbc.TabPages(1).Enabled = True Then
      If chkArticulo.CheckState = CheckState.Checked Then
        If strWhere <> "" Then
          strWhere = strWhere & " AND "
        Else
          strWhere = strWhere & " WHERE "
        End If
        strWhere = strWhere & "view_alm_orden_egreso.cod_articulo = '" & Replace(txtCodigoArticulo.Text, "'", "''") & "'"
      End If
    End If

    ' Three outcomes are possible. Checked with "all" unchecked filters one provider by nit_ter.
    ' Checked with "all" checked adds nothing. Unchecked excludes rows whose interno_externo is
    ' 'E'. An Indeterminate state adds nothing.
    If tbc.TabPages(2).Enabled = True Then
      If chkIncluirProveedores.CheckState = CheckState.Checked Then
        If chkTodosProveedores.CheckState = CheckState.Unchecked Then
          If strWhere <> "" Then
            strWhere = strWhere & " AND "
          Else
            strWhere = strWhere & " WHERE "
          End If
          strWhere = strWhere & "view_alm_orden_egreso.nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'"
        End If
      Else
        If chkIncluirProveedores.CheckState = CheckState.Unchecked Then
          If strWhere <> "" Then
            strWhere = strWhere & " AND "
          Else
            strWhere = strWhere & " WHERE "
          End If
          strWhere = strWhere & "view_alm_orden_egreso.interno_externo <>'E'"
        End If
      End If
    End If

    ' This block is gated on TabPages(2), like the provider block. When both include boxes are
    ' unchecked, rows with 'E' and 'I' are both excluded.
    If tbc.TabPages(2).Enabled = True Then
      If chkIncluirCentroUtilidad.CheckState = CheckState.Checked Then
        If chkTodosCentroUtilidad.CheckState = CheckState.Unchecked Then
          If strWhere <> "" Then
            strWhere = strWhere & " AND "
          Else
            strWhere = strWhere & " WHERE "
          End If
          strWhere = strWhere & "view_alm_orden_egreso.cod_ter_centro_costo ='" & Replace(txtCodigoCentroCosto.Text, "'", "''") & "'"
        End If
      Else
        If chkIncluirCentroUtilidad.CheckState = CheckState.Unchecked Then
          If strWhere <> "" Then
            strWhere = strWhere & " AND "
          Else
            strWhere = strWhere & " WHERE "
          End If
          strWhere = strWhere & "view_alm_orden_egreso.interno_externo <>'I'"
        End If
      End If
    End If

    If tbc.TabPages(4).Enabled = True Then
      If chkTipoMovimiento.CheckState = CheckState.Checked Then
        If strWhere <> "" Then
          strWhere = strWhere & " AND "
        Else
          strWhere = strWhere & " WHERE "
        End If
        ' The movement-type code comes from the selected combo item through pg.ItemData and is
        ' placed in the SQL without quotes.
        strWhere = strWhere & "view_alm_orden_egreso.cod_tipo_egreso = " & pg.ItemData(cboTipoMovimiento)
      End If
    End If

    ' Group and subgroup each add their own equality only when their combo text is non-empty. A
    ' group can be filtered alone, and the subgroup is optional.
    If tbc.TabPages(5).Enabled = True AndAlso chkGrupo.CheckState = CheckState.Checked Then
      If cboGrupo.Text <> "" Then
        If strWhere <> "" Then
          strWhere = strWhere & " AND "
        Else
          strWhere = strWhere & " WHERE "
        End If
        strWhere = strWhere & "view_alm_orden_egreso.cod_grupo= '" & cboGrupo.Items(cboGrupo.SelectedIndex).itemdata & "'"
      End If
      If cboSubgrupo.Text <> "" Then
        If strWhere <> "" Then
          strWhere = strWhere & " AND "
        Else
          strWhere = strWhere & " WHERE "
        End If
        strWhere = strWhere & "view_alm_orden_egreso.cod_subgrupo='" & cboSubgrupo.Items(cboSubgrupo.SelectedIndex).itemdata & "'"
      End If
    End If

    ' The consumption/returnable choice is applied whatever tab pages are enabled. If neither
    ' radio is checked, no condition is added.
    If rbtConsumo.Checked = True Then
      If strWhere <> "" Then
        strWhere = strWhere & " AND "
      Else
        strWhere = strWhere & " WHERE "
      End If
      strWhere = strWhere & "view_alm_orden_egreso.con_devolutivo ='C'"
    ElseIf rbtDevolutivo.Checked = True Then
      If strWhere <> "" Then
        strWhere = strWhere & " AND "
      Else
        strWhere = strWhere & " WHERE "
      End If
      strWhere = strWhere & "view_alm_orden_egreso.con_devolutivo ='D'"
    End If

    Return strWhere
  End Function

  ''' <summary>
  ''' Returns True only at the final line. Each Exit Function returns the default False after
  ''' showing a message, selecting the tab page at fault and focusing its control. Checks run in tab
  ''' order, so only the first problem is reported.
  ''' </summary>
  Private Function f_blnDatosCorrectos() As Boolean
    If tbc.TabPages(0).Enabled = True Then
      If chkNumOrden.CheckState = CheckState.Checked Then
        ' Only emptiness is checked here. Non-numeric text passes and becomes 0 through Val in
        ' f_strDonde.
        If txtDesde.Text = "" Then
          MsgBox("Debe ingresar el número inicial de las ordenes de compra.", MsgBoxStyle.Information, g_strApp)
          tbc.SelectedIndex = 0
          txtDesde.Focus()
          Exit Function
        End If
        If txtHasta.Text = "" Then
          MsgBox("Debe ingresar el número final de las ordenes de compra.", MsgBoxStyle.Information, g_strApp)
          tbc.SelectedIndex = 0
          txtHasta.Focus()
          Exit Function
        End If
      End If
      If chkFechaOrden.CheckState = CheckState.Checked Then
        ' IsDate here is what keeps the later CDate calls from throwing. Any text IsDate accepts
        ' passes, not just the dd/mm/aaaa shown in the message.
        If IsDate(mskFechaDesde.Text) = False Then
          MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
          tbc.SelectedIndex = 0
          mskFechaDesde.Focus()
          Exit Function
        End If
        If IsDate(mskFechaHasta.Text) = False Then
          MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
          tbc.SelectedIndex = 0
          mskFechaHasta.Focus()
          Exit Function
        End If
      End If
    End If

    If tbc.TabPages(1).Enabled = True Then
      If chkArticulo.CheckState = CheckState.Checked Then
        If txtCodigoArticulo.Text = "" Then
          MsgBox("Debe ingresar el código de un artículo.", MsgBoxStyle.Information, g_strApp)
          tbc.SelectedIndex = 1
          txtCodigoArticulo.Focus()
          Exit Function
        End If
        ' txtArticulo is filled only by BuscarArticulo, so an empty value here means the typed
        ' code had no row in view_alm_articulo.
        If txtArticulo.Text = "" Then
          MsgBox("Debe ingresar el código de un artículo que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
          tbc.SelectedIndex = 1
          txtCodigoArticulo.Focus()
          Exit Function
        End If
      End If
    End If
    If tbc.TabPages(2).Enabled = True Then
      If chkIncluirProveedores.CheckState = CheckState.Checked Then
        If chkTodosProveedores.CheckState = CheckState.Unchecked Then
          If txtIdentificacionTercero.Text = "" Then
            MsgBox("Debe ingresar la identificación del proveedor.", MsgBoxStyle.Information, g_strApp)
            tbc.SelectedIndex = 2
            txtIdentificacionTercero.Focus()
            Exit Function
          End If
          ' txtTercero is filled only by BuscarTercero, so an empty value means the identification
          ' had no match in tercero.
          If txtTercero.Text = "" Then
            MsgBox("Debe ingresar la identificación de un proveedor que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
            tbc.SelectedIndex = 2
            txtIdentificacionTercero.Focus()
            Exit Function
          End If
        End If
      End If
      ' The cost-center checks sit inside the page 2 block and also require TabPages(3), so they
      ' run only when both pages are enabled.
      If tbc.TabPages(3).Enabled = True Then
        If chkIncluirCentroUtilidad.CheckState = CheckState.Checked Then
          If chkTodosCentroUtilidad.CheckState = CheckState.Unchecked Then
            If txtCodigoCentroCosto.Text = "" Then
              MsgBox("Debe ingresar el código del centro de costo.", MsgBoxStyle.Information, g_strApp)
              tbc.SelectedIndex = 3
              txtCodigoCentroCosto.Focus()
              Exit Function
            End If
            If txtCentroCosto.Text = "" Then
              MsgBox("Debe ingresar el código de un centro de costo que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
              tbc.SelectedIndex = 3
              txtCodigoCentroCosto.Focus()
              Exit Function
            End If
          End If
        End If
      End If
    End If

    If tbc.TabPages(4).Enabled = True Then
      If chkTipoMovimiento.CheckState = CheckState.Checked Then
        If cboTipoMovimiento.Text = "" Then
          MsgBox("Debe seleccionar el tipo de movimiento.", MsgBoxStyle.Information, g_strApp)
          tbc.SelectedIndex = 4
          cboTipoMovimiento.Focus()
          Exit Function
        End If
      End If
    End If

    If tbc.TabPages(5).Enabled = True Then
      If chkGrupo.CheckState = CheckState.Checked Then
        ' Picking the blank first item inserted by the constructor fails here. An empty subgroup
        ' is allowed.
        If cboGrupo.Text = "" Then
          MsgBox("Debe seleccionar un grupo.", MsgBoxStyle.Information, g_strApp)
          tbc.SelectedIndex = 5
          cboGrupo.Focus()
          Exit Function
        End If
      End If
    End If

    Return True

  End Function

  Private Sub rbtOrdenEgreso_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOrdenEgreso.CheckedChanged
    ' Each report handler sets all six pages, and disabled pages stop their filters from being
    ' read. The article and group filters are ignored for this report even if their checkboxes
    ' stay checked.
    tbpOrdenEgreso.Enabled = True
    tbpArticulo.Enabled = False
    tbpProveedor.Enabled = True
    tbpCentroUtilidad.Enabled = True
    tbpTipoMovimiento.Enabled = True
    tbpGrupoSubgrupo.Enabled = False
  End Sub

  Private Sub rbtResumen_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResumen.CheckedChanged
    tbpOrdenEgreso.Enabled = True
    tbpArticulo.Enabled = False
    tbpProveedor.Enabled = True
    tbpCentroUtilidad.Enabled = True
    tbpTipoMovimiento.Enabled = True
    tbpGrupoSubgrupo.Enabled = False
  End Sub

  Private Sub rbtResumenProveedor_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResumenProveedor.CheckedChanged
    tbpOrdenEgreso.Enabled = True
    tbpArticulo.Enabled = False
    tbpProveedor.Enabled = True
    tbpCentroUtilidad.Enabled = True
    tbpTipoMovimiento.Enabled = True
    tbpGrupoSubgrupo.Enabled = False
  End Sub

  Private Sub rbtResumenArticulo_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResumenArticulo.CheckedChanged
    ' This is the only report with the article page enabled. It drops the provider and cost-center
    ' filters.
    tbpOrdenEgreso.Enabled = True
    tbpArticulo.Enabled = True
    tbpProveedor.Enabled = False
    tbpCentroUtilidad.Enabled = False
    tbpTipoMovimiento.Enabled = True
    tbpGrupoSubgrupo.Enabled = False
  End Sub

  Private Sub btnSeleccionarArticulo_Click(sender As Object, e As EventArgs) Handles btnSeleccionarArticulo.Click
    ' g_strEnviar is set to a caller label before the picker is shown modally. This handler reads
    ' nothing back when the dialog closes.
    With frmArticuloSeleccionar
      .g_strEnviar = "Imprimir Orden Egreso"
      .ShowDialog()
    End With
  End Sub

  Private Sub btnSeleccionarTercero_Click(sender As Object, e As EventArgs) Handles btnSeleccionarTercero.Click
    With frmTerceroSeleccionar
      .m_strEnviar = "Imprimir Orden Egreso"
      .ShowDialog()
    End With
  End Sub

  Private Sub rbtResumenTipoMovimiento_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResumenTipoMovimiento.CheckedChanged
    tbpOrdenEgreso.Enabled = True
    tbpArticulo.Enabled = False
    tbpProveedor.Enabled = True
    tbpCentroUtilidad.Enabled = True
    tbpTipoMovimiento.Enabled = True
    tbpGrupoSubgrupo.Enabled = False
  End Sub

  Private Sub chkIncluirProveedores_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncluirProveedores.CheckedChanged
    ' Turning the provider filter off also disables "all providers" and the identification input.
    ' f_strDonde then excludes external rows with 'E'.
    chkTodosProveedores.Enabled = (chkIncluirProveedores.CheckState = CheckState.Checked)
    ActDes(txtIdentificacionTercero, chkIncluirProveedores.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    btnSeleccionarTercero.Enabled = (chkIncluirProveedores.CheckState = CheckState.Checked)
  End Sub


  Private Sub chkIncluirCentroUtilidad_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncluirCentroUtilidad.CheckedChanged
    chkTodosCentroUtilidad.Enabled = (chkIncluirCentroUtilidad.CheckState = CheckState.Checked)
    ActDes(txtCodigoCentroCosto, chkIncluirCentroUtilidad.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    btnSeleccionarCentroUtilidad.Enabled = (chkIncluirCentroUtilidad.CheckState = CheckState.Checked)
  End Sub

  Private Sub chkTodosCentroUtilidad_CheckedChanged(sender As Object, e As EventArgs) Handles chkTodosCentroUtilidad.CheckedChanged
    ' This mirrors the provider "all" toggle: the code box and picker are active only when a
    ' single cost center is wanted.
    ActDes(txtCodigoCentroCosto, chkTodosCentroUtilidad.CheckState = CheckState.Unchecked, Nothing, "Vacio", "Vacio")
    btnSeleccionarCentroUtilidad.Enabled = (chkTodosCentroUtilidad.CheckState = CheckState.Unchecked)
  End Sub

  Private Sub chkTipoMovimiento_CheckedChanged(sender As Object, e As EventArgs) Handles chkTipoMovimiento.CheckedChanged
    ' The movement-type combo is switched with the checkbox. f_blnDatosCorrectos then requires a
    ' selection when the filter is on.
    ActDes(cboTipoMovimiento, chkTipoMovimiento.CheckState = CheckState.Checked, Nothing, -2, -2)
  End Sub

  Private Sub txtCodigoCentroCosto_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCentroCosto.TextChanged
    txtCentroCosto.Text = ""
    If txtCodigoCentroCosto.Text <> "" Then
      BuscarCentroCosto()
    End If
  End Sub
  Public Sub BuscarCentroCosto()
    On Error GoTo L0
    Dim Dta As DataTable
    ' The wait cursor is set before the query. Unlike the other lookups, the DataTable is passed
    ' to dtCerrar on the success path.
    Cursor.Current = Cursors.WaitCursor
    Dta = SqlS.f_dtDataTable("SELECT * FROM centro_costo WHERE cod_centro_costo='" & Replace(txtCodigoCentroCosto.Text, "'", "''") & "'", g_strConexion)
    If Dta.Rows.Count <> 0 Then
      txtCentroCosto.Text = Dta.Rows(0).Item("nom_centro_costo")
    Else
      txtCentroCosto.Text = ""
    End If
    dtCerrar(Dta)
L0:
    f_blnError("")
  End Sub

  Private Sub btnSeleccionarCentroUtilidad_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCentroUtilidad.Click
    With frmCentroCostoSeleccionar
      ' The current code is passed in, and whatever the picker leaves in g_strEnviar is written
      ' back. That write fires TextChanged and so runs BuscarCentroCosto.
      .g_strEnviar = txtCodigoCentroCosto.Text
      .ShowDialog()
      txtCodigoCentroCosto.Text = .g_strEnviar
    End With
  End Sub

  Private Sub frmOrdenEgresoImprimir_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    ' The form is disposed as soon as it closes, so its controls and resources are not kept
    ' between uses.
    MyBase.Dispose()
  End Sub

  Private Sub frmOrdenEgresoImprimir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Errors while loading the two button images are ignored so that a missing image cannot stop
    ' the form from opening. On Error GoTo 0 restores normal error handling.
    On Error Resume Next
    btnAceptar.Image = frmImg.img.Images("ok")
    btnCancelar.Image = frmImg.img.Images("prohibido")
    On Error GoTo 0
    ' Checking the detailed-order radio runs its CheckedChanged handler, which sets the initial
    ' enabled tab pages.
    rbtOrdenEgreso.Checked = True
    tbc.SelectedIndex = 0
  End Sub

  ''' <summary>
  ''' This uses Click rather than CheckedChanged, so only user clicks switch the two combos. Setting
  ''' chkGrupo.Checked in code does not.
  ''' </summary>
  Private Sub chkGrupo_Click(sender As Object, e As EventArgs) Handles chkGrupo.Click
    ActDes(cboGrupo, chkGrupo.CheckState = CheckState.Checked, Nothing, -2, -2)
    ActDes(cboSubgrupo, chkGrupo.CheckState = CheckState.Checked, Nothing, -2, -2)
  End Sub

  Private Sub cboGrupo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGrupo.SelectedIndexChanged
    If cboGrupo.Text <> "" Then
      ' Subgroups are reloaded for the selected group's item data and shown as "code -> name". A
      ' blank first item is inserted so the subgroup can stay empty.
      SqlS.LlenarObjeto("alm_subgrupo INNER JOIN alm_grupo ON alm_subgrupo.cod_grupo = ALM_GRUPO.Cod_Grupo", "cod_subgrupo + ' -> ' + nom_subgrupo", "cod_subgrupo", "alm_grupo.cod_grupo ='" & cboGrupo.Items(cboGrupo.SelectedIndex).itemdata & "'", "nom_subgrupo", cboSubgrupo, g_strConexion, -1)
      cboSubgrupo.Items.Insert(0, New ItemData("", ""))
    Else
      ' Clearing the group only blanks the subgroup text. The old subgroup items stay in the list.
      cboSubgrupo.Text = ""
    End If
  End Sub

  Private Sub rbtGrupoSubgrupo_CheckedChanged(sender As Object, e As EventArgs) Handles rbtGrupoSubgrupo.CheckedChanged
    ' The group/subgroup report enables only the order page and the group page, so provider,
    ' cost-center and movement-type filters are skipped.
    tbpOrdenEgreso.Enabled = True
    tbpArticulo.Enabled = False
    tbpProveedor.Enabled = False
    tbpCentroUtilidad.Enabled = False
    tbpTipoMovimiento.Enabled = False
    tbpGrupoSubgrupo.Enabled = True
  End Sub
End Class
